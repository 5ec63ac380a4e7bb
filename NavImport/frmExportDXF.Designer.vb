<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportDXF
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LbTitle = New System.Windows.Forms.Label()
        Me.BtBrowseDxf = New System.Windows.Forms.Button()
        Me.LbDgnFileName = New System.Windows.Forms.Label()
        Me.BtWrite2D = New System.Windows.Forms.Button()
        Me.PgbDXF = New System.Windows.Forms.ProgressBar()
        Me.LbProgText = New System.Windows.Forms.Label()
        Me.PicDxfOk = New System.Windows.Forms.PictureBox()
        Me.BtOK = New System.Windows.Forms.Button()
        Me.BtWrite3D = New System.Windows.Forms.Button()
        Me.BgwExpDxfLines = New System.ComponentModel.BackgroundWorker()
        Me.BgwExpDxfLabels = New System.ComponentModel.BackgroundWorker()
        Me.BgwExpDxfMarks = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PicDxfOk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LbTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtBrowseDxf, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LbDgnFileName, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BtWrite2D, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PgbDXF, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LbProgText, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.PicDxfOk, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BtOK, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.BtWrite3D, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(390, 188)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LbTitle
        '
        Me.LbTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitle.Location = New System.Drawing.Point(3, 0)
        Me.LbTitle.Name = "LbTitle"
        Me.LbTitle.Size = New System.Drawing.Size(169, 26)
        Me.LbTitle.TabIndex = 0
        Me.LbTitle.Text = "DXF file name:"
        Me.LbTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtBrowseDxf
        '
        Me.BtBrowseDxf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtBrowseDxf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtBrowseDxf.Image = My.Resources.Resources.apri
        Me.BtBrowseDxf.Location = New System.Drawing.Point(351, 27)
        Me.BtBrowseDxf.Margin = New System.Windows.Forms.Padding(1)
        Me.BtBrowseDxf.Name = "BtBrowseDxf"
        Me.BtBrowseDxf.Size = New System.Drawing.Size(38, 38)
        Me.BtBrowseDxf.TabIndex = 1
        Me.BtBrowseDxf.UseVisualStyleBackColor = True
        '
        'LbDgnFileName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.LbDgnFileName, 2)
        Me.LbDgnFileName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbDgnFileName.Location = New System.Drawing.Point(3, 26)
        Me.LbDgnFileName.Name = "LbDgnFileName"
        Me.LbDgnFileName.Size = New System.Drawing.Size(344, 40)
        Me.LbDgnFileName.TabIndex = 2
        Me.LbDgnFileName.Text = "*.dxf"
        Me.LbDgnFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtWrite2D
        '
        Me.BtWrite2D.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtWrite2D.Location = New System.Drawing.Point(1, 97)
        Me.BtWrite2D.Margin = New System.Windows.Forms.Padding(1)
        Me.BtWrite2D.Name = "BtWrite2D"
        Me.BtWrite2D.Size = New System.Drawing.Size(173, 28)
        Me.BtWrite2D.TabIndex = 4
        Me.BtWrite2D.Text = "Plot the Navigation in 2D"
        Me.BtWrite2D.UseVisualStyleBackColor = True
        '
        'PgbDXF
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.PgbDXF, 3)
        Me.PgbDXF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PgbDXF.Location = New System.Drawing.Point(3, 129)
        Me.PgbDXF.Name = "PgbDXF"
        Me.PgbDXF.Size = New System.Drawing.Size(384, 24)
        Me.PgbDXF.TabIndex = 5
        '
        'LbProgText
        '
        Me.LbProgText.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbProgText.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.LbProgText, 2)
        Me.LbProgText.Location = New System.Drawing.Point(3, 165)
        Me.LbProgText.Name = "LbProgText"
        Me.LbProgText.Size = New System.Drawing.Size(158, 13)
        Me.LbProgText.TabIndex = 6
        Me.LbProgText.Text = "0.0%   Estimated time remaining:"
        '
        'PicDxfOk
        '
        Me.PicDxfOk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicDxfOk.Location = New System.Drawing.Point(350, 66)
        Me.PicDxfOk.Margin = New System.Windows.Forms.Padding(0)
        Me.PicDxfOk.Name = "PicDxfOk"
        Me.PicDxfOk.Size = New System.Drawing.Size(40, 30)
        Me.PicDxfOk.TabIndex = 7
        Me.PicDxfOk.TabStop = False
        '
        'BtOK
        '
        Me.BtOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtOK.Location = New System.Drawing.Point(351, 157)
        Me.BtOK.Margin = New System.Windows.Forms.Padding(1)
        Me.BtOK.Name = "BtOK"
        Me.BtOK.Size = New System.Drawing.Size(38, 30)
        Me.BtOK.TabIndex = 8
        Me.BtOK.Text = "OK"
        Me.BtOK.UseVisualStyleBackColor = True
        '
        'BtWrite3D
        '
        Me.BtWrite3D.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtWrite3D.Location = New System.Drawing.Point(176, 97)
        Me.BtWrite3D.Margin = New System.Windows.Forms.Padding(1)
        Me.BtWrite3D.Name = "BtWrite3D"
        Me.BtWrite3D.Size = New System.Drawing.Size(173, 28)
        Me.BtWrite3D.TabIndex = 9
        Me.BtWrite3D.Text = "Plot the Navigation in 3D"
        Me.BtWrite3D.UseVisualStyleBackColor = True
        '
        'BgwExpDxfLines
        '
        Me.BgwExpDxfLines.WorkerReportsProgress = True
        '
        'BgwExpDxfLabels
        '
        Me.BgwExpDxfLabels.WorkerReportsProgress = True
        '
        'BgwExpDxfMarks
        '
        Me.BgwExpDxfMarks.WorkerReportsProgress = True
        '
        'frmExportDXF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 188)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportDXF"
        Me.ShowInTaskbar = False
        Me.Text = "Export to DXF file"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PicDxfOk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents LbTitle As Label
    Friend WithEvents BtBrowseDxf As Button
    Friend WithEvents LbDgnFileName As Label
    Friend WithEvents BtWrite2D As Button
    Friend WithEvents PgbDXF As ProgressBar
    Friend WithEvents LbProgText As Label
    Friend WithEvents PicDxfOk As PictureBox
    Friend WithEvents BgwExpDxfLines As System.ComponentModel.BackgroundWorker
    Friend WithEvents BtOK As Button
    Friend WithEvents BtWrite3D As Button
    Friend WithEvents BgwExpDxfLabels As System.ComponentModel.BackgroundWorker
    Friend WithEvents BgwExpDxfMarks As System.ComponentModel.BackgroundWorker
End Class

Imports System.Collections.Concurrent

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportDGN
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
        Me.BtBrowseDgn = New System.Windows.Forms.Button()
        Me.LbDgnFileName = New System.Windows.Forms.Label()
        Me.BtOpenDgn = New System.Windows.Forms.Button()
        Me.BtWriteDgn = New System.Windows.Forms.Button()
        Me.PgbDGN = New System.Windows.Forms.ProgressBar()
        Me.LbProgText = New System.Windows.Forms.Label()
        Me.PicDgnOk = New System.Windows.Forms.PictureBox()
        Me.BgwExpDgn = New System.ComponentModel.BackgroundWorker()
        Me.BtOK = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PicDgnOk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LbTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtBrowseDgn, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LbDgnFileName, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BtOpenDgn, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BtWriteDgn, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PgbDGN, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LbProgText, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.PicDgnOk, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BtOK, 1, 5)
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
        Me.LbTitle.Size = New System.Drawing.Size(345, 26)
        Me.LbTitle.TabIndex = 0
        Me.LbTitle.Text = "DGN file name:"
        Me.LbTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtBrowseDgn
        '
        Me.BtBrowseDgn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtBrowseDgn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtBrowseDgn.Image = My.Resources.Resources.apri
        Me.BtBrowseDgn.Location = New System.Drawing.Point(352, 27)
        Me.BtBrowseDgn.Margin = New System.Windows.Forms.Padding(1)
        Me.BtBrowseDgn.Name = "BtBrowseDgn"
        Me.BtBrowseDgn.Size = New System.Drawing.Size(37, 38)
        Me.BtBrowseDgn.TabIndex = 1
        Me.BtBrowseDgn.UseVisualStyleBackColor = True
        '
        'LbDgnFileName
        '
        Me.LbDgnFileName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbDgnFileName.Location = New System.Drawing.Point(3, 26)
        Me.LbDgnFileName.Name = "LbDgnFileName"
        Me.LbDgnFileName.Size = New System.Drawing.Size(345, 40)
        Me.LbDgnFileName.TabIndex = 2
        Me.LbDgnFileName.Text = "*.dgn"
        Me.LbDgnFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtOpenDgn
        '
        Me.BtOpenDgn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtOpenDgn.Location = New System.Drawing.Point(1, 67)
        Me.BtOpenDgn.Margin = New System.Windows.Forms.Padding(1)
        Me.BtOpenDgn.Name = "BtOpenDgn"
        Me.BtOpenDgn.Size = New System.Drawing.Size(349, 28)
        Me.BtOpenDgn.TabIndex = 3
        Me.BtOpenDgn.Text = "Open DGN File"
        Me.BtOpenDgn.UseVisualStyleBackColor = True
        '
        'BtWriteDgn
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.BtWriteDgn, 2)
        Me.BtWriteDgn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtWriteDgn.Location = New System.Drawing.Point(1, 97)
        Me.BtWriteDgn.Margin = New System.Windows.Forms.Padding(1)
        Me.BtWriteDgn.Name = "BtWriteDgn"
        Me.BtWriteDgn.Size = New System.Drawing.Size(388, 28)
        Me.BtWriteDgn.TabIndex = 4
        Me.BtWriteDgn.Text = "Plot the Navigation"
        Me.BtWriteDgn.UseVisualStyleBackColor = True
        '
        'PgbDGN
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.PgbDGN, 2)
        Me.PgbDGN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PgbDGN.Location = New System.Drawing.Point(3, 129)
        Me.PgbDGN.Maximum = 1000
        Me.PgbDGN.Name = "PgbDGN"
        Me.PgbDGN.Size = New System.Drawing.Size(384, 24)
        Me.PgbDGN.TabIndex = 5
        '
        'LbProgText
        '
        Me.LbProgText.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbProgText.AutoSize = True
        Me.LbProgText.Location = New System.Drawing.Point(3, 165)
        Me.LbProgText.Name = "LbProgText"
        Me.LbProgText.Size = New System.Drawing.Size(158, 13)
        Me.LbProgText.TabIndex = 6
        Me.LbProgText.Text = "0.0%   Estimated time remaining:"
        '
        'PicDgnOk
        '
        Me.PicDgnOk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicDgnOk.Location = New System.Drawing.Point(351, 66)
        Me.PicDgnOk.Margin = New System.Windows.Forms.Padding(0)
        Me.PicDgnOk.Name = "PicDgnOk"
        Me.PicDgnOk.Size = New System.Drawing.Size(39, 30)
        Me.PicDgnOk.TabIndex = 7
        Me.PicDgnOk.TabStop = False
        '
        'BgwExpDgn
        '
        Me.BgwExpDgn.WorkerReportsProgress = True
        '
        'BtOK
        '
        Me.BtOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtOK.Location = New System.Drawing.Point(352, 157)
        Me.BtOK.Margin = New System.Windows.Forms.Padding(1)
        Me.BtOK.Name = "BtOK"
        Me.BtOK.Size = New System.Drawing.Size(37, 30)
        Me.BtOK.TabIndex = 8
        Me.BtOK.Text = "OK"
        Me.BtOK.UseVisualStyleBackColor = True
        '
        'frmExportDGN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 188)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportDGN"
        Me.ShowInTaskbar = False
        Me.Text = "Export to DGN file"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PicDgnOk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LbTitle As System.Windows.Forms.Label
    Friend WithEvents BtBrowseDgn As System.Windows.Forms.Button
    Friend WithEvents LbDgnFileName As System.Windows.Forms.Label
    Friend WithEvents BtOpenDgn As System.Windows.Forms.Button
    Friend WithEvents BtWriteDgn As System.Windows.Forms.Button
    Friend WithEvents PgbDGN As System.Windows.Forms.ProgressBar
    Friend WithEvents LbProgText As System.Windows.Forms.Label
    Friend WithEvents PicDgnOk As System.Windows.Forms.PictureBox
    Friend WithEvents BgwExpDgn As System.ComponentModel.BackgroundWorker
    Friend WithEvents BtOK As System.Windows.Forms.Button

End Class

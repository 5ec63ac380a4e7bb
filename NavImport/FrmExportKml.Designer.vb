<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportKml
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
        Me.BtSelEllipsoid = New System.Windows.Forms.Button()
        Me.BtSelProjection = New System.Windows.Forms.Button()
        Me.LbEllipsoid = New System.Windows.Forms.Label()
        Me.LbProjection = New System.Windows.Forms.Label()
        Me.BtSelCrs = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtOpenKml = New System.Windows.Forms.Button()
        Me.LbKmlFileName = New System.Windows.Forms.Label()
        Me.BtCreateKml = New System.Windows.Forms.Button()
        Me.LbProgress = New System.Windows.Forms.Label()
        Me.BtConvParam = New System.Windows.Forms.Button()
        Me.LbConversionParameters = New System.Windows.Forms.Label()
        Me.LbCrsFileName = New System.Windows.Forms.Label()
        Me.BgwCreateKml = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BtSelEllipsoid, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtSelProjection, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LbEllipsoid, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LbProjection, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BtSelCrs, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.BtConvParam, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LbConversionParameters, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LbCrsFileName, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(334, 272)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BtSelEllipsoid
        '
        Me.BtSelEllipsoid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSelEllipsoid.Image = My.Resources.Resources.setgeo_32px
        Me.BtSelEllipsoid.Location = New System.Drawing.Point(3, 3)
        Me.BtSelEllipsoid.Name = "BtSelEllipsoid"
        Me.BtSelEllipsoid.Size = New System.Drawing.Size(44, 42)
        Me.BtSelEllipsoid.TabIndex = 0
        Me.BtSelEllipsoid.UseVisualStyleBackColor = True
        '
        'BtSelProjection
        '
        Me.BtSelProjection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSelProjection.Image = My.Resources.Resources.setprj_32px
        Me.BtSelProjection.Location = New System.Drawing.Point(3, 51)
        Me.BtSelProjection.Name = "BtSelProjection"
        Me.BtSelProjection.Size = New System.Drawing.Size(44, 42)
        Me.BtSelProjection.TabIndex = 1
        Me.BtSelProjection.UseVisualStyleBackColor = True
        '
        'LbEllipsoid
        '
        Me.LbEllipsoid.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbEllipsoid.AutoSize = True
        Me.LbEllipsoid.Location = New System.Drawing.Point(53, 17)
        Me.LbEllipsoid.Name = "LbEllipsoid"
        Me.LbEllipsoid.Size = New System.Drawing.Size(57, 13)
        Me.LbEllipsoid.TabIndex = 3
        Me.LbEllipsoid.Text = "LbEllipsoid"
        '
        'LbProjection
        '
        Me.LbProjection.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbProjection.AutoSize = True
        Me.LbProjection.Location = New System.Drawing.Point(53, 65)
        Me.LbProjection.Name = "LbProjection"
        Me.LbProjection.Size = New System.Drawing.Size(66, 13)
        Me.LbProjection.TabIndex = 4
        Me.LbProjection.Text = "LbProjection"
        '
        'BtSelCrs
        '
        Me.BtSelCrs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSelCrs.Image = My.Resources.Resources.apri
        Me.BtSelCrs.Location = New System.Drawing.Point(3, 147)
        Me.BtSelCrs.Name = "BtSelCrs"
        Me.BtSelCrs.Size = New System.Drawing.Size(44, 42)
        Me.BtSelCrs.TabIndex = 6
        Me.BtSelCrs.Text = "CRS"
        Me.BtSelCrs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtSelCrs.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.BtOpenKml, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LbKmlFileName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BtCreateKml, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LbProgress, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 192)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(334, 80)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'BtOpenKml
        '
        Me.BtOpenKml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtOpenKml.Image = My.Resources.Resources.apri
        Me.BtOpenKml.Location = New System.Drawing.Point(270, 3)
        Me.BtOpenKml.Name = "BtOpenKml"
        Me.BtOpenKml.Size = New System.Drawing.Size(61, 34)
        Me.BtOpenKml.TabIndex = 2
        Me.BtOpenKml.Text = "Kml"
        Me.BtOpenKml.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtOpenKml.UseVisualStyleBackColor = True
        '
        'LbKmlFileName
        '
        Me.LbKmlFileName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbKmlFileName.AutoSize = True
        Me.LbKmlFileName.Location = New System.Drawing.Point(3, 13)
        Me.LbKmlFileName.Name = "LbKmlFileName"
        Me.LbKmlFileName.Size = New System.Drawing.Size(80, 13)
        Me.LbKmlFileName.TabIndex = 5
        Me.LbKmlFileName.Text = "LbKmlFileName"
        '
        'BtCreateKml
        '
        Me.BtCreateKml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtCreateKml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtCreateKml.Location = New System.Drawing.Point(270, 43)
        Me.BtCreateKml.Name = "BtCreateKml"
        Me.BtCreateKml.Size = New System.Drawing.Size(61, 34)
        Me.BtCreateKml.TabIndex = 6
        Me.BtCreateKml.Text = "Create"
        Me.BtCreateKml.UseVisualStyleBackColor = True
        '
        'LbProgress
        '
        Me.LbProgress.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbProgress.AutoSize = True
        Me.LbProgress.Location = New System.Drawing.Point(3, 53)
        Me.LbProgress.Name = "LbProgress"
        Me.LbProgress.Size = New System.Drawing.Size(60, 13)
        Me.LbProgress.TabIndex = 7
        Me.LbProgress.Text = "LbProgress"
        '
        'BtConvParam
        '
        Me.BtConvParam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtConvParam.Image = My.Resources.Resources.ConvParamB_32px
        Me.BtConvParam.Location = New System.Drawing.Point(3, 99)
        Me.BtConvParam.Name = "BtConvParam"
        Me.BtConvParam.Size = New System.Drawing.Size(44, 42)
        Me.BtConvParam.TabIndex = 9
        Me.BtConvParam.UseVisualStyleBackColor = True
        '
        'LbConversionParameters
        '
        Me.LbConversionParameters.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbConversionParameters.AutoSize = True
        Me.LbConversionParameters.Location = New System.Drawing.Point(53, 113)
        Me.LbConversionParameters.Name = "LbConversionParameters"
        Me.LbConversionParameters.Size = New System.Drawing.Size(125, 13)
        Me.LbConversionParameters.TabIndex = 10
        Me.LbConversionParameters.Text = "LbConversionParameters"
        '
        'LbCrsFileName
        '
        Me.LbCrsFileName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbCrsFileName.AutoSize = True
        Me.LbCrsFileName.Location = New System.Drawing.Point(53, 161)
        Me.LbCrsFileName.Name = "LbCrsFileName"
        Me.LbCrsFileName.Size = New System.Drawing.Size(78, 13)
        Me.LbCrsFileName.TabIndex = 11
        Me.LbCrsFileName.Text = "LbCrsFileName"
        '
        'BgwCreateKml
        '
        Me.BgwCreateKml.WorkerReportsProgress = True
        '
        'frmExportKml
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 272)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportKml"
        Me.ShowInTaskbar = False
        Me.Text = "frmExportKml"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents BtSelEllipsoid As Button
    Friend WithEvents BtSelProjection As Button
    Friend WithEvents BtOpenKml As Button
    Friend WithEvents LbEllipsoid As Label
    Friend WithEvents LbProjection As Label
    Friend WithEvents LbKmlFileName As Label
    Friend WithEvents BtSelCrs As Button
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents BtCreateKml As Button
    Friend WithEvents LbProgress As Label
    Friend WithEvents BtConvParam As Button
    Friend WithEvents LbConversionParameters As Label
    Friend WithEvents LbCrsFileName As Label
    Friend WithEvents BgwCreateKml As System.ComponentModel.BackgroundWorker
End Class

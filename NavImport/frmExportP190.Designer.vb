<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportP190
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LbHeadDefFile = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtDefineHead = New System.Windows.Forms.Button()
        Me.RbExportSingle = New System.Windows.Forms.RadioButton()
        Me.LbExpFileName = New System.Windows.Forms.Label()
        Me.BtDefineFile = New System.Windows.Forms.Button()
        Me.RbExportMulti = New System.Windows.Forms.RadioButton()
        Me.LbExpFolderName = New System.Windows.Forms.Label()
        Me.BtSelFolder = New System.Windows.Forms.Button()
        Me.BtExport = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CbPosCode = New System.Windows.Forms.ComboBox()
        Me.CbActivePosition = New System.Windows.Forms.ComboBox()
        Me.CbActiveVessel = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CbVertDatum = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(44, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Header Definition:"
        '
        'LbHeadDefFile
        '
        Me.LbHeadDefFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.LbHeadDefFile, 2)
        Me.LbHeadDefFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbHeadDefFile.Location = New System.Drawing.Point(182, 2)
        Me.LbHeadDefFile.Margin = New System.Windows.Forms.Padding(2)
        Me.LbHeadDefFile.Name = "LbHeadDefFile"
        Me.LbHeadDefFile.Size = New System.Drawing.Size(254, 22)
        Me.LbHeadDefFile.TabIndex = 1
        Me.LbHeadDefFile.Text = "N.A."
        Me.LbHeadDefFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BtDefineHead, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RbExportSingle, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.LbExpFileName, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.BtDefineFile, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.RbExportMulti, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.LbExpFolderName, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.BtSelFolder, 3, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.BtExport, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CbPosCode, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CbActivePosition, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.CbActiveVessel, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.CbVertDatum, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LbHeadDefFile, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 15
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(517, 372)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'BtDefineHead
        '
        Me.BtDefineHead.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtDefineHead.Location = New System.Drawing.Point(439, 1)
        Me.BtDefineHead.Margin = New System.Windows.Forms.Padding(1)
        Me.BtDefineHead.Name = "BtDefineHead"
        Me.BtDefineHead.Size = New System.Drawing.Size(77, 24)
        Me.BtDefineHead.TabIndex = 2
        Me.BtDefineHead.Text = "Define"
        Me.BtDefineHead.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtDefineHead.UseVisualStyleBackColor = True
        '
        'RbExportSingle
        '
        Me.RbExportSingle.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.RbExportSingle, 2)
        Me.RbExportSingle.Location = New System.Drawing.Point(3, 185)
        Me.RbExportSingle.Name = "RbExportSingle"
        Me.RbExportSingle.Size = New System.Drawing.Size(122, 17)
        Me.RbExportSingle.TabIndex = 4
        Me.RbExportSingle.TabStop = True
        Me.RbExportSingle.Text = "Export to a single file"
        Me.RbExportSingle.UseVisualStyleBackColor = True
        '
        'LbExpFileName
        '
        Me.LbExpFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.LbExpFileName, 4)
        Me.LbExpFileName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbExpFileName.Location = New System.Drawing.Point(2, 210)
        Me.LbExpFileName.Margin = New System.Windows.Forms.Padding(2)
        Me.LbExpFileName.Name = "LbExpFileName"
        Me.LbExpFileName.Size = New System.Drawing.Size(513, 22)
        Me.LbExpFileName.TabIndex = 5
        Me.LbExpFileName.Text = "C:\*.190"
        Me.LbExpFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtDefineFile
        '
        Me.BtDefineFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtDefineFile.Image = My.Resources.Resources.Save_16px
        Me.BtDefineFile.Location = New System.Drawing.Point(439, 183)
        Me.BtDefineFile.Margin = New System.Windows.Forms.Padding(1)
        Me.BtDefineFile.Name = "BtDefineFile"
        Me.BtDefineFile.Size = New System.Drawing.Size(77, 24)
        Me.BtDefineFile.TabIndex = 6
        Me.BtDefineFile.Text = "Save"
        Me.BtDefineFile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtDefineFile.UseVisualStyleBackColor = True
        '
        'RbExportMulti
        '
        Me.RbExportMulti.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.RbExportMulti, 2)
        Me.RbExportMulti.Location = New System.Drawing.Point(3, 263)
        Me.RbExportMulti.Name = "RbExportMulti"
        Me.RbExportMulti.Size = New System.Drawing.Size(126, 17)
        Me.RbExportMulti.TabIndex = 7
        Me.RbExportMulti.TabStop = True
        Me.RbExportMulti.Text = "Export to multiple files"
        Me.RbExportMulti.UseVisualStyleBackColor = True
        '
        'LbExpFolderName
        '
        Me.LbExpFolderName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.LbExpFolderName, 4)
        Me.LbExpFolderName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbExpFolderName.Location = New System.Drawing.Point(2, 288)
        Me.LbExpFolderName.Margin = New System.Windows.Forms.Padding(2)
        Me.LbExpFolderName.Name = "LbExpFolderName"
        Me.LbExpFolderName.Size = New System.Drawing.Size(513, 22)
        Me.LbExpFolderName.TabIndex = 8
        Me.LbExpFolderName.Text = "C:\"
        Me.LbExpFolderName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtSelFolder
        '
        Me.BtSelFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSelFolder.Image = My.Resources.Resources.apri
        Me.BtSelFolder.Location = New System.Drawing.Point(439, 261)
        Me.BtSelFolder.Margin = New System.Windows.Forms.Padding(1)
        Me.BtSelFolder.Name = "BtSelFolder"
        Me.BtSelFolder.Size = New System.Drawing.Size(77, 24)
        Me.BtSelFolder.TabIndex = 9
        Me.BtSelFolder.Text = "Browse"
        Me.BtSelFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtSelFolder.UseVisualStyleBackColor = True
        '
        'BtExport
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.BtExport, 2)
        Me.BtExport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExport.Location = New System.Drawing.Point(180, 332)
        Me.BtExport.Margin = New System.Windows.Forms.Padding(0)
        Me.BtExport.Name = "BtExport"
        Me.BtExport.Size = New System.Drawing.Size(258, 30)
        Me.BtExport.TabIndex = 12
        Me.BtExport.Text = "Export"
        Me.BtExport.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(109, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "ID Code:"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(109, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 16)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Position:"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(117, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Vessel:"
        '
        'CbPosCode
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.CbPosCode, 3)
        Me.CbPosCode.Dock = System.Windows.Forms.DockStyle.Top
        Me.CbPosCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbPosCode.FormattingEnabled = True
        Me.CbPosCode.Items.AddRange(New Object() {"""S"" = Centre of Source", """G"" = Receiver Group", """Q"" = Bin Centre", """A"" = Antenna Position", """T"" = Tailbuoy Position", """C"" = Common Mid Point", """V"" = Vessel Reference Point", """E"" = Echo Sounder", """Z"" = Other, defined in H0800"})
        Me.CbPosCode.Location = New System.Drawing.Point(183, 107)
        Me.CbPosCode.Name = "CbPosCode"
        Me.CbPosCode.Size = New System.Drawing.Size(331, 21)
        Me.CbPosCode.TabIndex = 11
        '
        'CbActivePosition
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.CbActivePosition, 3)
        Me.CbActivePosition.Dock = System.Windows.Forms.DockStyle.Top
        Me.CbActivePosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbActivePosition.FormattingEnabled = True
        Me.CbActivePosition.Location = New System.Drawing.Point(183, 81)
        Me.CbActivePosition.Name = "CbActivePosition"
        Me.CbActivePosition.Size = New System.Drawing.Size(331, 21)
        Me.CbActivePosition.TabIndex = 16
        '
        'CbActiveVessel
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.CbActiveVessel, 3)
        Me.CbActiveVessel.Dock = System.Windows.Forms.DockStyle.Top
        Me.CbActiveVessel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbActiveVessel.FormattingEnabled = True
        Me.CbActiveVessel.Location = New System.Drawing.Point(183, 55)
        Me.CbActiveVessel.Name = "CbActiveVessel"
        Me.CbActiveVessel.Size = New System.Drawing.Size(331, 21)
        Me.CbActiveVessel.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(64, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 16)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Vertical Datum:"
        '
        'CbVertDatum
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.CbVertDatum, 3)
        Me.CbVertDatum.Dock = System.Windows.Forms.DockStyle.Top
        Me.CbVertDatum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbVertDatum.FormattingEnabled = True
        Me.CbVertDatum.Items.AddRange(New Object() {"LAT  Lowest Astronomical Tide", "MSL  Mean Sea Level", "SL      Sea Level", "ES     Echo Sounder"})
        Me.CbVertDatum.Location = New System.Drawing.Point(183, 133)
        Me.CbVertDatum.Name = "CbVertDatum"
        Me.CbVertDatum.Size = New System.Drawing.Size(331, 21)
        Me.CbVertDatum.TabIndex = 19
        '
        'frmExportP190
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 372)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmExportP190"
        Me.Text = "Export to P1/90 file"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LbHeadDefFile As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtDefineHead As System.Windows.Forms.Button
    Friend WithEvents RbExportSingle As System.Windows.Forms.RadioButton
    Friend WithEvents LbExpFileName As System.Windows.Forms.Label
    Friend WithEvents BtDefineFile As System.Windows.Forms.Button
    Friend WithEvents RbExportMulti As System.Windows.Forms.RadioButton
    Friend WithEvents LbExpFolderName As System.Windows.Forms.Label
    Friend WithEvents BtSelFolder As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CbPosCode As System.Windows.Forms.ComboBox
    Friend WithEvents BtExport As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CbActivePosition As System.Windows.Forms.ComboBox
    Friend WithEvents CbActiveVessel As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CbVertDatum As System.Windows.Forms.ComboBox
End Class

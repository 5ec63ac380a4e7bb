<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjection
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
        Me.CbMethod = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NudZone = New System.Windows.Forms.NumericUpDown()
        Me.CkNorth = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TbLatOrigin = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TbLongOrigin = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TbScale = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TbFalseE = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TbFalseN = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TbParallel1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TbParallel2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TbName = New System.Windows.Forms.TextBox()
        Me.BtOK = New System.Windows.Forms.Button()
        Me.BtCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Method"
        '
        'CbMethod
        '
        Me.CbMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbMethod.Location = New System.Drawing.Point(180, 12)
        Me.CbMethod.Name = "CbMethod"
        Me.CbMethod.Size = New System.Drawing.Size(220, 20)
        Me.CbMethod.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "UTM zone"
        '
        'NudZone
        '
        Me.NudZone.Minimum = New Decimal(1)
        Me.NudZone.Maximum = New Decimal(60)
        Me.NudZone.Location = New System.Drawing.Point(180, 39)
        Me.NudZone.Name = "NudZone"
        Me.NudZone.Size = New System.Drawing.Size(220, 20)
        Me.NudZone.TabIndex = 3
        '
        'CkNorth
        '
        Me.CkNorth.AutoSize = True
        Me.CkNorth.Text = "North hemisphere"
        Me.CkNorth.Location = New System.Drawing.Point(180, 66)
        Me.CkNorth.Name = "CkNorth"
        Me.CkNorth.Size = New System.Drawing.Size(220, 20)
        Me.CkNorth.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Latitude of origin (deg)"
        '
        'TbLatOrigin
        '
        Me.TbLatOrigin.Location = New System.Drawing.Point(180, 93)
        Me.TbLatOrigin.Name = "TbLatOrigin"
        Me.TbLatOrigin.Size = New System.Drawing.Size(220, 20)
        Me.TbLatOrigin.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Longitude of origin (deg)"
        '
        'TbLongOrigin
        '
        Me.TbLongOrigin.Location = New System.Drawing.Point(180, 120)
        Me.TbLongOrigin.Name = "TbLongOrigin"
        Me.TbLongOrigin.Size = New System.Drawing.Size(220, 20)
        Me.TbLongOrigin.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Scale factor at origin"
        '
        'TbScale
        '
        Me.TbScale.Location = New System.Drawing.Point(180, 147)
        Me.TbScale.Name = "TbScale"
        Me.TbScale.Size = New System.Drawing.Size(220, 20)
        Me.TbScale.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 177)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "False easting (m)"
        '
        'TbFalseE
        '
        Me.TbFalseE.Location = New System.Drawing.Point(180, 174)
        Me.TbFalseE.Name = "TbFalseE"
        Me.TbFalseE.Size = New System.Drawing.Size(220, 20)
        Me.TbFalseE.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 204)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "False northing (m)"
        '
        'TbFalseN
        '
        Me.TbFalseN.Location = New System.Drawing.Point(180, 201)
        Me.TbFalseN.Name = "TbFalseN"
        Me.TbFalseN.Size = New System.Drawing.Size(220, 20)
        Me.TbFalseN.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 231)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "First parallel (deg)"
        '
        'TbParallel1
        '
        Me.TbParallel1.Location = New System.Drawing.Point(180, 228)
        Me.TbParallel1.Name = "TbParallel1"
        Me.TbParallel1.Size = New System.Drawing.Size(220, 20)
        Me.TbParallel1.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 258)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Second parallel (deg)"
        '
        'TbParallel2
        '
        Me.TbParallel2.Location = New System.Drawing.Point(180, 255)
        Me.TbParallel2.Name = "TbParallel2"
        Me.TbParallel2.Size = New System.Drawing.Size(220, 20)
        Me.TbParallel2.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 285)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Name"
        '
        'TbName
        '
        Me.TbName.Location = New System.Drawing.Point(180, 282)
        Me.TbName.Name = "TbName"
        Me.TbName.Size = New System.Drawing.Size(220, 20)
        Me.TbName.TabIndex = 20
        '
        'BtOK
        '
        Me.BtOK.Location = New System.Drawing.Point(244, 319)
        Me.BtOK.Name = "BtOK"
        Me.BtOK.Size = New System.Drawing.Size(75, 23)
        Me.BtOK.TabIndex = 21
        Me.BtOK.Text = "OK"
        Me.BtOK.UseVisualStyleBackColor = True
        '
        'BtCancel
        '
        Me.BtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtCancel.Location = New System.Drawing.Point(325, 319)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtCancel.TabIndex = 22
        Me.BtCancel.Text = "Cancel"
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'frmProjection
        '
        Me.AcceptButton = Me.BtOK
        Me.CancelButton = Me.BtCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 354)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CbMethod)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NudZone)
        Me.Controls.Add(Me.CkNorth)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TbLatOrigin)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TbLongOrigin)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TbScale)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TbFalseE)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TbFalseN)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TbParallel1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TbParallel2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TbName)
        Me.Controls.Add(Me.BtOK)
        Me.Controls.Add(Me.BtCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProjection"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Projection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CbMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NudZone As System.Windows.Forms.NumericUpDown
    Friend WithEvents CkNorth As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TbLatOrigin As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TbLongOrigin As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TbScale As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TbFalseE As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TbFalseN As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TbParallel1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TbParallel2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TbName As System.Windows.Forms.TextBox
    Friend WithEvents BtOK As System.Windows.Forms.Button
    Friend WithEvents BtCancel As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvParam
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
        Me.TbDX = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TbDY = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TbDZ = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TbRX = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TbRY = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TbRZ = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TbScale = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TbXp = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TbYp = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TbZp = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TbDatum = New System.Windows.Forms.TextBox()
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
        Me.Label2.Text = "dX (m)"
        '
        'TbDX
        '
        Me.TbDX.Location = New System.Drawing.Point(180, 39)
        Me.TbDX.Name = "TbDX"
        Me.TbDX.Size = New System.Drawing.Size(220, 20)
        Me.TbDX.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "dY (m)"
        '
        'TbDY
        '
        Me.TbDY.Location = New System.Drawing.Point(180, 66)
        Me.TbDY.Name = "TbDY"
        Me.TbDY.Size = New System.Drawing.Size(220, 20)
        Me.TbDY.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "dZ (m)"
        '
        'TbDZ
        '
        Me.TbDZ.Location = New System.Drawing.Point(180, 93)
        Me.TbDZ.Name = "TbDZ"
        Me.TbDZ.Size = New System.Drawing.Size(220, 20)
        Me.TbDZ.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "rX (arc-sec)"
        '
        'TbRX
        '
        Me.TbRX.Location = New System.Drawing.Point(180, 120)
        Me.TbRX.Name = "TbRX"
        Me.TbRX.Size = New System.Drawing.Size(220, 20)
        Me.TbRX.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "rY (arc-sec)"
        '
        'TbRY
        '
        Me.TbRY.Location = New System.Drawing.Point(180, 147)
        Me.TbRY.Name = "TbRY"
        Me.TbRY.Size = New System.Drawing.Size(220, 20)
        Me.TbRY.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 177)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "rZ (arc-sec)"
        '
        'TbRZ
        '
        Me.TbRZ.Location = New System.Drawing.Point(180, 174)
        Me.TbRZ.Name = "TbRZ"
        Me.TbRZ.Size = New System.Drawing.Size(220, 20)
        Me.TbRZ.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 204)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Scale difference (ppm)"
        '
        'TbScale
        '
        Me.TbScale.Location = New System.Drawing.Point(180, 201)
        Me.TbScale.Name = "TbScale"
        Me.TbScale.Size = New System.Drawing.Size(220, 20)
        Me.TbScale.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 231)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Reference point Xp (m)"
        '
        'TbXp
        '
        Me.TbXp.Location = New System.Drawing.Point(180, 228)
        Me.TbXp.Name = "TbXp"
        Me.TbXp.Size = New System.Drawing.Size(220, 20)
        Me.TbXp.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 258)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Reference point Yp (m)"
        '
        'TbYp
        '
        Me.TbYp.Location = New System.Drawing.Point(180, 255)
        Me.TbYp.Name = "TbYp"
        Me.TbYp.Size = New System.Drawing.Size(220, 20)
        Me.TbYp.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 285)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Reference point Zp (m)"
        '
        'TbZp
        '
        Me.TbZp.Location = New System.Drawing.Point(180, 282)
        Me.TbZp.Name = "TbZp"
        Me.TbZp.Size = New System.Drawing.Size(220, 20)
        Me.TbZp.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 312)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Datum name"
        '
        'TbDatum
        '
        Me.TbDatum.Location = New System.Drawing.Point(180, 309)
        Me.TbDatum.Name = "TbDatum"
        Me.TbDatum.Size = New System.Drawing.Size(220, 20)
        Me.TbDatum.TabIndex = 23
        '
        'BtOK
        '
        Me.BtOK.Location = New System.Drawing.Point(244, 346)
        Me.BtOK.Name = "BtOK"
        Me.BtOK.Size = New System.Drawing.Size(75, 23)
        Me.BtOK.TabIndex = 24
        Me.BtOK.Text = "OK"
        Me.BtOK.UseVisualStyleBackColor = True
        '
        'BtCancel
        '
        Me.BtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtCancel.Location = New System.Drawing.Point(325, 346)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtCancel.TabIndex = 25
        Me.BtCancel.Text = "Cancel"
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'frmConvParam
        '
        Me.AcceptButton = Me.BtOK
        Me.CancelButton = Me.BtCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 381)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CbMethod)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TbDX)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TbDY)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TbDZ)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TbRX)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TbRY)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TbRZ)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TbScale)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TbXp)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TbYp)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TbZp)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TbDatum)
        Me.Controls.Add(Me.BtOK)
        Me.Controls.Add(Me.BtCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConvParam"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Conversion to WGS 84"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CbMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TbDX As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TbDY As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TbDZ As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TbRX As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TbRY As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TbRZ As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TbScale As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TbXp As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TbYp As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TbZp As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TbDatum As System.Windows.Forms.TextBox
    Friend WithEvents BtOK As System.Windows.Forms.Button
    Friend WithEvents BtCancel As System.Windows.Forms.Button
End Class

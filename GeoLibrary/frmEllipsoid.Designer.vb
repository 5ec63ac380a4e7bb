<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEllipsoid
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
        Me.CbEllipsoid = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TbCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TbName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TbSemiMajor = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TbInvFlat = New System.Windows.Forms.TextBox()
        Me.BtOK = New System.Windows.Forms.Button()
        Me.BtCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "EPSG ellipsoid"
        '
        'CbEllipsoid
        '
        Me.CbEllipsoid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEllipsoid.Location = New System.Drawing.Point(180, 12)
        Me.CbEllipsoid.Name = "CbEllipsoid"
        Me.CbEllipsoid.Size = New System.Drawing.Size(220, 20)
        Me.CbEllipsoid.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Code"
        '
        'TbCode
        '
        Me.TbCode.Location = New System.Drawing.Point(180, 39)
        Me.TbCode.Name = "TbCode"
        Me.TbCode.Size = New System.Drawing.Size(220, 20)
        Me.TbCode.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Name"
        '
        'TbName
        '
        Me.TbName.Location = New System.Drawing.Point(180, 66)
        Me.TbName.Name = "TbName"
        Me.TbName.Size = New System.Drawing.Size(220, 20)
        Me.TbName.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Semi major axis (m)"
        '
        'TbSemiMajor
        '
        Me.TbSemiMajor.Location = New System.Drawing.Point(180, 93)
        Me.TbSemiMajor.Name = "TbSemiMajor"
        Me.TbSemiMajor.Size = New System.Drawing.Size(220, 20)
        Me.TbSemiMajor.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Inverse flattening"
        '
        'TbInvFlat
        '
        Me.TbInvFlat.Location = New System.Drawing.Point(180, 120)
        Me.TbInvFlat.Name = "TbInvFlat"
        Me.TbInvFlat.Size = New System.Drawing.Size(220, 20)
        Me.TbInvFlat.TabIndex = 9
        '
        'BtOK
        '
        Me.BtOK.Location = New System.Drawing.Point(244, 157)
        Me.BtOK.Name = "BtOK"
        Me.BtOK.Size = New System.Drawing.Size(75, 23)
        Me.BtOK.TabIndex = 10
        Me.BtOK.Text = "OK"
        Me.BtOK.UseVisualStyleBackColor = True
        '
        'BtCancel
        '
        Me.BtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtCancel.Location = New System.Drawing.Point(325, 157)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtCancel.TabIndex = 11
        Me.BtCancel.Text = "Cancel"
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'frmEllipsoid
        '
        Me.AcceptButton = Me.BtOK
        Me.CancelButton = Me.BtCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 192)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CbEllipsoid)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TbCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TbName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TbSemiMajor)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TbInvFlat)
        Me.Controls.Add(Me.BtOK)
        Me.Controls.Add(Me.BtCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEllipsoid"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ellipsoid"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CbEllipsoid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TbCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TbName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TbSemiMajor As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TbInvFlat As System.Windows.Forms.TextBox
    Friend WithEvents BtOK As System.Windows.Forms.Button
    Friend WithEvents BtCancel As System.Windows.Forms.Button
End Class

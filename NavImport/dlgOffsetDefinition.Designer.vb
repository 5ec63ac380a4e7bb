<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgOffsetDefinition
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
        Me.TbName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CbVessel = New System.Windows.Forms.ComboBox()
        Me.CkPolar = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TbX = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TbY = New System.Windows.Forms.TextBox()
        Me.BtOK = New System.Windows.Forms.Button()
        Me.BtCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Offset name"
        '
        'TbName
        '
        Me.TbName.Location = New System.Drawing.Point(180, 12)
        Me.TbName.Name = "TbName"
        Me.TbName.Size = New System.Drawing.Size(220, 20)
        Me.TbName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Vessel"
        '
        'CbVessel
        '
        Me.CbVessel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbVessel.Location = New System.Drawing.Point(180, 39)
        Me.CbVessel.Name = "CbVessel"
        Me.CbVessel.Size = New System.Drawing.Size(220, 20)
        Me.CbVessel.TabIndex = 3
        '
        'CkPolar
        '
        Me.CkPolar.AutoSize = True
        Me.CkPolar.Text = "Polar (range / angle)"
        Me.CkPolar.Location = New System.Drawing.Point(180, 66)
        Me.CkPolar.Name = "CkPolar"
        Me.CkPolar.Size = New System.Drawing.Size(220, 20)
        Me.CkPolar.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "X or range (m)"
        '
        'TbX
        '
        Me.TbX.Location = New System.Drawing.Point(180, 93)
        Me.TbX.Name = "TbX"
        Me.TbX.Size = New System.Drawing.Size(220, 20)
        Me.TbX.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Y (m) or angle (deg)"
        '
        'TbY
        '
        Me.TbY.Location = New System.Drawing.Point(180, 120)
        Me.TbY.Name = "TbY"
        Me.TbY.Size = New System.Drawing.Size(220, 20)
        Me.TbY.TabIndex = 8
        '
        'BtOK
        '
        Me.BtOK.Location = New System.Drawing.Point(244, 157)
        Me.BtOK.Name = "BtOK"
        Me.BtOK.Size = New System.Drawing.Size(75, 23)
        Me.BtOK.TabIndex = 9
        Me.BtOK.Text = "OK"
        Me.BtOK.UseVisualStyleBackColor = True
        '
        'BtCancel
        '
        Me.BtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtCancel.Location = New System.Drawing.Point(325, 157)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtCancel.TabIndex = 10
        Me.BtCancel.Text = "Cancel"
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'dlgOffsetDefinition
        '
        Me.AcceptButton = Me.BtOK
        Me.CancelButton = Me.BtCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 192)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TbName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CbVessel)
        Me.Controls.Add(Me.CkPolar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TbX)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TbY)
        Me.Controls.Add(Me.BtOK)
        Me.Controls.Add(Me.BtCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgOffsetDefinition"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Offset"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TbName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CbVessel As System.Windows.Forms.ComboBox
    Friend WithEvents CkPolar As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TbX As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TbY As System.Windows.Forms.TextBox
    Friend WithEvents BtOK As System.Windows.Forms.Button
    Friend WithEvents BtCancel As System.Windows.Forms.Button
End Class

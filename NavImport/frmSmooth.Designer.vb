<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmooth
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.CBzspike = New System.Windows.Forms.CheckBox()
        Me.CBxysmooth = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumIter1 = New System.Windows.Forms.NumericUpDown()
        Me.NumRad3 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.CBxyspike = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumTol1 = New System.Windows.Forms.NumericUpDown()
        Me.NumRad1 = New System.Windows.Forms.NumericUpDown()
        Me.NumTol2 = New System.Windows.Forms.NumericUpDown()
        Me.NumRad2 = New System.Windows.Forms.NumericUpDown()
        Me.BTapply = New System.Windows.Forms.Button()
        Me.PgBspike = New System.Windows.Forms.ProgressBar()
        Me.CBzsmooth = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumIter2 = New System.Windows.Forms.NumericUpDown()
        Me.NumRad4 = New System.Windows.Forms.NumericUpDown()
        Me.NumColor = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PBcol = New System.Windows.Forms.PictureBox()
        Me.BGWfilters = New System.ComponentModel.BackgroundWorker()
        CType(Me.NumIter1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumRad3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NumTol1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumRad1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumTol2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumRad2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumIter2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumRad4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBcol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OK_Button.Location = New System.Drawing.Point(316, 178)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(125, 34)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cancel_Button.Location = New System.Drawing.Point(447, 178)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(74, 34)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'CBzspike
        '
        Me.CBzspike.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CBzspike.AutoSize = True
        Me.CBzspike.Location = New System.Drawing.Point(3, 44)
        Me.CBzspike.Name = "CBzspike"
        Me.CBzspike.Size = New System.Drawing.Size(75, 17)
        Me.CBzspike.TabIndex = 0
        Me.CBzspike.Text = "Z Despike"
        Me.CBzspike.UseVisualStyleBackColor = True
        '
        'CBxysmooth
        '
        Me.CBxysmooth.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CBxysmooth.AutoSize = True
        Me.CBxysmooth.Location = New System.Drawing.Point(3, 79)
        Me.CBxysmooth.Name = "CBxysmooth"
        Me.CBxysmooth.Size = New System.Drawing.Size(79, 17)
        Me.CBxysmooth.TabIndex = 1
        Me.CBxysmooth.Text = "XY Smooth"
        Me.CBxysmooth.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(184, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Iteration:"
        '
        'NumIter1
        '
        Me.NumIter1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumIter1.Location = New System.Drawing.Point(238, 77)
        Me.NumIter1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumIter1.Name = "NumIter1"
        Me.NumIter1.Size = New System.Drawing.Size(72, 20)
        Me.NumIter1.TabIndex = 3
        Me.NumIter1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumIter1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumRad3
        '
        Me.NumRad3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumRad3.Location = New System.Drawing.Point(447, 77)
        Me.NumRad3.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumRad3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumRad3.Name = "NumRad3"
        Me.NumRad3.Size = New System.Drawing.Size(74, 20)
        Me.NumRad3.TabIndex = 5
        Me.NumRad3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumRad3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(341, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Searching Radious:"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Cancel_Button, 4, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.OK_Button, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.CBxysmooth, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.CBzspike, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.NumIter1, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.NumRad3, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.CBxyspike, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.NumTol1, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NumRad1, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NumTol2, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.NumRad2, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.BTapply, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.PgBspike, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.CBzsmooth, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.NumIter2, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.NumRad4, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.NumColor, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.PBcol, 2, 5)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66611!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66611!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66611!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66944!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66611!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66611!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(524, 215)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'CBxyspike
        '
        Me.CBxyspike.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CBxyspike.AutoSize = True
        Me.CBxyspike.Location = New System.Drawing.Point(3, 9)
        Me.CBxyspike.Name = "CBxyspike"
        Me.CBxyspike.Size = New System.Drawing.Size(82, 17)
        Me.CBxyspike.TabIndex = 9
        Me.CBxyspike.Text = "XY Despike"
        Me.CBxyspike.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(172, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Tollerance:"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(341, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Searching Radious:"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(172, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Tollerance:"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(341, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Searching Radious:"
        '
        'NumTol1
        '
        Me.NumTol1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumTol1.DecimalPlaces = 1
        Me.NumTol1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumTol1.Location = New System.Drawing.Point(238, 7)
        Me.NumTol1.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumTol1.Name = "NumTol1"
        Me.NumTol1.Size = New System.Drawing.Size(72, 20)
        Me.NumTol1.TabIndex = 26
        Me.NumTol1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTol1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumRad1
        '
        Me.NumRad1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumRad1.Location = New System.Drawing.Point(447, 7)
        Me.NumRad1.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NumRad1.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumRad1.Name = "NumRad1"
        Me.NumRad1.Size = New System.Drawing.Size(74, 20)
        Me.NumRad1.TabIndex = 27
        Me.NumRad1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumRad1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NumTol2
        '
        Me.NumTol2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumTol2.DecimalPlaces = 1
        Me.NumTol2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumTol2.Location = New System.Drawing.Point(238, 42)
        Me.NumTol2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumTol2.Name = "NumTol2"
        Me.NumTol2.Size = New System.Drawing.Size(72, 20)
        Me.NumTol2.TabIndex = 28
        Me.NumTol2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTol2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumRad2
        '
        Me.NumRad2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumRad2.Location = New System.Drawing.Point(447, 42)
        Me.NumRad2.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NumRad2.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumRad2.Name = "NumRad2"
        Me.NumRad2.Size = New System.Drawing.Size(74, 20)
        Me.NumRad2.TabIndex = 29
        Me.NumRad2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumRad2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'BTapply
        '
        Me.BTapply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTapply.Location = New System.Drawing.Point(3, 143)
        Me.BTapply.Name = "BTapply"
        Me.BTapply.Size = New System.Drawing.Size(98, 29)
        Me.BTapply.TabIndex = 7
        Me.BTapply.Text = "Apply"
        Me.BTapply.UseVisualStyleBackColor = True
        '
        'PgBspike
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.PgBspike, 4)
        Me.PgBspike.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PgBspike.Location = New System.Drawing.Point(107, 143)
        Me.PgBspike.Name = "PgBspike"
        Me.PgBspike.Size = New System.Drawing.Size(414, 29)
        Me.PgBspike.TabIndex = 6
        '
        'CBzsmooth
        '
        Me.CBzsmooth.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CBzsmooth.AutoSize = True
        Me.CBzsmooth.Location = New System.Drawing.Point(3, 114)
        Me.CBzsmooth.Name = "CBzsmooth"
        Me.CBzsmooth.Size = New System.Drawing.Size(72, 17)
        Me.CBzsmooth.TabIndex = 30
        Me.CBzsmooth.Text = "Z Smooth"
        Me.CBzsmooth.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(184, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Iteration:"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(341, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Searching Radious:"
        '
        'NumIter2
        '
        Me.NumIter2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumIter2.Location = New System.Drawing.Point(238, 112)
        Me.NumIter2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumIter2.Name = "NumIter2"
        Me.NumIter2.Size = New System.Drawing.Size(72, 20)
        Me.NumIter2.TabIndex = 33
        Me.NumIter2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumIter2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumRad4
        '
        Me.NumRad4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumRad4.Location = New System.Drawing.Point(447, 112)
        Me.NumRad4.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumRad4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumRad4.Name = "NumRad4"
        Me.NumRad4.Size = New System.Drawing.Size(74, 20)
        Me.NumRad4.TabIndex = 34
        Me.NumRad4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumRad4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumColor
        '
        Me.NumColor.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumColor.Location = New System.Drawing.Point(107, 185)
        Me.NumColor.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.NumColor.Name = "NumColor"
        Me.NumColor.Size = New System.Drawing.Size(60, 20)
        Me.NumColor.TabIndex = 35
        Me.NumColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 188)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Raw Data Color:"
        '
        'PBcol
        '
        Me.PBcol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBcol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBcol.Location = New System.Drawing.Point(238, 178)
        Me.PBcol.Name = "PBcol"
        Me.PBcol.Size = New System.Drawing.Size(72, 34)
        Me.PBcol.TabIndex = 37
        Me.PBcol.TabStop = False
        '
        'BGWfilters
        '
        Me.BGWfilters.WorkerReportsProgress = True
        '
        'frmSmooth
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(524, 215)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSmooth"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Smooth Parameters"
        CType(Me.NumIter1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumRad3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NumTol1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumRad1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumTol2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumRad2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumIter2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumRad4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBcol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents CBzspike As System.Windows.Forms.CheckBox
    Friend WithEvents CBxysmooth As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumIter1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumRad3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BTapply As System.Windows.Forms.Button
    Friend WithEvents PgBspike As System.Windows.Forms.ProgressBar
    Friend WithEvents CBxyspike As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NumTol1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumRad1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumTol2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumRad2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBzsmooth As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumIter2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumRad4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumColor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PBcol As System.Windows.Forms.PictureBox
    Friend WithEvents BGWfilters As System.ComponentModel.BackgroundWorker
End Class

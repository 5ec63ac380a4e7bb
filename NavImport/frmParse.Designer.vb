<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParse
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TBpre = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.dgc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CB1 = New System.Windows.Forms.ComboBox()
        Me.CB2 = New System.Windows.Forms.ComboBox()
        Me.CB3 = New System.Windows.Forms.ComboBox()
        Me.CB4 = New System.Windows.Forms.ComboBox()
        Me.CB5 = New System.Windows.Forms.ComboBox()
        Me.BTview = New System.Windows.Forms.Button()
        Me.CBdel = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BTok = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CBtime2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CBdatetime = New System.Windows.Forms.ComboBox()
        Me.BTdatetime = New System.Windows.Forms.Button()
        Me.TimeExample = New System.Windows.Forms.Label()
        Me.CbInvertElev = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BTcancel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBpre
        '
        Me.TBpre.BackColor = System.Drawing.SystemColors.Window
        Me.TBpre.Cursor = System.Windows.Forms.Cursors.Default
        Me.TBpre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBpre.Location = New System.Drawing.Point(282, 33)
        Me.TBpre.Multiline = True
        Me.TBpre.Name = "TBpre"
        Me.TBpre.ReadOnly = True
        Me.TBpre.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBpre.Size = New System.Drawing.Size(485, 284)
        Me.TBpre.TabIndex = 0
        Me.TBpre.TabStop = False
        Me.TBpre.WordWrap = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(282, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(196, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Preview of the first input file"
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AllowUserToResizeRows = False
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgc1})
        Me.TableLayoutPanel1.SetColumnSpan(Me.DGV1, 2)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV1.Location = New System.Drawing.Point(3, 323)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.RowHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV1.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DGV1.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.DGV1.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DGV1.RowTemplate.DefaultCellStyle.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.DGV1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.LightCyan
        Me.DGV1.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV1.Size = New System.Drawing.Size(764, 209)
        Me.DGV1.TabIndex = 2
        '
        'dgc1
        '
        Me.dgc1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.dgc1.HeaderText = "Column 1"
        Me.dgc1.Name = "dgc1"
        Me.dgc1.ReadOnly = True
        Me.dgc1.Width = 80
        '
        'CB1
        '
        Me.CB1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB1.FormattingEnabled = True
        Me.CB1.Location = New System.Drawing.Point(139, 55)
        Me.CB1.Name = "CB1"
        Me.CB1.Size = New System.Drawing.Size(131, 21)
        Me.CB1.TabIndex = 5
        '
        'CB2
        '
        Me.CB2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB2.FormattingEnabled = True
        Me.CB2.Location = New System.Drawing.Point(139, 81)
        Me.CB2.Name = "CB2"
        Me.CB2.Size = New System.Drawing.Size(131, 21)
        Me.CB2.TabIndex = 6
        '
        'CB3
        '
        Me.CB3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB3.FormattingEnabled = True
        Me.CB3.Location = New System.Drawing.Point(139, 107)
        Me.CB3.Name = "CB3"
        Me.CB3.Size = New System.Drawing.Size(131, 21)
        Me.CB3.TabIndex = 7
        '
        'CB4
        '
        Me.CB4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB4.FormattingEnabled = True
        Me.CB4.Location = New System.Drawing.Point(139, 155)
        Me.CB4.Name = "CB4"
        Me.CB4.Size = New System.Drawing.Size(131, 21)
        Me.CB4.TabIndex = 8
        '
        'CB5
        '
        Me.CB5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB5.FormattingEnabled = True
        Me.CB5.Location = New System.Drawing.Point(139, 181)
        Me.CB5.Name = "CB5"
        Me.CB5.Size = New System.Drawing.Size(131, 21)
        Me.CB5.TabIndex = 9
        '
        'BTview
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.BTview, 2)
        Me.BTview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTview.Location = New System.Drawing.Point(1, 27)
        Me.BTview.Margin = New System.Windows.Forms.Padding(1)
        Me.BTview.Name = "BTview"
        Me.BTview.Size = New System.Drawing.Size(271, 24)
        Me.BTview.TabIndex = 12
        Me.BTview.Text = "Preview parse"
        Me.BTview.UseVisualStyleBackColor = True
        '
        'CBdel
        '
        Me.CBdel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CBdel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBdel.FormattingEnabled = True
        Me.CBdel.Items.AddRange(New Object() {"Comma", "Tab", "Semicolon", "Space"})
        Me.CBdel.Location = New System.Drawing.Point(139, 3)
        Me.CBdel.Name = "CBdel"
        Me.CBdel.Size = New System.Drawing.Size(131, 21)
        Me.CBdel.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(63, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Field delimiter"
        '
        'BTok
        '
        Me.BTok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTok.Location = New System.Drawing.Point(246, 1)
        Me.BTok.Margin = New System.Windows.Forms.Padding(1)
        Me.BTok.Name = "BTok"
        Me.BTok.Size = New System.Drawing.Size(244, 33)
        Me.BTok.TabIndex = 15
        Me.BTok.Text = "OK"
        Me.BTok.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.24679!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.75321!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.DGV1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TBpre, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 290.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(770, 570)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.CBtime2, 1, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.CBdel, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CB5, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.CB4, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.BTview, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.CB3, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.CB2, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.CB1, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.CBdatetime, 1, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.BTdatetime, 1, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.TimeExample, 0, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.CbInvertElev, 1, 5)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 33)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 11
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(273, 284)
        Me.TableLayoutPanel3.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(33, 236)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Time ( if separated )"
        '
        'CBtime2
        '
        Me.CBtime2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CBtime2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBtime2.FormattingEnabled = True
        Me.CBtime2.Location = New System.Drawing.Point(139, 233)
        Me.CBtime2.Name = "CBtime2"
        Me.CBtime2.Size = New System.Drawing.Size(131, 21)
        Me.CBtime2.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(64, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Easting (X)"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(58, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Northing (Y)"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(66, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Elevation (Z)"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(73, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Fix Number"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(75, 184)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Line Name"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(44, 210)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Date ( and Time )"
        '
        'CBdatetime
        '
        Me.CBdatetime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CBdatetime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBdatetime.FormattingEnabled = True
        Me.CBdatetime.Location = New System.Drawing.Point(139, 207)
        Me.CBdatetime.Name = "CBdatetime"
        Me.CBdatetime.Size = New System.Drawing.Size(131, 21)
        Me.CBdatetime.TabIndex = 21
        '
        'BTdatetime
        '
        Me.BTdatetime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTdatetime.Location = New System.Drawing.Point(136, 256)
        Me.BTdatetime.Margin = New System.Windows.Forms.Padding(0)
        Me.BTdatetime.Name = "BTdatetime"
        Me.BTdatetime.Size = New System.Drawing.Size(137, 28)
        Me.BTdatetime.TabIndex = 22
        Me.BTdatetime.Text = "DateTime Format"
        Me.BTdatetime.UseVisualStyleBackColor = True
        '
        'TimeExample
        '
        Me.TimeExample.AutoSize = True
        Me.TimeExample.BackColor = System.Drawing.Color.Orange
        Me.TimeExample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TimeExample.Location = New System.Drawing.Point(3, 256)
        Me.TimeExample.Name = "TimeExample"
        Me.TimeExample.Size = New System.Drawing.Size(130, 28)
        Me.TimeExample.TabIndex = 23
        Me.TimeExample.Text = "1970-01-01 00:00:00"
        Me.TimeExample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CbInvertElev
        '
        Me.CbInvertElev.AutoSize = True
        Me.CbInvertElev.Location = New System.Drawing.Point(139, 133)
        Me.CbInvertElev.Name = "CbInvertElev"
        Me.CbInvertElev.Size = New System.Drawing.Size(100, 16)
        Me.CbInvertElev.TabIndex = 26
        Me.CbInvertElev.Text = "Invert Elevation"
        Me.CbInvertElev.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.BTok, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BTcancel, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(279, 535)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(491, 35)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'BTcancel
        '
        Me.BTcancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTcancel.Location = New System.Drawing.Point(1, 1)
        Me.BTcancel.Margin = New System.Windows.Forms.Padding(1)
        Me.BTcancel.Name = "BTcancel"
        Me.BTcancel.Size = New System.Drawing.Size(243, 33)
        Me.BTcancel.TabIndex = 16
        Me.BTcancel.Text = "Cancel"
        Me.BTcancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Parsing Options"
        '
        'frmParse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(770, 570)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParse"
        Me.ShowInTaskbar = False
        Me.Text = "File parsing options"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TBpre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents CB1 As System.Windows.Forms.ComboBox
    Friend WithEvents CB2 As System.Windows.Forms.ComboBox
    Friend WithEvents CB3 As System.Windows.Forms.ComboBox
    Friend WithEvents CB4 As System.Windows.Forms.ComboBox
    Friend WithEvents CB5 As System.Windows.Forms.ComboBox
    Friend WithEvents BTview As System.Windows.Forms.Button
    Friend WithEvents CBdel As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BTok As System.Windows.Forms.Button
    Friend WithEvents dgc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BTcancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CBdatetime As System.Windows.Forms.ComboBox
    Friend WithEvents BTdatetime As System.Windows.Forms.Button
    Friend WithEvents TimeExample As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CBtime2 As System.Windows.Forms.ComboBox
    Friend WithEvents CbInvertElev As System.Windows.Forms.CheckBox
End Class

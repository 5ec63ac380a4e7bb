<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmplot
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PBtrack = New System.Windows.Forms.PictureBox()
        Me.CBTnoz = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TBTsize = New System.Windows.Forms.TextBox()
        Me.CBTplot = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TBTwidth = New System.Windows.Forms.TextBox()
        Me.TBTheight = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CBTalign = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBTfont = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NTstyle = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NTweight = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NTcolor = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BTimeFmt = New System.Windows.Forms.Button()
        Me.CBtime = New System.Windows.Forms.CheckBox()
        Me.PBlabels = New System.Windows.Forms.PictureBox()
        Me.NLstep = New System.Windows.Forms.NumericUpDown()
        Me.CBLnoz = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TBLwidth = New System.Windows.Forms.TextBox()
        Me.TBLheight = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CBLalign = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CBLfont = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NLstyle = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NLweight = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.NLcolor = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PBsimb = New System.Windows.Forms.PictureBox()
        Me.NSstep = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CBSnoz = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TBSsize = New System.Windows.Forms.TextBox()
        Me.CBSplot = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.NSstyle = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NSweight = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NScolor = New System.Windows.Forms.NumericUpDown()
        Me.CBTenable = New System.Windows.Forms.CheckBox()
        Me.CBLenable = New System.Windows.Forms.CheckBox()
        Me.CBSenable = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TBOangle = New System.Windows.Forms.TextBox()
        Me.RBOmanual = New System.Windows.Forms.RadioButton()
        Me.RBOauto = New System.Windows.Forms.RadioButton()
        Me.BTload = New System.Windows.Forms.Button()
        Me.BTsave = New System.Windows.Forms.Button()
        Me.BTok = New System.Windows.Forms.Button()
        Me.BTcoltbl = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PBtrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NTstyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NTweight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NTcolor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PBlabels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NLstep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NLstyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NLweight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NLcolor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PBsimb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NSstep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NSstyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NSweight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NScolor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PBtrack)
        Me.GroupBox1.Controls.Add(Me.CBTnoz)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TBTsize)
        Me.GroupBox1.Controls.Add(Me.CBTplot)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TBTwidth)
        Me.GroupBox1.Controls.Add(Me.TBTheight)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CBTalign)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CBTfont)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.NTstyle)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.NTweight)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.NTcolor)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(570, 101)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Track"
        '
        'PBtrack
        '
        Me.PBtrack.BackColor = System.Drawing.Color.White
        Me.PBtrack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBtrack.Location = New System.Drawing.Point(110, 20)
        Me.PBtrack.Name = "PBtrack"
        Me.PBtrack.Size = New System.Drawing.Size(20, 20)
        Me.PBtrack.TabIndex = 19
        Me.PBtrack.TabStop = False
        '
        'CBTnoz
        '
        Me.CBTnoz.AutoSize = True
        Me.CBTnoz.Checked = True
        Me.CBTnoz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBTnoz.Location = New System.Drawing.Point(460, 74)
        Me.CBTnoz.Name = "CBTnoz"
        Me.CBTnoz.Size = New System.Drawing.Size(101, 17)
        Me.CBTnoz.TabIndex = 18
        Me.CBTnoz.Text = "Ignore Z Values"
        Me.CBTnoz.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(430, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Size"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(407, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Plot Style"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(277, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "W"
        '
        'TBTsize
        '
        Me.TBTsize.Enabled = False
        Me.TBTsize.Location = New System.Drawing.Point(464, 47)
        Me.TBTsize.Name = "TBTsize"
        Me.TBTsize.Size = New System.Drawing.Size(100, 20)
        Me.TBTsize.TabIndex = 14
        Me.TBTsize.Text = "5"
        Me.TBTsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CBTplot
        '
        Me.CBTplot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBTplot.FormattingEnabled = True
        Me.CBTplot.Items.AddRange(New Object() {"Line", "Cross", "Circle", "Depths"})
        Me.CBTplot.Location = New System.Drawing.Point(464, 20)
        Me.CBTplot.Name = "CBTplot"
        Me.CBTplot.Size = New System.Drawing.Size(100, 21)
        Me.CBTplot.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(142, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Text Size:  H"
        '
        'TBTwidth
        '
        Me.TBTwidth.Location = New System.Drawing.Point(295, 71)
        Me.TBTwidth.Name = "TBTwidth"
        Me.TBTwidth.Size = New System.Drawing.Size(65, 20)
        Me.TBTwidth.TabIndex = 11
        Me.TBTwidth.Text = "5"
        Me.TBTwidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBTheight
        '
        Me.TBTheight.Location = New System.Drawing.Point(210, 72)
        Me.TBTheight.Name = "TBTheight"
        Me.TBTheight.Size = New System.Drawing.Size(65, 20)
        Me.TBTheight.TabIndex = 10
        Me.TBTheight.Text = "5"
        Me.TBTheight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(125, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Text Alignment"
        '
        'CBTalign
        '
        Me.CBTalign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBTalign.FormattingEnabled = True
        Me.CBTalign.Items.AddRange(New Object() {"Left Top", "Left Center", "Left Bottom", "Center Top", "Center Center", "Center Bottom", "Right Top", "Right Center", "Right Bottom"})
        Me.CBTalign.Location = New System.Drawing.Point(210, 47)
        Me.CBTalign.Name = "CBTalign"
        Me.CBTalign.Size = New System.Drawing.Size(150, 21)
        Me.CBTalign.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(150, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Text Font"
        '
        'CBTfont
        '
        Me.CBTfont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBTfont.FormattingEnabled = True
        Me.CBTfont.Location = New System.Drawing.Point(210, 20)
        Me.CBTfont.Name = "CBTfont"
        Me.CBTfont.Size = New System.Drawing.Size(150, 21)
        Me.CBTfont.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Style"
        '
        'NTstyle
        '
        Me.NTstyle.Location = New System.Drawing.Point(55, 72)
        Me.NTstyle.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NTstyle.Name = "NTstyle"
        Me.NTstyle.Size = New System.Drawing.Size(56, 20)
        Me.NTstyle.TabIndex = 4
        Me.NTstyle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Weight"
        '
        'NTweight
        '
        Me.NTweight.Location = New System.Drawing.Point(55, 46)
        Me.NTweight.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NTweight.Name = "NTweight"
        Me.NTweight.Size = New System.Drawing.Size(56, 20)
        Me.NTweight.TabIndex = 2
        Me.NTweight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Color"
        '
        'NTcolor
        '
        Me.NTcolor.Location = New System.Drawing.Point(55, 20)
        Me.NTcolor.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.NTcolor.Name = "NTcolor"
        Me.NTcolor.Size = New System.Drawing.Size(50, 20)
        Me.NTcolor.TabIndex = 0
        Me.NTcolor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BTimeFmt)
        Me.GroupBox2.Controls.Add(Me.CBtime)
        Me.GroupBox2.Controls.Add(Me.PBlabels)
        Me.GroupBox2.Controls.Add(Me.NLstep)
        Me.GroupBox2.Controls.Add(Me.CBLnoz)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TBLwidth)
        Me.GroupBox2.Controls.Add(Me.TBLheight)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.CBLalign)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.CBLfont)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.NLstyle)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.NLweight)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.NLcolor)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 160)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(570, 100)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fix Labels"
        '
        'BTimeFmt
        '
        Me.BTimeFmt.Enabled = False
        Me.BTimeFmt.Location = New System.Drawing.Point(438, 17)
        Me.BTimeFmt.Margin = New System.Windows.Forms.Padding(0)
        Me.BTimeFmt.Name = "BTimeFmt"
        Me.BTimeFmt.Size = New System.Drawing.Size(126, 23)
        Me.BTimeFmt.TabIndex = 41
        Me.BTimeFmt.Text = "yyyyMMdd-HHmmss"
        Me.BTimeFmt.UseVisualStyleBackColor = True
        '
        'CBtime
        '
        Me.CBtime.AutoSize = True
        Me.CBtime.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBtime.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBtime.Location = New System.Drawing.Point(363, 21)
        Me.CBtime.Name = "CBtime"
        Me.CBtime.Size = New System.Drawing.Size(70, 17)
        Me.CBtime.TabIndex = 40
        Me.CBtime.Text = "Plot Time"
        Me.CBtime.UseVisualStyleBackColor = True
        '
        'PBlabels
        '
        Me.PBlabels.BackColor = System.Drawing.Color.White
        Me.PBlabels.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBlabels.Location = New System.Drawing.Point(110, 21)
        Me.PBlabels.Name = "PBlabels"
        Me.PBlabels.Size = New System.Drawing.Size(20, 20)
        Me.PBlabels.TabIndex = 39
        Me.PBlabels.TabStop = False
        '
        'NLstep
        '
        Me.NLstep.Location = New System.Drawing.Point(438, 47)
        Me.NLstep.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NLstep.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NLstep.Name = "NLstep"
        Me.NLstep.Size = New System.Drawing.Size(60, 20)
        Me.NLstep.TabIndex = 38
        Me.NLstep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NLstep.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'CBLnoz
        '
        Me.CBLnoz.AutoSize = True
        Me.CBLnoz.Checked = True
        Me.CBLnoz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBLnoz.Location = New System.Drawing.Point(432, 75)
        Me.CBLnoz.Name = "CBLnoz"
        Me.CBLnoz.Size = New System.Drawing.Size(101, 17)
        Me.CBLnoz.TabIndex = 37
        Me.CBLnoz.Text = "Ignore Z Values"
        Me.CBLnoz.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(406, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Step"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(275, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "W"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(140, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 13)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Text Size:  H"
        '
        'TBLwidth
        '
        Me.TBLwidth.Location = New System.Drawing.Point(293, 72)
        Me.TBLwidth.Name = "TBLwidth"
        Me.TBLwidth.Size = New System.Drawing.Size(65, 20)
        Me.TBLwidth.TabIndex = 30
        Me.TBLwidth.Text = "5"
        Me.TBLwidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBLheight
        '
        Me.TBLheight.Location = New System.Drawing.Point(208, 73)
        Me.TBLheight.Name = "TBLheight"
        Me.TBLheight.Size = New System.Drawing.Size(65, 20)
        Me.TBLheight.TabIndex = 29
        Me.TBLheight.Text = "5"
        Me.TBLheight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(123, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Text Alignment"
        '
        'CBLalign
        '
        Me.CBLalign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBLalign.FormattingEnabled = True
        Me.CBLalign.Items.AddRange(New Object() {"Left Top", "Left Center", "Left Bottom", "Center Top", "Center Center", "Center Bottom", "Right Top", "Right Center", "Right Bottom"})
        Me.CBLalign.Location = New System.Drawing.Point(208, 48)
        Me.CBLalign.Name = "CBLalign"
        Me.CBLalign.Size = New System.Drawing.Size(150, 21)
        Me.CBLalign.TabIndex = 27
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(148, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Text Font"
        '
        'CBLfont
        '
        Me.CBLfont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBLfont.FormattingEnabled = True
        Me.CBLfont.Location = New System.Drawing.Point(208, 21)
        Me.CBLfont.Name = "CBLfont"
        Me.CBLfont.Size = New System.Drawing.Size(150, 21)
        Me.CBLfont.TabIndex = 25
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 77)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 13)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Style"
        '
        'NLstyle
        '
        Me.NLstyle.Location = New System.Drawing.Point(53, 73)
        Me.NLstyle.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NLstyle.Name = "NLstyle"
        Me.NLstyle.Size = New System.Drawing.Size(56, 20)
        Me.NLstyle.TabIndex = 23
        Me.NLstyle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Weight"
        '
        'NLweight
        '
        Me.NLweight.Location = New System.Drawing.Point(53, 47)
        Me.NLweight.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NLweight.Name = "NLweight"
        Me.NLweight.Size = New System.Drawing.Size(56, 20)
        Me.NLweight.TabIndex = 21
        Me.NLweight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "Color"
        '
        'NLcolor
        '
        Me.NLcolor.Location = New System.Drawing.Point(53, 21)
        Me.NLcolor.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.NLcolor.Name = "NLcolor"
        Me.NLcolor.Size = New System.Drawing.Size(50, 20)
        Me.NLcolor.TabIndex = 19
        Me.NLcolor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PBsimb)
        Me.GroupBox3.Controls.Add(Me.NSstep)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.CBSnoz)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TBSsize)
        Me.GroupBox3.Controls.Add(Me.CBSplot)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.NSstyle)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.NSweight)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.NScolor)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 290)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(372, 100)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Fix Simbology"
        '
        'PBsimb
        '
        Me.PBsimb.BackColor = System.Drawing.Color.White
        Me.PBsimb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBsimb.Location = New System.Drawing.Point(110, 21)
        Me.PBsimb.Name = "PBsimb"
        Me.PBsimb.Size = New System.Drawing.Size(20, 20)
        Me.PBsimb.TabIndex = 41
        Me.PBsimb.TabStop = False
        '
        'NSstep
        '
        Me.NSstep.Location = New System.Drawing.Point(188, 73)
        Me.NSstep.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NSstep.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NSstep.Name = "NSstep"
        Me.NSstep.Size = New System.Drawing.Size(60, 20)
        Me.NSstep.TabIndex = 40
        Me.NSstep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NSstep.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(156, 76)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 13)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "Step"
        '
        'CBSnoz
        '
        Me.CBSnoz.AutoSize = True
        Me.CBSnoz.Checked = True
        Me.CBSnoz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBSnoz.Location = New System.Drawing.Point(267, 76)
        Me.CBSnoz.Name = "CBSnoz"
        Me.CBSnoz.Size = New System.Drawing.Size(101, 17)
        Me.CBSnoz.TabIndex = 37
        Me.CBSnoz.Text = "Ignore Z Values"
        Me.CBSnoz.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(154, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "Size"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(131, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 13)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "Plot Style"
        '
        'TBSsize
        '
        Me.TBSsize.Location = New System.Drawing.Point(188, 48)
        Me.TBSsize.Name = "TBSsize"
        Me.TBSsize.Size = New System.Drawing.Size(100, 20)
        Me.TBSsize.TabIndex = 33
        Me.TBSsize.Text = "5"
        Me.TBSsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CBSplot
        '
        Me.CBSplot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBSplot.FormattingEnabled = True
        Me.CBSplot.Items.AddRange(New Object() {"Cross", "Circle"})
        Me.CBSplot.Location = New System.Drawing.Point(188, 21)
        Me.CBSplot.Name = "CBSplot"
        Me.CBSplot.Size = New System.Drawing.Size(100, 21)
        Me.CBSplot.TabIndex = 32
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 77)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 13)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "Style"
        '
        'NSstyle
        '
        Me.NSstyle.Location = New System.Drawing.Point(53, 73)
        Me.NSstyle.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NSstyle.Name = "NSstyle"
        Me.NSstyle.Size = New System.Drawing.Size(56, 20)
        Me.NSstyle.TabIndex = 23
        Me.NSstyle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 50)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "Weight"
        '
        'NSweight
        '
        Me.NSweight.Location = New System.Drawing.Point(53, 47)
        Me.NSweight.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NSweight.Name = "NSweight"
        Me.NSweight.Size = New System.Drawing.Size(56, 20)
        Me.NSweight.TabIndex = 21
        Me.NSweight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 20
        Me.Label26.Text = "Color"
        '
        'NScolor
        '
        Me.NScolor.Location = New System.Drawing.Point(53, 21)
        Me.NScolor.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.NScolor.Name = "NScolor"
        Me.NScolor.Size = New System.Drawing.Size(50, 20)
        Me.NScolor.TabIndex = 19
        Me.NScolor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CBTenable
        '
        Me.CBTenable.AutoSize = True
        Me.CBTenable.Checked = True
        Me.CBTenable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBTenable.Location = New System.Drawing.Point(15, 10)
        Me.CBTenable.Name = "CBTenable"
        Me.CBTenable.Size = New System.Drawing.Size(80, 17)
        Me.CBTenable.TabIndex = 3
        Me.CBTenable.Text = "Enable Plot"
        Me.CBTenable.UseVisualStyleBackColor = True
        '
        'CBLenable
        '
        Me.CBLenable.AutoSize = True
        Me.CBLenable.Checked = True
        Me.CBLenable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBLenable.Location = New System.Drawing.Point(15, 140)
        Me.CBLenable.Name = "CBLenable"
        Me.CBLenable.Size = New System.Drawing.Size(80, 17)
        Me.CBLenable.TabIndex = 4
        Me.CBLenable.Text = "Enable Plot"
        Me.CBLenable.UseVisualStyleBackColor = True
        '
        'CBSenable
        '
        Me.CBSenable.AutoSize = True
        Me.CBSenable.Checked = True
        Me.CBSenable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBSenable.Location = New System.Drawing.Point(15, 270)
        Me.CBSenable.Name = "CBSenable"
        Me.CBSenable.Size = New System.Drawing.Size(80, 17)
        Me.CBSenable.TabIndex = 5
        Me.CBSenable.Text = "Enable Plot"
        Me.CBSenable.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TBOangle)
        Me.GroupBox4.Controls.Add(Me.RBOmanual)
        Me.GroupBox4.Controls.Add(Me.RBOauto)
        Me.GroupBox4.Location = New System.Drawing.Point(390, 290)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(191, 99)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Fix Orientation"
        '
        'TBOangle
        '
        Me.TBOangle.Enabled = False
        Me.TBOangle.Location = New System.Drawing.Point(81, 63)
        Me.TBOangle.Name = "TBOangle"
        Me.TBOangle.Size = New System.Drawing.Size(100, 20)
        Me.TBOangle.TabIndex = 2
        Me.TBOangle.Text = "0"
        Me.TBOangle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RBOmanual
        '
        Me.RBOmanual.AutoSize = True
        Me.RBOmanual.Location = New System.Drawing.Point(10, 64)
        Me.RBOmanual.Name = "RBOmanual"
        Me.RBOmanual.Size = New System.Drawing.Size(60, 17)
        Me.RBOmanual.TabIndex = 1
        Me.RBOmanual.Text = "Manual"
        Me.RBOmanual.UseVisualStyleBackColor = True
        '
        'RBOauto
        '
        Me.RBOauto.AutoSize = True
        Me.RBOauto.Checked = True
        Me.RBOauto.Location = New System.Drawing.Point(10, 27)
        Me.RBOauto.Name = "RBOauto"
        Me.RBOauto.Size = New System.Drawing.Size(72, 17)
        Me.RBOauto.TabIndex = 0
        Me.RBOauto.TabStop = True
        Me.RBOauto.Text = "Automatic"
        Me.RBOauto.UseVisualStyleBackColor = True
        '
        'BTload
        '
        Me.BTload.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTload.Location = New System.Drawing.Point(115, 1)
        Me.BTload.Margin = New System.Windows.Forms.Padding(1)
        Me.BTload.Name = "BTload"
        Me.BTload.Size = New System.Drawing.Size(112, 28)
        Me.BTload.TabIndex = 7
        Me.BTload.Text = "Load config file ..."
        Me.BTload.UseVisualStyleBackColor = True
        '
        'BTsave
        '
        Me.BTsave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTsave.Location = New System.Drawing.Point(229, 1)
        Me.BTsave.Margin = New System.Windows.Forms.Padding(1)
        Me.BTsave.Name = "BTsave"
        Me.BTsave.Size = New System.Drawing.Size(112, 28)
        Me.BTsave.TabIndex = 8
        Me.BTsave.Text = "Save config file ..."
        Me.BTsave.UseVisualStyleBackColor = True
        '
        'BTok
        '
        Me.BTok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BTok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTok.Location = New System.Drawing.Point(457, 1)
        Me.BTok.Margin = New System.Windows.Forms.Padding(1)
        Me.BTok.Name = "BTok"
        Me.BTok.Size = New System.Drawing.Size(112, 28)
        Me.BTok.TabIndex = 9
        Me.BTok.Text = "OK"
        Me.BTok.UseVisualStyleBackColor = True
        '
        'BTcoltbl
        '
        Me.BTcoltbl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTcoltbl.Location = New System.Drawing.Point(1, 1)
        Me.BTcoltbl.Margin = New System.Windows.Forms.Padding(1)
        Me.BTcoltbl.Name = "BTcoltbl"
        Me.BTcoltbl.Size = New System.Drawing.Size(112, 28)
        Me.BTcoltbl.TabIndex = 10
        Me.BTcoltbl.Text = "Set Color Table"
        Me.BTcoltbl.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BTcoltbl, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BTok, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BTload, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BTsave, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtCancel, 3, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 390)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(570, 30)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'BtCancel
        '
        Me.BtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtCancel.Location = New System.Drawing.Point(343, 1)
        Me.BtCancel.Margin = New System.Windows.Forms.Padding(1)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(112, 28)
        Me.BtCancel.TabIndex = 11
        Me.BtCancel.Text = "Cancel"
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'frmplot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 430)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.CBSenable)
        Me.Controls.Add(Me.CBLenable)
        Me.Controls.Add(Me.CBTenable)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmplot"
        Me.ShowInTaskbar = False
        Me.Text = "Plotting Preferences"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PBtrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NTstyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NTweight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NTcolor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PBlabels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NLstep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NLstyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NLweight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NLcolor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PBsimb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NSstep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NSstyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NSweight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NScolor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NTstyle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NTweight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NTcolor As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBTnoz As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TBTsize As System.Windows.Forms.TextBox
    Friend WithEvents CBTplot As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TBTwidth As System.Windows.Forms.TextBox
    Friend WithEvents TBTheight As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CBTalign As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBTfont As System.Windows.Forms.ComboBox
    Friend WithEvents CBLnoz As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TBLwidth As System.Windows.Forms.TextBox
    Friend WithEvents TBLheight As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CBLalign As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CBLfont As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents NLstyle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents NLweight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents NLcolor As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBTenable As System.Windows.Forms.CheckBox
    Friend WithEvents CBLenable As System.Windows.Forms.CheckBox
    Friend WithEvents CBSnoz As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TBSsize As System.Windows.Forms.TextBox
    Friend WithEvents CBSplot As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents NSstyle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents NSweight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents NScolor As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBSenable As System.Windows.Forms.CheckBox
    Friend WithEvents NLstep As System.Windows.Forms.NumericUpDown
    Friend WithEvents NSstep As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TBOangle As System.Windows.Forms.TextBox
    Friend WithEvents RBOmanual As System.Windows.Forms.RadioButton
    Friend WithEvents RBOauto As System.Windows.Forms.RadioButton
    Friend WithEvents BTload As System.Windows.Forms.Button
    Friend WithEvents BTsave As System.Windows.Forms.Button
    Friend WithEvents BTok As System.Windows.Forms.Button
    Friend WithEvents BTcoltbl As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PBtrack As System.Windows.Forms.PictureBox
    Friend WithEvents PBlabels As System.Windows.Forms.PictureBox
    Friend WithEvents PBsimb As System.Windows.Forms.PictureBox
    Friend WithEvents BTimeFmt As System.Windows.Forms.Button
    Friend WithEvents CBtime As System.Windows.Forms.CheckBox
    Friend WithEvents BtCancel As System.Windows.Forms.Button

End Class

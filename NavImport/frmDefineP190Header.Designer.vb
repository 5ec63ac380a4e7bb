<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDefineP190Header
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
        Me.TbH0100 = New System.Windows.Forms.TextBox()
        Me.TbH0101 = New System.Windows.Forms.TextBox()
        Me.TableBase = New System.Windows.Forms.TableLayoutPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TableProcessedDatumInfo = New System.Windows.Forms.TableLayoutPanel()
        Me.LbPrcShift = New System.Windows.Forms.Label()
        Me.LbPrcPrj = New System.Windows.Forms.Label()
        Me.BtPrcEllEdit = New System.Windows.Forms.Button()
        Me.BtPrcPrjEdit = New System.Windows.Forms.Button()
        Me.BtPrcShiftEdit = New System.Windows.Forms.Button()
        Me.LbPrcEll = New System.Windows.Forms.Label()
        Me.TableProcessedDatumHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BtPrcDatumLoad = New System.Windows.Forms.Button()
        Me.BtPrcDatumSave = New System.Windows.Forms.Button()
        Me.DpTapeDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableVessels = New System.Windows.Forms.TableLayoutPanel()
        Me.LstSrc = New System.Windows.Forms.ListBox()
        Me.LstStr = New System.Windows.Forms.ListBox()
        Me.BtVslDel = New System.Windows.Forms.Button()
        Me.BtVslRen = New System.Windows.Forms.Button()
        Me.BtSrcAdd = New System.Windows.Forms.Button()
        Me.BtSrcRen = New System.Windows.Forms.Button()
        Me.BtSrcDel = New System.Windows.Forms.Button()
        Me.BtStrAdd = New System.Windows.Forms.Button()
        Me.BtStrRen = New System.Windows.Forms.Button()
        Me.BtStrDel = New System.Windows.Forms.Button()
        Me.BtVslAdd = New System.Windows.Forms.Button()
        Me.LstVsl = New System.Windows.Forms.ListBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.TbTapeVrs = New System.Windows.Forms.TextBox()
        Me.TbLinePrx = New System.Windows.Forms.TextBox()
        Me.TbDetClt = New System.Windows.Forms.TextBox()
        Me.TbDetGeo = New System.Windows.Forms.TextBox()
        Me.TbPos = New System.Windows.Forms.TextBox()
        Me.TbDetPrc = New System.Windows.Forms.TextBox()
        Me.TbDetPosSys = New System.Windows.Forms.TextBox()
        Me.DpSrvDate = New System.Windows.Forms.DateTimePicker()
        Me.TableSurveyDatumInfo = New System.Windows.Forms.TableLayoutPanel()
        Me.LbSrvShift = New System.Windows.Forms.Label()
        Me.LbSrvPrj = New System.Windows.Forms.Label()
        Me.BtSrvEllEdit = New System.Windows.Forms.Button()
        Me.BtSrvPrjEdit = New System.Windows.Forms.Button()
        Me.BtSrvShiftEdit = New System.Windows.Forms.Button()
        Me.LbSrvEll = New System.Windows.Forms.Label()
        Me.TableSurveyDatumHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtSrvDatumLoad = New System.Windows.Forms.Button()
        Me.BtSrvDatumSave = New System.Windows.Forms.Button()
        Me.ChkSecDatum = New System.Windows.Forms.CheckBox()
        Me.TableSurveyProcessed = New System.Windows.Forms.TableLayoutPanel()
        Me.LbSrvPrcShift = New System.Windows.Forms.Label()
        Me.BtSrvPrcShiftEdit = New System.Windows.Forms.Button()
        Me.TableOkCancel = New System.Windows.Forms.TableLayoutPanel()
        Me.BtOK = New System.Windows.Forms.Button()
        Me.BtCancel = New System.Windows.Forms.Button()
        Me.TableOffsetDescr = New System.Windows.Forms.TableLayoutPanel()
        Me.LstOffset = New System.Windows.Forms.ListBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LbOftVid = New System.Windows.Forms.Label()
        Me.LbOftType = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LbOftX = New System.Windows.Forms.Label()
        Me.LbOftY = New System.Windows.Forms.Label()
        Me.TableOffsetButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.BtOftAdd = New System.Windows.Forms.Button()
        Me.BtOftEdit = New System.Windows.Forms.Button()
        Me.BtOftDel = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NumGmtShift = New System.Windows.Forms.NumericUpDown()
        Me.MenuStripMain = New System.Windows.Forms.MenuStrip()
        Me.TsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmNewHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmOpenHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmSaveHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmSaveAsHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableBase.SuspendLayout()
        Me.TableProcessedDatumInfo.SuspendLayout()
        Me.TableProcessedDatumHeader.SuspendLayout()
        Me.TableVessels.SuspendLayout()
        Me.TableSurveyDatumInfo.SuspendLayout()
        Me.TableSurveyDatumHeader.SuspendLayout()
        Me.TableSurveyProcessed.SuspendLayout()
        Me.TableOkCancel.SuspendLayout()
        Me.TableOffsetDescr.SuspendLayout()
        Me.TableOffsetButtons.SuspendLayout()
        CType(Me.NumGmtShift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'TbH0100
        '
        Me.TbH0100.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TbH0100.Location = New System.Drawing.Point(260, 7)
        Me.TbH0100.Margin = New System.Windows.Forms.Padding(1)
        Me.TbH0100.MaxLength = 48
        Me.TbH0100.Name = "TbH0100"
        Me.TbH0100.Size = New System.Drawing.Size(528, 20)
        Me.TbH0100.TabIndex = 1
        '
        'TbH0101
        '
        Me.TbH0101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TbH0101.Location = New System.Drawing.Point(260, 28)
        Me.TbH0101.Margin = New System.Windows.Forms.Padding(1)
        Me.TbH0101.MaxLength = 48
        Me.TbH0101.Name = "TbH0101"
        Me.TbH0101.Size = New System.Drawing.Size(528, 20)
        Me.TbH0101.TabIndex = 3
        '
        'TableBase
        '
        Me.TableBase.ColumnCount = 2
        Me.TableBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.3641!))
        Me.TableBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.6359!))
        Me.TableBase.Controls.Add(Me.Label14, 0, 17)
        Me.TableBase.Controls.Add(Me.TableProcessedDatumInfo, 1, 16)
        Me.TableBase.Controls.Add(Me.TableProcessedDatumHeader, 0, 16)
        Me.TableBase.Controls.Add(Me.DpTapeDate, 1, 3)
        Me.TableBase.Controls.Add(Me.Label2, 0, 1)
        Me.TableBase.Controls.Add(Me.TbH0101, 1, 1)
        Me.TableBase.Controls.Add(Me.TbH0100, 1, 0)
        Me.TableBase.Controls.Add(Me.Label1, 0, 0)
        Me.TableBase.Controls.Add(Me.TableVessels, 1, 12)
        Me.TableBase.Controls.Add(Me.Label17, 0, 12)
        Me.TableBase.Controls.Add(Me.Label5, 0, 2)
        Me.TableBase.Controls.Add(Me.Label3, 0, 3)
        Me.TableBase.Controls.Add(Me.Label6, 0, 4)
        Me.TableBase.Controls.Add(Me.Label7, 0, 5)
        Me.TableBase.Controls.Add(Me.Label8, 0, 6)
        Me.TableBase.Controls.Add(Me.Label9, 0, 7)
        Me.TableBase.Controls.Add(Me.Label10, 0, 8)
        Me.TableBase.Controls.Add(Me.Label11, 0, 9)
        Me.TableBase.Controls.Add(Me.Label99, 0, 10)
        Me.TableBase.Controls.Add(Me.TbTapeVrs, 1, 4)
        Me.TableBase.Controls.Add(Me.TbLinePrx, 1, 5)
        Me.TableBase.Controls.Add(Me.TbDetClt, 1, 6)
        Me.TableBase.Controls.Add(Me.TbDetGeo, 1, 7)
        Me.TableBase.Controls.Add(Me.TbPos, 1, 8)
        Me.TableBase.Controls.Add(Me.TbDetPrc, 1, 9)
        Me.TableBase.Controls.Add(Me.TbDetPosSys, 1, 10)
        Me.TableBase.Controls.Add(Me.DpSrvDate, 1, 2)
        Me.TableBase.Controls.Add(Me.TableSurveyDatumInfo, 1, 14)
        Me.TableBase.Controls.Add(Me.TableSurveyDatumHeader, 0, 14)
        Me.TableBase.Controls.Add(Me.ChkSecDatum, 0, 15)
        Me.TableBase.Controls.Add(Me.TableSurveyProcessed, 1, 17)
        Me.TableBase.Controls.Add(Me.TableOkCancel, 1, 18)
        Me.TableBase.Controls.Add(Me.TableOffsetDescr, 1, 13)
        Me.TableBase.Controls.Add(Me.TableOffsetButtons, 0, 13)
        Me.TableBase.Controls.Add(Me.Label21, 0, 11)
        Me.TableBase.Controls.Add(Me.NumGmtShift, 1, 11)
        Me.TableBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableBase.Location = New System.Drawing.Point(0, 24)
        Me.TableBase.Name = "TableBase"
        Me.TableBase.Padding = New System.Windows.Forms.Padding(6)
        Me.TableBase.RowCount = 20
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableBase.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableBase.Size = New System.Drawing.Size(795, 643)
        Me.TableBase.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(68, 570)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(188, 32)
        Me.Label14.TabIndex = 74
        Me.Label14.Text = "Survey to Processed Transformation Parameter"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableProcessedDatumInfo
        '
        Me.TableProcessedDatumInfo.ColumnCount = 2
        Me.TableProcessedDatumInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableProcessedDatumInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableProcessedDatumInfo.Controls.Add(Me.LbPrcShift, 1, 2)
        Me.TableProcessedDatumInfo.Controls.Add(Me.LbPrcPrj, 1, 1)
        Me.TableProcessedDatumInfo.Controls.Add(Me.BtPrcEllEdit, 0, 0)
        Me.TableProcessedDatumInfo.Controls.Add(Me.BtPrcPrjEdit, 0, 1)
        Me.TableProcessedDatumInfo.Controls.Add(Me.BtPrcShiftEdit, 0, 2)
        Me.TableProcessedDatumInfo.Controls.Add(Me.LbPrcEll, 1, 0)
        Me.TableProcessedDatumInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableProcessedDatumInfo.Location = New System.Drawing.Point(259, 504)
        Me.TableProcessedDatumInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.TableProcessedDatumInfo.Name = "TableProcessedDatumInfo"
        Me.TableProcessedDatumInfo.RowCount = 3
        Me.TableProcessedDatumInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableProcessedDatumInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableProcessedDatumInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableProcessedDatumInfo.Size = New System.Drawing.Size(530, 63)
        Me.TableProcessedDatumInfo.TabIndex = 71
        '
        'LbPrcShift
        '
        Me.LbPrcShift.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbPrcShift.Location = New System.Drawing.Point(54, 43)
        Me.LbPrcShift.Margin = New System.Windows.Forms.Padding(1)
        Me.LbPrcShift.Name = "LbPrcShift"
        Me.LbPrcShift.Size = New System.Drawing.Size(475, 19)
        Me.LbPrcShift.TabIndex = 5
        Me.LbPrcShift.Text = "Label15"
        Me.LbPrcShift.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbPrcPrj
        '
        Me.LbPrcPrj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbPrcPrj.Location = New System.Drawing.Point(54, 22)
        Me.LbPrcPrj.Margin = New System.Windows.Forms.Padding(1)
        Me.LbPrcPrj.Name = "LbPrcPrj"
        Me.LbPrcPrj.Size = New System.Drawing.Size(475, 19)
        Me.LbPrcPrj.TabIndex = 4
        Me.LbPrcPrj.Text = "Label14"
        Me.LbPrcPrj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtPrcEllEdit
        '
        Me.BtPrcEllEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtPrcEllEdit.Location = New System.Drawing.Point(0, 0)
        Me.BtPrcEllEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.BtPrcEllEdit.Name = "BtPrcEllEdit"
        Me.BtPrcEllEdit.Size = New System.Drawing.Size(53, 21)
        Me.BtPrcEllEdit.TabIndex = 0
        Me.BtPrcEllEdit.Text = "Edit"
        Me.BtPrcEllEdit.UseVisualStyleBackColor = True
        '
        'BtPrcPrjEdit
        '
        Me.BtPrcPrjEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtPrcPrjEdit.Location = New System.Drawing.Point(0, 21)
        Me.BtPrcPrjEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.BtPrcPrjEdit.Name = "BtPrcPrjEdit"
        Me.BtPrcPrjEdit.Size = New System.Drawing.Size(53, 21)
        Me.BtPrcPrjEdit.TabIndex = 1
        Me.BtPrcPrjEdit.Text = "Edit"
        Me.BtPrcPrjEdit.UseVisualStyleBackColor = True
        '
        'BtPrcShiftEdit
        '
        Me.BtPrcShiftEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtPrcShiftEdit.Location = New System.Drawing.Point(0, 42)
        Me.BtPrcShiftEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.BtPrcShiftEdit.Name = "BtPrcShiftEdit"
        Me.BtPrcShiftEdit.Size = New System.Drawing.Size(53, 21)
        Me.BtPrcShiftEdit.TabIndex = 2
        Me.BtPrcShiftEdit.Text = "Edit"
        Me.BtPrcShiftEdit.UseVisualStyleBackColor = True
        '
        'LbPrcEll
        '
        Me.LbPrcEll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbPrcEll.Location = New System.Drawing.Point(54, 1)
        Me.LbPrcEll.Margin = New System.Windows.Forms.Padding(1)
        Me.LbPrcEll.Name = "LbPrcEll"
        Me.LbPrcEll.Size = New System.Drawing.Size(475, 19)
        Me.LbPrcEll.TabIndex = 3
        Me.LbPrcEll.Text = "Label12"
        Me.LbPrcEll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableProcessedDatumHeader
        '
        Me.TableProcessedDatumHeader.ColumnCount = 2
        Me.TableProcessedDatumHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 83.0!))
        Me.TableProcessedDatumHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.TableProcessedDatumHeader.Controls.Add(Me.Label12, 0, 0)
        Me.TableProcessedDatumHeader.Controls.Add(Me.BtPrcDatumLoad, 1, 0)
        Me.TableProcessedDatumHeader.Controls.Add(Me.BtPrcDatumSave, 1, 1)
        Me.TableProcessedDatumHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableProcessedDatumHeader.Location = New System.Drawing.Point(6, 504)
        Me.TableProcessedDatumHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.TableProcessedDatumHeader.Name = "TableProcessedDatumHeader"
        Me.TableProcessedDatumHeader.RowCount = 2
        Me.TableProcessedDatumHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableProcessedDatumHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableProcessedDatumHeader.Size = New System.Drawing.Size(253, 63)
        Me.TableProcessedDatumHeader.TabIndex = 70
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 23)
        Me.Label12.Name = "Label12"
        Me.TableProcessedDatumHeader.SetRowSpan(Me.Label12, 2)
        Me.Label12.Size = New System.Drawing.Size(198, 16)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Processed Geodetic Datum"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtPrcDatumLoad
        '
        Me.BtPrcDatumLoad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtPrcDatumLoad.Location = New System.Drawing.Point(209, 0)
        Me.BtPrcDatumLoad.Margin = New System.Windows.Forms.Padding(0)
        Me.BtPrcDatumLoad.Name = "BtPrcDatumLoad"
        Me.BtPrcDatumLoad.Size = New System.Drawing.Size(44, 31)
        Me.BtPrcDatumLoad.TabIndex = 3
        Me.BtPrcDatumLoad.Text = "Load"
        Me.BtPrcDatumLoad.UseVisualStyleBackColor = True
        '
        'BtPrcDatumSave
        '
        Me.BtPrcDatumSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtPrcDatumSave.Enabled = False
        Me.BtPrcDatumSave.Location = New System.Drawing.Point(209, 31)
        Me.BtPrcDatumSave.Margin = New System.Windows.Forms.Padding(0)
        Me.BtPrcDatumSave.Name = "BtPrcDatumSave"
        Me.BtPrcDatumSave.Size = New System.Drawing.Size(44, 32)
        Me.BtPrcDatumSave.TabIndex = 39
        Me.BtPrcDatumSave.Text = "Save"
        Me.BtPrcDatumSave.UseVisualStyleBackColor = True
        '
        'DpTapeDate
        '
        Me.DpTapeDate.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DpTapeDate.Location = New System.Drawing.Point(259, 69)
        Me.DpTapeDate.Margin = New System.Windows.Forms.Padding(0)
        Me.DpTapeDate.Name = "DpTapeDate"
        Me.DpTapeDate.Size = New System.Drawing.Size(177, 20)
        Me.DpTapeDate.TabIndex = 67
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(92, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "General survey details"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(66, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Description of survey area"
        '
        'TableVessels
        '
        Me.TableVessels.ColumnCount = 9
        Me.TableVessels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableVessels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableVessels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableVessels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableVessels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableVessels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableVessels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableVessels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableVessels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableVessels.Controls.Add(Me.LstSrc, 3, 2)
        Me.TableVessels.Controls.Add(Me.LstStr, 6, 2)
        Me.TableVessels.Controls.Add(Me.BtVslDel, 2, 1)
        Me.TableVessels.Controls.Add(Me.BtVslRen, 1, 1)
        Me.TableVessels.Controls.Add(Me.BtSrcAdd, 3, 1)
        Me.TableVessels.Controls.Add(Me.BtSrcRen, 4, 1)
        Me.TableVessels.Controls.Add(Me.BtSrcDel, 5, 1)
        Me.TableVessels.Controls.Add(Me.BtStrAdd, 6, 1)
        Me.TableVessels.Controls.Add(Me.BtStrRen, 7, 1)
        Me.TableVessels.Controls.Add(Me.BtStrDel, 8, 1)
        Me.TableVessels.Controls.Add(Me.BtVslAdd, 0, 1)
        Me.TableVessels.Controls.Add(Me.LstVsl, 0, 2)
        Me.TableVessels.Controls.Add(Me.Label15, 0, 0)
        Me.TableVessels.Controls.Add(Me.Label16, 3, 0)
        Me.TableVessels.Controls.Add(Me.Label18, 6, 0)
        Me.TableVessels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableVessels.Location = New System.Drawing.Point(259, 258)
        Me.TableVessels.Margin = New System.Windows.Forms.Padding(0)
        Me.TableVessels.Name = "TableVessels"
        Me.TableVessels.RowCount = 3
        Me.TableVessels.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableVessels.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableVessels.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableVessels.Size = New System.Drawing.Size(530, 90)
        Me.TableVessels.TabIndex = 45
        '
        'LstSrc
        '
        Me.TableVessels.SetColumnSpan(Me.LstSrc, 3)
        Me.LstSrc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstSrc.FormattingEnabled = True
        Me.LstSrc.Location = New System.Drawing.Point(174, 40)
        Me.LstSrc.Margin = New System.Windows.Forms.Padding(0)
        Me.LstSrc.Name = "LstSrc"
        Me.LstSrc.Size = New System.Drawing.Size(174, 50)
        Me.LstSrc.TabIndex = 1
        '
        'LstStr
        '
        Me.TableVessels.SetColumnSpan(Me.LstStr, 3)
        Me.LstStr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstStr.FormattingEnabled = True
        Me.LstStr.Location = New System.Drawing.Point(348, 40)
        Me.LstStr.Margin = New System.Windows.Forms.Padding(0)
        Me.LstStr.Name = "LstStr"
        Me.LstStr.Size = New System.Drawing.Size(182, 50)
        Me.LstStr.TabIndex = 2
        '
        'BtVslDel
        '
        Me.BtVslDel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtVslDel.Location = New System.Drawing.Point(116, 18)
        Me.BtVslDel.Margin = New System.Windows.Forms.Padding(0)
        Me.BtVslDel.Name = "BtVslDel"
        Me.BtVslDel.Size = New System.Drawing.Size(58, 22)
        Me.BtVslDel.TabIndex = 3
        Me.BtVslDel.Text = "Delete"
        Me.BtVslDel.UseVisualStyleBackColor = True
        '
        'BtVslRen
        '
        Me.BtVslRen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtVslRen.Location = New System.Drawing.Point(58, 18)
        Me.BtVslRen.Margin = New System.Windows.Forms.Padding(0)
        Me.BtVslRen.Name = "BtVslRen"
        Me.BtVslRen.Size = New System.Drawing.Size(58, 22)
        Me.BtVslRen.TabIndex = 4
        Me.BtVslRen.Text = "Rename"
        Me.BtVslRen.UseVisualStyleBackColor = True
        '
        'BtSrcAdd
        '
        Me.BtSrcAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSrcAdd.Location = New System.Drawing.Point(174, 18)
        Me.BtSrcAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.BtSrcAdd.Name = "BtSrcAdd"
        Me.BtSrcAdd.Size = New System.Drawing.Size(58, 22)
        Me.BtSrcAdd.TabIndex = 5
        Me.BtSrcAdd.Text = "Add"
        Me.BtSrcAdd.UseVisualStyleBackColor = True
        '
        'BtSrcRen
        '
        Me.BtSrcRen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSrcRen.Location = New System.Drawing.Point(232, 18)
        Me.BtSrcRen.Margin = New System.Windows.Forms.Padding(0)
        Me.BtSrcRen.Name = "BtSrcRen"
        Me.BtSrcRen.Size = New System.Drawing.Size(58, 22)
        Me.BtSrcRen.TabIndex = 6
        Me.BtSrcRen.Text = "Rename"
        Me.BtSrcRen.UseVisualStyleBackColor = True
        '
        'BtSrcDel
        '
        Me.BtSrcDel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSrcDel.Location = New System.Drawing.Point(290, 18)
        Me.BtSrcDel.Margin = New System.Windows.Forms.Padding(0)
        Me.BtSrcDel.Name = "BtSrcDel"
        Me.BtSrcDel.Size = New System.Drawing.Size(58, 22)
        Me.BtSrcDel.TabIndex = 7
        Me.BtSrcDel.Text = "Delete"
        Me.BtSrcDel.UseVisualStyleBackColor = True
        '
        'BtStrAdd
        '
        Me.BtStrAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtStrAdd.Location = New System.Drawing.Point(348, 18)
        Me.BtStrAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.BtStrAdd.Name = "BtStrAdd"
        Me.BtStrAdd.Size = New System.Drawing.Size(58, 22)
        Me.BtStrAdd.TabIndex = 8
        Me.BtStrAdd.Text = "Add"
        Me.BtStrAdd.UseVisualStyleBackColor = True
        '
        'BtStrRen
        '
        Me.BtStrRen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtStrRen.Location = New System.Drawing.Point(406, 18)
        Me.BtStrRen.Margin = New System.Windows.Forms.Padding(0)
        Me.BtStrRen.Name = "BtStrRen"
        Me.BtStrRen.Size = New System.Drawing.Size(58, 22)
        Me.BtStrRen.TabIndex = 9
        Me.BtStrRen.Text = "Rename"
        Me.BtStrRen.UseVisualStyleBackColor = True
        '
        'BtStrDel
        '
        Me.BtStrDel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtStrDel.Location = New System.Drawing.Point(464, 18)
        Me.BtStrDel.Margin = New System.Windows.Forms.Padding(0)
        Me.BtStrDel.Name = "BtStrDel"
        Me.BtStrDel.Size = New System.Drawing.Size(66, 22)
        Me.BtStrDel.TabIndex = 10
        Me.BtStrDel.Text = "Delete"
        Me.BtStrDel.UseVisualStyleBackColor = True
        '
        'BtVslAdd
        '
        Me.BtVslAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtVslAdd.Location = New System.Drawing.Point(0, 18)
        Me.BtVslAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.BtVslAdd.Name = "BtVslAdd"
        Me.BtVslAdd.Size = New System.Drawing.Size(58, 22)
        Me.BtVslAdd.TabIndex = 11
        Me.BtVslAdd.Text = "Add"
        Me.BtVslAdd.UseVisualStyleBackColor = True
        '
        'LstVsl
        '
        Me.TableVessels.SetColumnSpan(Me.LstVsl, 3)
        Me.LstVsl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstVsl.FormattingEnabled = True
        Me.LstVsl.Location = New System.Drawing.Point(0, 40)
        Me.LstVsl.Margin = New System.Windows.Forms.Padding(0)
        Me.LstVsl.Name = "LstVsl"
        Me.LstVsl.Size = New System.Drawing.Size(174, 50)
        Me.LstVsl.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label15.AutoSize = True
        Me.TableVessels.SetColumnSpan(Me.Label15, 3)
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(62, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Vessels"
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label16.AutoSize = True
        Me.TableVessels.SetColumnSpan(Me.Label16, 3)
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(234, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Sources"
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label18.AutoSize = True
        Me.TableVessels.SetColumnSpan(Me.Label18, 3)
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(407, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(63, 13)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Streamers"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(149, 295)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(107, 16)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "Vessel details"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(146, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 16)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Date of Survey"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(105, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(151, 16)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "Date of issue of tape"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(156, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Tape version"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(177, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 16)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Line prefix"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(209, 134)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 16)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Client"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(90, 155)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(166, 16)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "Geophisical Contractor"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(96, 176)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 16)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "Positioning Contractor"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(14, 197)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(242, 16)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "Positioning Processing Contractor"
        '
        'Label99
        '
        Me.Label99.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(16, 218)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(240, 16)
        Me.Label99.TabIndex = 57
        Me.Label99.Text = "Description of Positioning System"
        '
        'TbTapeVrs
        '
        Me.TbTapeVrs.Location = New System.Drawing.Point(260, 91)
        Me.TbTapeVrs.Margin = New System.Windows.Forms.Padding(1)
        Me.TbTapeVrs.MaxLength = 48
        Me.TbTapeVrs.Name = "TbTapeVrs"
        Me.TbTapeVrs.Size = New System.Drawing.Size(528, 20)
        Me.TbTapeVrs.TabIndex = 58
        '
        'TbLinePrx
        '
        Me.TbLinePrx.Location = New System.Drawing.Point(260, 112)
        Me.TbLinePrx.Margin = New System.Windows.Forms.Padding(1)
        Me.TbLinePrx.MaxLength = 48
        Me.TbLinePrx.Name = "TbLinePrx"
        Me.TbLinePrx.Size = New System.Drawing.Size(528, 20)
        Me.TbLinePrx.TabIndex = 59
        '
        'TbDetClt
        '
        Me.TbDetClt.Location = New System.Drawing.Point(260, 133)
        Me.TbDetClt.Margin = New System.Windows.Forms.Padding(1)
        Me.TbDetClt.MaxLength = 48
        Me.TbDetClt.Name = "TbDetClt"
        Me.TbDetClt.Size = New System.Drawing.Size(528, 20)
        Me.TbDetClt.TabIndex = 60
        '
        'TbDetGeo
        '
        Me.TbDetGeo.Location = New System.Drawing.Point(260, 154)
        Me.TbDetGeo.Margin = New System.Windows.Forms.Padding(1)
        Me.TbDetGeo.MaxLength = 48
        Me.TbDetGeo.Name = "TbDetGeo"
        Me.TbDetGeo.Size = New System.Drawing.Size(528, 20)
        Me.TbDetGeo.TabIndex = 61
        '
        'TbPos
        '
        Me.TbPos.Location = New System.Drawing.Point(260, 175)
        Me.TbPos.Margin = New System.Windows.Forms.Padding(1)
        Me.TbPos.MaxLength = 48
        Me.TbPos.Name = "TbPos"
        Me.TbPos.Size = New System.Drawing.Size(528, 20)
        Me.TbPos.TabIndex = 62
        '
        'TbDetPrc
        '
        Me.TbDetPrc.Location = New System.Drawing.Point(260, 196)
        Me.TbDetPrc.Margin = New System.Windows.Forms.Padding(1)
        Me.TbDetPrc.MaxLength = 48
        Me.TbDetPrc.Name = "TbDetPrc"
        Me.TbDetPrc.Size = New System.Drawing.Size(528, 20)
        Me.TbDetPrc.TabIndex = 63
        '
        'TbDetPosSys
        '
        Me.TbDetPosSys.Location = New System.Drawing.Point(260, 217)
        Me.TbDetPosSys.Margin = New System.Windows.Forms.Padding(1)
        Me.TbDetPosSys.MaxLength = 48
        Me.TbDetPosSys.Name = "TbDetPosSys"
        Me.TbDetPosSys.Size = New System.Drawing.Size(528, 20)
        Me.TbDetPosSys.TabIndex = 64
        '
        'DpSrvDate
        '
        Me.DpSrvDate.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DpSrvDate.Location = New System.Drawing.Point(259, 48)
        Me.DpSrvDate.Margin = New System.Windows.Forms.Padding(0)
        Me.DpSrvDate.Name = "DpSrvDate"
        Me.DpSrvDate.Size = New System.Drawing.Size(177, 20)
        Me.DpSrvDate.TabIndex = 66
        '
        'TableSurveyDatumInfo
        '
        Me.TableSurveyDatumInfo.ColumnCount = 2
        Me.TableSurveyDatumInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableSurveyDatumInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableSurveyDatumInfo.Controls.Add(Me.LbSrvShift, 1, 2)
        Me.TableSurveyDatumInfo.Controls.Add(Me.LbSrvPrj, 1, 1)
        Me.TableSurveyDatumInfo.Controls.Add(Me.BtSrvEllEdit, 0, 0)
        Me.TableSurveyDatumInfo.Controls.Add(Me.BtSrvPrjEdit, 0, 1)
        Me.TableSurveyDatumInfo.Controls.Add(Me.BtSrvShiftEdit, 0, 2)
        Me.TableSurveyDatumInfo.Controls.Add(Me.LbSrvEll, 1, 0)
        Me.TableSurveyDatumInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableSurveyDatumInfo.Location = New System.Drawing.Point(259, 419)
        Me.TableSurveyDatumInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.TableSurveyDatumInfo.Name = "TableSurveyDatumInfo"
        Me.TableSurveyDatumInfo.RowCount = 3
        Me.TableSurveyDatumInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableSurveyDatumInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableSurveyDatumInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableSurveyDatumInfo.Size = New System.Drawing.Size(530, 63)
        Me.TableSurveyDatumInfo.TabIndex = 68
        '
        'LbSrvShift
        '
        Me.LbSrvShift.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbSrvShift.Location = New System.Drawing.Point(54, 43)
        Me.LbSrvShift.Margin = New System.Windows.Forms.Padding(1)
        Me.LbSrvShift.Name = "LbSrvShift"
        Me.LbSrvShift.Size = New System.Drawing.Size(475, 19)
        Me.LbSrvShift.TabIndex = 5
        Me.LbSrvShift.Text = "Label15"
        Me.LbSrvShift.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbSrvPrj
        '
        Me.LbSrvPrj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbSrvPrj.Location = New System.Drawing.Point(54, 22)
        Me.LbSrvPrj.Margin = New System.Windows.Forms.Padding(1)
        Me.LbSrvPrj.Name = "LbSrvPrj"
        Me.LbSrvPrj.Size = New System.Drawing.Size(475, 19)
        Me.LbSrvPrj.TabIndex = 4
        Me.LbSrvPrj.Text = "Label14"
        Me.LbSrvPrj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtSrvEllEdit
        '
        Me.BtSrvEllEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSrvEllEdit.Location = New System.Drawing.Point(0, 0)
        Me.BtSrvEllEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.BtSrvEllEdit.Name = "BtSrvEllEdit"
        Me.BtSrvEllEdit.Size = New System.Drawing.Size(53, 21)
        Me.BtSrvEllEdit.TabIndex = 0
        Me.BtSrvEllEdit.Text = "Edit"
        Me.BtSrvEllEdit.UseVisualStyleBackColor = True
        '
        'BtSrvPrjEdit
        '
        Me.BtSrvPrjEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSrvPrjEdit.Location = New System.Drawing.Point(0, 21)
        Me.BtSrvPrjEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.BtSrvPrjEdit.Name = "BtSrvPrjEdit"
        Me.BtSrvPrjEdit.Size = New System.Drawing.Size(53, 21)
        Me.BtSrvPrjEdit.TabIndex = 1
        Me.BtSrvPrjEdit.Text = "Edit"
        Me.BtSrvPrjEdit.UseVisualStyleBackColor = True
        '
        'BtSrvShiftEdit
        '
        Me.BtSrvShiftEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSrvShiftEdit.Location = New System.Drawing.Point(0, 42)
        Me.BtSrvShiftEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.BtSrvShiftEdit.Name = "BtSrvShiftEdit"
        Me.BtSrvShiftEdit.Size = New System.Drawing.Size(53, 21)
        Me.BtSrvShiftEdit.TabIndex = 2
        Me.BtSrvShiftEdit.Text = "Edit"
        Me.BtSrvShiftEdit.UseVisualStyleBackColor = True
        '
        'LbSrvEll
        '
        Me.LbSrvEll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbSrvEll.Location = New System.Drawing.Point(54, 1)
        Me.LbSrvEll.Margin = New System.Windows.Forms.Padding(1)
        Me.LbSrvEll.Name = "LbSrvEll"
        Me.LbSrvEll.Size = New System.Drawing.Size(475, 19)
        Me.LbSrvEll.TabIndex = 3
        Me.LbSrvEll.Text = "Label12"
        Me.LbSrvEll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableSurveyDatumHeader
        '
        Me.TableSurveyDatumHeader.ColumnCount = 2
        Me.TableSurveyDatumHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 83.0!))
        Me.TableSurveyDatumHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.TableSurveyDatumHeader.Controls.Add(Me.Label13, 0, 0)
        Me.TableSurveyDatumHeader.Controls.Add(Me.BtSrvDatumLoad, 1, 0)
        Me.TableSurveyDatumHeader.Controls.Add(Me.BtSrvDatumSave, 1, 1)
        Me.TableSurveyDatumHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableSurveyDatumHeader.Location = New System.Drawing.Point(6, 419)
        Me.TableSurveyDatumHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.TableSurveyDatumHeader.Name = "TableSurveyDatumHeader"
        Me.TableSurveyDatumHeader.RowCount = 2
        Me.TableSurveyDatumHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableSurveyDatumHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableSurveyDatumHeader.Size = New System.Drawing.Size(253, 63)
        Me.TableSurveyDatumHeader.TabIndex = 69
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(35, 23)
        Me.Label13.Name = "Label13"
        Me.TableSurveyDatumHeader.SetRowSpan(Me.Label13, 2)
        Me.Label13.Size = New System.Drawing.Size(171, 16)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = "Survey Geodetic Datum"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtSrvDatumLoad
        '
        Me.BtSrvDatumLoad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSrvDatumLoad.Location = New System.Drawing.Point(209, 0)
        Me.BtSrvDatumLoad.Margin = New System.Windows.Forms.Padding(0)
        Me.BtSrvDatumLoad.Name = "BtSrvDatumLoad"
        Me.BtSrvDatumLoad.Size = New System.Drawing.Size(44, 31)
        Me.BtSrvDatumLoad.TabIndex = 3
        Me.BtSrvDatumLoad.Text = "Load"
        Me.BtSrvDatumLoad.UseVisualStyleBackColor = True
        '
        'BtSrvDatumSave
        '
        Me.BtSrvDatumSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSrvDatumSave.Enabled = False
        Me.BtSrvDatumSave.Location = New System.Drawing.Point(209, 31)
        Me.BtSrvDatumSave.Margin = New System.Windows.Forms.Padding(0)
        Me.BtSrvDatumSave.Name = "BtSrvDatumSave"
        Me.BtSrvDatumSave.Size = New System.Drawing.Size(44, 32)
        Me.BtSrvDatumSave.TabIndex = 39
        Me.BtSrvDatumSave.Text = "Save"
        Me.BtSrvDatumSave.UseVisualStyleBackColor = True
        '
        'ChkSecDatum
        '
        Me.ChkSecDatum.AutoSize = True
        Me.TableBase.SetColumnSpan(Me.ChkSecDatum, 2)
        Me.ChkSecDatum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSecDatum.Location = New System.Drawing.Point(9, 482)
        Me.ChkSecDatum.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ChkSecDatum.Name = "ChkSecDatum"
        Me.ChkSecDatum.Size = New System.Drawing.Size(249, 20)
        Me.ChkSecDatum.TabIndex = 72
        Me.ChkSecDatum.Text = "Use Processed Geodetic Datum"
        Me.ChkSecDatum.UseVisualStyleBackColor = True
        '
        'TableSurveyProcessed
        '
        Me.TableSurveyProcessed.ColumnCount = 2
        Me.TableSurveyProcessed.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.906542!))
        Me.TableSurveyProcessed.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.09346!))
        Me.TableSurveyProcessed.Controls.Add(Me.LbSrvPrcShift, 0, 0)
        Me.TableSurveyProcessed.Controls.Add(Me.BtSrvPrcShiftEdit, 0, 0)
        Me.TableSurveyProcessed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableSurveyProcessed.Location = New System.Drawing.Point(259, 567)
        Me.TableSurveyProcessed.Margin = New System.Windows.Forms.Padding(0)
        Me.TableSurveyProcessed.Name = "TableSurveyProcessed"
        Me.TableSurveyProcessed.RowCount = 1
        Me.TableSurveyProcessed.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableSurveyProcessed.Size = New System.Drawing.Size(530, 38)
        Me.TableSurveyProcessed.TabIndex = 73
        '
        'LbSrvPrcShift
        '
        Me.LbSrvPrcShift.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbSrvPrcShift.Location = New System.Drawing.Point(53, 1)
        Me.LbSrvPrcShift.Margin = New System.Windows.Forms.Padding(1)
        Me.LbSrvPrcShift.Name = "LbSrvPrcShift"
        Me.LbSrvPrcShift.Size = New System.Drawing.Size(476, 36)
        Me.LbSrvPrcShift.TabIndex = 6
        Me.LbSrvPrcShift.Text = "Label15"
        Me.LbSrvPrcShift.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtSrvPrcShiftEdit
        '
        Me.BtSrvPrcShiftEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSrvPrcShiftEdit.Location = New System.Drawing.Point(0, 0)
        Me.BtSrvPrcShiftEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.BtSrvPrcShiftEdit.Name = "BtSrvPrcShiftEdit"
        Me.BtSrvPrcShiftEdit.Size = New System.Drawing.Size(52, 38)
        Me.BtSrvPrcShiftEdit.TabIndex = 3
        Me.BtSrvPrcShiftEdit.Text = "Edit"
        Me.BtSrvPrcShiftEdit.UseVisualStyleBackColor = True
        '
        'TableOkCancel
        '
        Me.TableOkCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableOkCancel.ColumnCount = 2
        Me.TableOkCancel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableOkCancel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableOkCancel.Controls.Add(Me.BtOK, 0, 0)
        Me.TableOkCancel.Controls.Add(Me.BtCancel, 1, 0)
        Me.TableOkCancel.Location = New System.Drawing.Point(589, 605)
        Me.TableOkCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.TableOkCancel.Name = "TableOkCancel"
        Me.TableOkCancel.RowCount = 1
        Me.TableOkCancel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableOkCancel.Size = New System.Drawing.Size(200, 30)
        Me.TableOkCancel.TabIndex = 75
        '
        'BtOK
        '
        Me.BtOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtOK.Location = New System.Drawing.Point(1, 1)
        Me.BtOK.Margin = New System.Windows.Forms.Padding(1)
        Me.BtOK.Name = "BtOK"
        Me.BtOK.Size = New System.Drawing.Size(98, 28)
        Me.BtOK.TabIndex = 0
        Me.BtOK.Text = "OK"
        Me.BtOK.UseVisualStyleBackColor = True
        '
        'BtCancel
        '
        Me.BtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtCancel.Location = New System.Drawing.Point(101, 1)
        Me.BtCancel.Margin = New System.Windows.Forms.Padding(1)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(98, 28)
        Me.BtCancel.TabIndex = 1
        Me.BtCancel.Text = "Cancel"
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'TableOffsetDescr
        '
        Me.TableOffsetDescr.ColumnCount = 5
        Me.TableOffsetDescr.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableOffsetDescr.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableOffsetDescr.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableOffsetDescr.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableOffsetDescr.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableOffsetDescr.Controls.Add(Me.LstOffset, 0, 0)
        Me.TableOffsetDescr.Controls.Add(Me.Label19, 1, 0)
        Me.TableOffsetDescr.Controls.Add(Me.Label20, 1, 1)
        Me.TableOffsetDescr.Controls.Add(Me.LbOftVid, 2, 0)
        Me.TableOffsetDescr.Controls.Add(Me.LbOftType, 2, 1)
        Me.TableOffsetDescr.Controls.Add(Me.Label23, 3, 0)
        Me.TableOffsetDescr.Controls.Add(Me.Label24, 3, 1)
        Me.TableOffsetDescr.Controls.Add(Me.LbOftX, 4, 0)
        Me.TableOffsetDescr.Controls.Add(Me.LbOftY, 4, 1)
        Me.TableOffsetDescr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableOffsetDescr.Location = New System.Drawing.Point(260, 349)
        Me.TableOffsetDescr.Margin = New System.Windows.Forms.Padding(1)
        Me.TableOffsetDescr.Name = "TableOffsetDescr"
        Me.TableOffsetDescr.RowCount = 2
        Me.TableOffsetDescr.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableOffsetDescr.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableOffsetDescr.Size = New System.Drawing.Size(528, 69)
        Me.TableOffsetDescr.TabIndex = 77
        '
        'LstOffset
        '
        Me.LstOffset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstOffset.FormattingEnabled = True
        Me.LstOffset.Location = New System.Drawing.Point(1, 1)
        Me.LstOffset.Margin = New System.Windows.Forms.Padding(1)
        Me.LstOffset.Name = "LstOffset"
        Me.TableOffsetDescr.SetRowSpan(Me.LstOffset, 2)
        Me.LstOffset.Size = New System.Drawing.Size(173, 67)
        Me.LstOffset.TabIndex = 76
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(205, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 13)
        Me.Label19.TabIndex = 77
        Me.Label19.Text = "Vessel ID:"
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(229, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 13)
        Me.Label20.TabIndex = 78
        Me.Label20.Text = "Type"
        '
        'LbOftVid
        '
        Me.LbOftVid.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbOftVid.AutoSize = True
        Me.LbOftVid.Location = New System.Drawing.Point(266, 10)
        Me.LbOftVid.Name = "LbOftVid"
        Me.LbOftVid.Size = New System.Drawing.Size(45, 13)
        Me.LbOftVid.TabIndex = 79
        Me.LbOftVid.Text = "Label21"
        '
        'LbOftType
        '
        Me.LbOftType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbOftType.AutoSize = True
        Me.LbOftType.Location = New System.Drawing.Point(266, 45)
        Me.LbOftType.Name = "LbOftType"
        Me.LbOftType.Size = New System.Drawing.Size(45, 13)
        Me.LbOftType.TabIndex = 80
        Me.LbOftType.Text = "Label22"
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(375, 10)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 13)
        Me.Label23.TabIndex = 81
        Me.Label23.Text = "X or Range"
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(380, 45)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(56, 13)
        Me.Label24.TabIndex = 82
        Me.Label24.Text = "Y or Angle"
        '
        'LbOftX
        '
        Me.LbOftX.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbOftX.AutoSize = True
        Me.LbOftX.Location = New System.Drawing.Point(442, 10)
        Me.LbOftX.Name = "LbOftX"
        Me.LbOftX.Size = New System.Drawing.Size(45, 13)
        Me.LbOftX.TabIndex = 83
        Me.LbOftX.Text = "Label25"
        '
        'LbOftY
        '
        Me.LbOftY.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LbOftY.AutoSize = True
        Me.LbOftY.Location = New System.Drawing.Point(442, 45)
        Me.LbOftY.Name = "LbOftY"
        Me.LbOftY.Size = New System.Drawing.Size(45, 13)
        Me.LbOftY.TabIndex = 84
        Me.LbOftY.Text = "Label26"
        '
        'TableOffsetButtons
        '
        Me.TableOffsetButtons.ColumnCount = 2
        Me.TableOffsetButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableOffsetButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableOffsetButtons.Controls.Add(Me.BtOftAdd, 1, 0)
        Me.TableOffsetButtons.Controls.Add(Me.BtOftEdit, 1, 1)
        Me.TableOffsetButtons.Controls.Add(Me.BtOftDel, 1, 2)
        Me.TableOffsetButtons.Controls.Add(Me.Label4, 0, 1)
        Me.TableOffsetButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableOffsetButtons.Location = New System.Drawing.Point(6, 348)
        Me.TableOffsetButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.TableOffsetButtons.Name = "TableOffsetButtons"
        Me.TableOffsetButtons.RowCount = 3
        Me.TableOffsetButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableOffsetButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableOffsetButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableOffsetButtons.Size = New System.Drawing.Size(253, 71)
        Me.TableOffsetButtons.TabIndex = 48
        '
        'BtOftAdd
        '
        Me.BtOftAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtOftAdd.Location = New System.Drawing.Point(202, 0)
        Me.BtOftAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.BtOftAdd.Name = "BtOftAdd"
        Me.BtOftAdd.Size = New System.Drawing.Size(51, 23)
        Me.BtOftAdd.TabIndex = 25
        Me.BtOftAdd.Text = "Add"
        Me.BtOftAdd.UseVisualStyleBackColor = True
        '
        'BtOftEdit
        '
        Me.BtOftEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtOftEdit.Location = New System.Drawing.Point(202, 23)
        Me.BtOftEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.BtOftEdit.Name = "BtOftEdit"
        Me.BtOftEdit.Size = New System.Drawing.Size(51, 23)
        Me.BtOftEdit.TabIndex = 26
        Me.BtOftEdit.Text = "Edit"
        Me.BtOftEdit.UseVisualStyleBackColor = True
        '
        'BtOftDel
        '
        Me.BtOftDel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtOftDel.Location = New System.Drawing.Point(202, 46)
        Me.BtOftDel.Margin = New System.Windows.Forms.Padding(0)
        Me.BtOftDel.Name = "BtOftDel"
        Me.BtOftDel.Size = New System.Drawing.Size(51, 25)
        Me.BtOftDel.TabIndex = 27
        Me.BtOftDel.Text = "Delete"
        Me.BtOftDel.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(76, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Offset definitions"
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(123, 239)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(133, 16)
        Me.Label21.TabIndex = 78
        Me.Label21.Text = "Clock shift to GMT"
        '
        'NumGmtShift
        '
        Me.NumGmtShift.DecimalPlaces = 1
        Me.NumGmtShift.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumGmtShift.Location = New System.Drawing.Point(260, 238)
        Me.NumGmtShift.Margin = New System.Windows.Forms.Padding(1)
        Me.NumGmtShift.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumGmtShift.Minimum = New Decimal(New Integer() {12, 0, 0, -2147483648})
        Me.NumGmtShift.Name = "NumGmtShift"
        Me.NumGmtShift.Size = New System.Drawing.Size(176, 20)
        Me.NumGmtShift.TabIndex = 79
        Me.NumGmtShift.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MenuStripMain
        '
        Me.MenuStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmFile})
        Me.MenuStripMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripMain.Name = "MenuStripMain"
        Me.MenuStripMain.Size = New System.Drawing.Size(795, 24)
        Me.MenuStripMain.TabIndex = 1
        Me.MenuStripMain.Text = "Main Menu"
        '
        'TsmFile
        '
        Me.TsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmNewHeader, Me.TsmOpenHeader, Me.TsmSaveHeader, Me.TsmSaveAsHeader})
        Me.TsmFile.Name = "TsmFile"
        Me.TsmFile.Size = New System.Drawing.Size(37, 20)
        Me.TsmFile.Text = "File"
        '
        'TsmNewHeader
        '
        Me.TsmNewHeader.Image = My.Resources.Resources.new_16px
        Me.TsmNewHeader.Name = "TsmNewHeader"
        Me.TsmNewHeader.Size = New System.Drawing.Size(126, 22)
        Me.TsmNewHeader.Text = "New ..."
        '
        'TsmOpenHeader
        '
        Me.TsmOpenHeader.Image = My.Resources.Resources.apri
        Me.TsmOpenHeader.Name = "TsmOpenHeader"
        Me.TsmOpenHeader.Size = New System.Drawing.Size(126, 22)
        Me.TsmOpenHeader.Text = "Open ..."
        '
        'TsmSaveHeader
        '
        Me.TsmSaveHeader.Image = My.Resources.Resources.Save_16px
        Me.TsmSaveHeader.Name = "TsmSaveHeader"
        Me.TsmSaveHeader.Size = New System.Drawing.Size(126, 22)
        Me.TsmSaveHeader.Text = "Save"
        '
        'TsmSaveAsHeader
        '
        Me.TsmSaveAsHeader.Image = My.Resources.Resources.Save_16px
        Me.TsmSaveAsHeader.Name = "TsmSaveAsHeader"
        Me.TsmSaveAsHeader.Size = New System.Drawing.Size(126, 22)
        Me.TsmSaveAsHeader.Text = "Save As ..."
        '
        'frmDefineP190Header
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(795, 667)
        Me.Controls.Add(Me.TableBase)
        Me.Controls.Add(Me.MenuStripMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStripMain
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDefineP190Header"
        Me.ShowInTaskbar = False
        Me.Text = "Define P1/90 Header"
        Me.TableBase.ResumeLayout(False)
        Me.TableBase.PerformLayout()
        Me.TableProcessedDatumInfo.ResumeLayout(False)
        Me.TableProcessedDatumHeader.ResumeLayout(False)
        Me.TableProcessedDatumHeader.PerformLayout()
        Me.TableVessels.ResumeLayout(False)
        Me.TableVessels.PerformLayout()
        Me.TableSurveyDatumInfo.ResumeLayout(False)
        Me.TableSurveyDatumHeader.ResumeLayout(False)
        Me.TableSurveyDatumHeader.PerformLayout()
        Me.TableSurveyProcessed.ResumeLayout(False)
        Me.TableOkCancel.ResumeLayout(False)
        Me.TableOffsetDescr.ResumeLayout(False)
        Me.TableOffsetDescr.PerformLayout()
        Me.TableOffsetButtons.ResumeLayout(False)
        Me.TableOffsetButtons.PerformLayout()
        CType(Me.NumGmtShift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStripMain.ResumeLayout(False)
        Me.MenuStripMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TbH0100 As System.Windows.Forms.TextBox
    Friend WithEvents TbH0101 As System.Windows.Forms.TextBox
    Friend WithEvents TableBase As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableVessels As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtOftAdd As System.Windows.Forms.Button
    Friend WithEvents BtOftEdit As System.Windows.Forms.Button
    Friend WithEvents BtOftDel As System.Windows.Forms.Button
    Friend WithEvents LstSrc As System.Windows.Forms.ListBox
    Friend WithEvents LstStr As System.Windows.Forms.ListBox
    Friend WithEvents BtVslDel As System.Windows.Forms.Button
    Friend WithEvents BtVslRen As System.Windows.Forms.Button
    Friend WithEvents BtSrcAdd As System.Windows.Forms.Button
    Friend WithEvents BtSrcRen As System.Windows.Forms.Button
    Friend WithEvents BtSrcDel As System.Windows.Forms.Button
    Friend WithEvents BtStrAdd As System.Windows.Forms.Button
    Friend WithEvents BtStrRen As System.Windows.Forms.Button
    Friend WithEvents BtStrDel As System.Windows.Forms.Button
    Friend WithEvents BtVslAdd As System.Windows.Forms.Button
    Friend WithEvents LstVsl As System.Windows.Forms.ListBox
    Friend WithEvents TableOffsetButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents TbTapeVrs As System.Windows.Forms.TextBox
    Friend WithEvents TbLinePrx As System.Windows.Forms.TextBox
    Friend WithEvents TbDetClt As System.Windows.Forms.TextBox
    Friend WithEvents TbDetGeo As System.Windows.Forms.TextBox
    Friend WithEvents TbPos As System.Windows.Forms.TextBox
    Friend WithEvents TbDetPrc As System.Windows.Forms.TextBox
    Friend WithEvents TbDetPosSys As System.Windows.Forms.TextBox
    Friend WithEvents DpTapeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpSrvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents TableSurveyDatumInfo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtSrvEllEdit As System.Windows.Forms.Button
    Friend WithEvents BtSrvPrjEdit As System.Windows.Forms.Button
    Friend WithEvents BtSrvShiftEdit As System.Windows.Forms.Button
    Friend WithEvents TableSurveyDatumHeader As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BtSrvDatumLoad As System.Windows.Forms.Button
    Friend WithEvents BtSrvDatumSave As System.Windows.Forms.Button
    Friend WithEvents LbSrvShift As System.Windows.Forms.Label
    Friend WithEvents LbSrvPrj As System.Windows.Forms.Label
    Friend WithEvents LbSrvEll As System.Windows.Forms.Label
    Friend WithEvents TableProcessedDatumInfo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LbPrcShift As System.Windows.Forms.Label
    Friend WithEvents LbPrcPrj As System.Windows.Forms.Label
    Friend WithEvents BtPrcEllEdit As System.Windows.Forms.Button
    Friend WithEvents BtPrcPrjEdit As System.Windows.Forms.Button
    Friend WithEvents BtPrcShiftEdit As System.Windows.Forms.Button
    Friend WithEvents LbPrcEll As System.Windows.Forms.Label
    Friend WithEvents TableProcessedDatumHeader As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BtPrcDatumLoad As System.Windows.Forms.Button
    Friend WithEvents BtPrcDatumSave As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ChkSecDatum As System.Windows.Forms.CheckBox
    Friend WithEvents TableSurveyProcessed As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LbSrvPrcShift As System.Windows.Forms.Label
    Friend WithEvents BtSrvPrcShiftEdit As System.Windows.Forms.Button
    Friend WithEvents TableOkCancel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtOK As System.Windows.Forms.Button
    Friend WithEvents BtCancel As System.Windows.Forms.Button
    Friend WithEvents MenuStripMain As System.Windows.Forms.MenuStrip
    Friend WithEvents TsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmNewHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmOpenHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmSaveHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmSaveAsHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LstOffset As System.Windows.Forms.ListBox
    Friend WithEvents TableOffsetDescr As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LbOftVid As System.Windows.Forms.Label
    Friend WithEvents LbOftType As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LbOftX As System.Windows.Forms.Label
    Friend WithEvents LbOftY As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents NumGmtShift As System.Windows.Forms.NumericUpDown
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TBin = New System.Windows.Forms.TextBox()
        Me.BTin = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.BTPlotPref = New System.Windows.Forms.Button()
        Me.BTview = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lpoints = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BTparse = New System.Windows.Forms.Button()
        Me.BgwDavEvent = New System.ComponentModel.BackgroundWorker()
        Me.PB1 = New System.Windows.Forms.PictureBox()
        Me.PB2 = New System.Windows.Forms.PictureBox()
        Me.Ltrack = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BGW2 = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CBFext = New System.Windows.Forms.ComboBox()
        Me.Lfiles = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RB1 = New System.Windows.Forms.RadioButton()
        Me.RB2 = New System.Windows.Forms.RadioButton()
        Me.FBD1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BTreset = New System.Windows.Forms.Button()
        Me.PB4 = New System.Windows.Forms.PictureBox()
        Me.BTsmooth = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtExportKml = New System.Windows.Forms.Button()
        Me.BtExpDGN = New System.Windows.Forms.Button()
        Me.BgwUkooa = New System.ComponentModel.BackgroundWorker()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PB4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBin
        '
        Me.TBin.BackColor = System.Drawing.SystemColors.Window
        Me.TBin.Location = New System.Drawing.Point(10, 47)
        Me.TBin.Name = "TBin"
        Me.TBin.ReadOnly = True
        Me.TBin.Size = New System.Drawing.Size(550, 20)
        Me.TBin.TabIndex = 1
        '
        'BTin
        '
        Me.BTin.Location = New System.Drawing.Point(560, 44)
        Me.BTin.Name = "BTin"
        Me.BTin.Size = New System.Drawing.Size(25, 25)
        Me.BTin.TabIndex = 2
        Me.BTin.Text = "..."
        Me.BTin.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "*.csv"
        Me.OpenFileDialog1.Filter = resources.GetString("OpenFileDialog1.Filter")
        Me.OpenFileDialog1.Title = "Select Navigation File"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "*.dgn"
        Me.SaveFileDialog1.Filter = "MicroStation Design files (*.dgn)|*.dgn|All files|*.*"
        Me.SaveFileDialog1.OverwritePrompt = False
        Me.SaveFileDialog1.Title = "Save as..."
        '
        'BTPlotPref
        '
        Me.BTPlotPref.Location = New System.Drawing.Point(10, 20)
        Me.BTPlotPref.Name = "BTPlotPref"
        Me.BTPlotPref.Size = New System.Drawing.Size(250, 25)
        Me.BTPlotPref.TabIndex = 12
        Me.BTPlotPref.Text = "Plotting Preferences"
        Me.BTPlotPref.UseVisualStyleBackColor = True
        '
        'BTview
        '
        Me.BTview.Location = New System.Drawing.Point(335, 35)
        Me.BTview.Name = "BTview"
        Me.BTview.Size = New System.Drawing.Size(250, 25)
        Me.BTview.TabIndex = 17
        Me.BTview.Text = "Preview results"
        Me.BTview.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Number of lines:"
        '
        'Lpoints
        '
        Me.Lpoints.AutoSize = True
        Me.Lpoints.Location = New System.Drawing.Point(105, 100)
        Me.Lpoints.Name = "Lpoints"
        Me.Lpoints.Size = New System.Drawing.Size(16, 13)
        Me.Lpoints.TabIndex = 4
        Me.Lpoints.Text = "---"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Number of points:"
        '
        'BTparse
        '
        Me.BTparse.Enabled = False
        Me.BTparse.Location = New System.Drawing.Point(305, 85)
        Me.BTparse.Name = "BTparse"
        Me.BTparse.Size = New System.Drawing.Size(250, 25)
        Me.BTparse.TabIndex = 19
        Me.BTparse.Text = "Parse input file"
        Me.BTparse.UseVisualStyleBackColor = True
        '
        'BgwDavEvent
        '
        Me.BgwDavEvent.WorkerReportsProgress = True
        '
        'PB1
        '
        Me.PB1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PB1.InitialImage = My.Resources.Resources.statusfalse
        Me.PB1.Location = New System.Drawing.Point(560, 85)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(25, 25)
        Me.PB1.TabIndex = 21
        Me.PB1.TabStop = False
        '
        'PB2
        '
        Me.PB2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PB2.InitialImage = My.Resources.Resources.statusfalse
        Me.PB2.Location = New System.Drawing.Point(265, 20)
        Me.PB2.Name = "PB2"
        Me.PB2.Size = New System.Drawing.Size(25, 25)
        Me.PB2.TabIndex = 22
        Me.PB2.TabStop = False
        '
        'Ltrack
        '
        Me.Ltrack.AutoSize = True
        Me.Ltrack.Location = New System.Drawing.Point(105, 85)
        Me.Ltrack.Name = "Ltrack"
        Me.Ltrack.Size = New System.Drawing.Size(16, 13)
        Me.Ltrack.TabIndex = 24
        Me.Ltrack.Text = "---"
        '
        'Timer1
        '
        '
        'BGW2
        '
        Me.BGW2.WorkerReportsProgress = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.CBFext)
        Me.GroupBox1.Controls.Add(Me.Lfiles)
        Me.GroupBox1.Controls.Add(Me.TBin)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.BTin)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Ltrack)
        Me.GroupBox1.Controls.Add(Me.RB1)
        Me.GroupBox1.Controls.Add(Me.RB2)
        Me.GroupBox1.Controls.Add(Me.BTparse)
        Me.GroupBox1.Controls.Add(Me.PB1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Lpoints)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(595, 120)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Source Selection"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(418, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Select file extension:"
        '
        'CBFext
        '
        Me.CBFext.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBFext.Enabled = False
        Me.CBFext.FormattingEnabled = True
        Me.CBFext.Items.AddRange(New Object() {"*.csv", "*.txt", "*.log", "*.cnv", "*.*190", "*.mdb"})
        Me.CBFext.Location = New System.Drawing.Point(525, 15)
        Me.CBFext.Name = "CBFext"
        Me.CBFext.Size = New System.Drawing.Size(60, 21)
        Me.CBFext.TabIndex = 3
        '
        'Lfiles
        '
        Me.Lfiles.AutoSize = True
        Me.Lfiles.Location = New System.Drawing.Point(105, 70)
        Me.Lfiles.Name = "Lfiles"
        Me.Lfiles.Size = New System.Drawing.Size(16, 13)
        Me.Lfiles.TabIndex = 30
        Me.Lfiles.Text = "---"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Number of files:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Method:"
        '
        'RB1
        '
        Me.RB1.AutoSize = True
        Me.RB1.Checked = True
        Me.RB1.Location = New System.Drawing.Point(65, 20)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(73, 17)
        Me.RB1.TabIndex = 3
        Me.RB1.TabStop = True
        Me.RB1.Text = "Single File"
        Me.RB1.UseVisualStyleBackColor = True
        '
        'RB2
        '
        Me.RB2.AutoSize = True
        Me.RB2.Location = New System.Drawing.Point(155, 20)
        Me.RB2.Name = "RB2"
        Me.RB2.Size = New System.Drawing.Size(67, 17)
        Me.RB2.TabIndex = 27
        Me.RB2.Text = "Directory"
        Me.RB2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BTreset)
        Me.GroupBox2.Controls.Add(Me.PB4)
        Me.GroupBox2.Controls.Add(Me.BTsmooth)
        Me.GroupBox2.Controls.Add(Me.BTPlotPref)
        Me.GroupBox2.Controls.Add(Me.BTview)
        Me.GroupBox2.Controls.Add(Me.PB2)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 155)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(595, 105)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Settings"
        '
        'BTreset
        '
        Me.BTreset.Location = New System.Drawing.Point(160, 55)
        Me.BTreset.Name = "BTreset"
        Me.BTreset.Size = New System.Drawing.Size(100, 23)
        Me.BTreset.TabIndex = 26
        Me.BTreset.Text = "Reset to Raw"
        Me.BTreset.UseVisualStyleBackColor = True
        '
        'PB4
        '
        Me.PB4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PB4.Location = New System.Drawing.Point(265, 55)
        Me.PB4.Name = "PB4"
        Me.PB4.Size = New System.Drawing.Size(25, 25)
        Me.PB4.TabIndex = 25
        Me.PB4.TabStop = False
        '
        'BTsmooth
        '
        Me.BTsmooth.Location = New System.Drawing.Point(10, 55)
        Me.BTsmooth.Name = "BTsmooth"
        Me.BTsmooth.Size = New System.Drawing.Size(150, 23)
        Me.BTsmooth.TabIndex = 24
        Me.BTsmooth.Text = "Smooth Parameters"
        Me.BTsmooth.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtExportKml)
        Me.GroupBox3.Controls.Add(Me.BtExpDGN)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 270)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(595, 60)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Output"
        '
        'BtExportKml
        '
        Me.BtExportKml.Location = New System.Drawing.Point(335, 19)
        Me.BtExportKml.Name = "BtExportKml"
        Me.BtExportKml.Size = New System.Drawing.Size(250, 23)
        Me.BtExportKml.TabIndex = 34
        Me.BtExportKml.Text = "Export to KML ..."
        Me.BtExportKml.UseVisualStyleBackColor = True
        '
        'BtExpDGN
        '
        Me.BtExpDGN.Location = New System.Drawing.Point(10, 19)
        Me.BtExpDGN.Name = "BtExpDGN"
        Me.BtExpDGN.Size = New System.Drawing.Size(250, 23)
        Me.BtExpDGN.TabIndex = 33
        Me.BtExpDGN.Text = "Export to DGN ..."
        Me.BtExpDGN.UseVisualStyleBackColor = True
        '
        'BgwUkooa
        '
        Me.BgwUkooa.WorkerReportsProgress = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(607, 24)
        Me.MenuStrip1.TabIndex = 35
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 337)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "NavSmooth"
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PB4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TBin As System.Windows.Forms.TextBox
    Friend WithEvents BTin As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BTPlotPref As System.Windows.Forms.Button
    Friend WithEvents BTview As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lpoints As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BTparse As System.Windows.Forms.Button
    Friend WithEvents BgwDavEvent As System.ComponentModel.BackgroundWorker
    Friend WithEvents PB1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB2 As System.Windows.Forms.PictureBox
    Friend WithEvents Ltrack As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BGW2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB1 As System.Windows.Forms.RadioButton
    Friend WithEvents CBFext As System.Windows.Forms.ComboBox
    Friend WithEvents RB2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lfiles As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FBD1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PB4 As System.Windows.Forms.PictureBox
    Friend WithEvents BTsmooth As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BTreset As System.Windows.Forms.Button
    Friend WithEvents BtExpDGN As System.Windows.Forms.Button
    Friend WithEvents BgwUkooa As System.ComponentModel.BackgroundWorker
    Friend WithEvents BtExportKml As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class

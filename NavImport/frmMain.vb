' Runs the main window of a navigation-track importer. On load it finds the program folder, loads
' or creates the default plot settings, and looks up a CAD workspace path in the registry, closing
' the window if none is found. The parse button reads the chosen file or folder with one of three
' background workers, picked by the first file's ending: fixed-width "190" records, "mdb" database
' tables, or delimited text set up through a parse dialog. Each worker fills the shared navinput
' array, the point and track counts and the datarange bounds, then copies the points into
' navsmooth. The completion handlers share ParseCompleted, and the view and export buttons unlock
' only once both a parse and the plot preferences have succeeded.
Imports System.IO
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO.FileSystem


Public Class frmMain

    ''' <summary>
    ''' Thirty-one waiting-animation frames, indexed 0 to 30; Timer1_Tick cycles through them while
    ''' a worker runs.
    ''' </summary>
    Public workanim(30) As Bitmap
    ''' <summary>
    ''' Color table of 256 entries, filled by parsetbl at load and replaced when the plot
    ''' preferences dialog returns OK.
    ''' </summary>
    Public arrRGB(255) As Color
    ''' <summary>
    ''' Current plot settings, taken from the defaults file or the built-in values at load and
    ''' passed to the plot, DGN and KML dialogs.
    ''' </summary>
    Public navparam As plotstyle
    ''' <summary>
    ''' Integer bounding box of the parsed points: element 0 holds the smallest X with the largest
    ''' Y, and element 1 the largest X with the smallest Y.
    ''' </summary>
    Public datarange(1) As Point
    ''' <summary>
    ''' Parsed points. While a worker runs, the upper bound equals npoints, which keeps one spare
    ''' slot for the next point; after parsing, npoints is the last valid index.
    ''' </summary>
    Public navinput(1) As navevent
    ''' <summary>
    ''' Working copy of navinput that the smoothing and export steps read; BTreset_Click restores it
    ''' from navinput.
    ''' </summary>
    Public navsmooth(1) As navevent
    ''' <summary>
    ''' Column layout returned by the parse dialog. A column index of 99 means that column is
    ''' absent, and the X, Y, Z, FIX, NAME and TIME checks all test for it.
    ''' </summary>
    Public parsemod As parse
    Public starttime As DateTime
    ''' <summary>
    ''' One entry per split column of the current delimited line, up to 100 columns.
    ''' </summary>
    Public rowStrings(99) As String
    ''' <summary>
    ''' Full paths to parse. The directory branch grows this array with ReDim Preserve, and nfiles
    ''' holds how many entries are in use.
    ''' </summary>
    Public files(0) As String
    Public colortablename As String
    Public workspaces8 As String
    Public helpfile As String
    Public RefPath As String
    Public storeDGN As String = ""
    Public outprog As Integer
    Public animnow As Integer = 0
    ''' <summary>
    ''' Stored point count while parsing; once a worker finishes normally it becomes the last index,
    ''' which is why ParseCompleted shows npoints + 1.
    ''' </summary>
    Public npoints As Integer = 0
    ''' <summary>
    ''' Number of tracks, starting at 1 and raised each time a point's line name differs from the
    ''' previous point's.
    ''' </summary>
    Public ntrack As Integer = 1
    Public nfiles As Integer = 1
    ''' <summary>
    ''' Cleared by a new parse and by BTreset; nothing else in this form sets it.
    ''' </summary>
    Public filterOK As Boolean = False
    ''' <summary>
    ''' Set by the workers when more than five points were read. Together with IsPlotSetted, it
    ''' gates the view and export buttons.
    ''' </summary>
    Public IsNavParsed As Boolean
    Public IsPlotSetted As Boolean
    ''' <summary>
    ''' When set, parsed Z or depth values are negated.
    ''' </summary>
    Public InvertParseElev As Boolean
    Public IsZAvail As Boolean
    Public IsTimeAvail As Boolean
    ''' <summary>
    ''' Year chosen in the 190 dialog; used to turn each record's day-of-year and time into a date.
    ''' </summary>
    Dim SurveyYear As Integer

    Private Sub HelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        ' Mono cannot shell-open a document, so on Linux xdg-open opens it with its viewer.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The quotes keep a help path that contains spaces as one argument.
            System.Diagnostics.Process.Start("xdg-open", Chr(34) & helpfile & Chr(34))
        Else
            ' Passing a document path to Process.Start opens it with the viewer associated with
            ' its extension.
            System.Diagnostics.Process.Start(helpfile)
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Program's version number and title.
        Me.Text = "Nav Import  v." + My.Application.Info.Version.ToString
        Me.Icon = My.Resources.MoonStar1
        ' Full path of the running executable.
        RefPath = Reflection.Assembly.GetEntryAssembly.Location
        ' Strips the executable name and its separator to get the program folder, for example
        ' "C:\Apps\NavImport.exe" becomes "C:\Apps".
        Dim i As Integer = InStrRev(RefPath, IO.Path.DirectorySeparatorChar)
        RefPath = Strings.Left(RefPath, i - 1)
        ' The help file is expected beside the executable.
        helpfile = IO.Path.Combine(RefPath, "NavImport.chm")

        '
        'PLOT PREFERENCES AND SMOOTHING DEFAULTS
        '
        'Parse color table
        parsetbl(arrRGB)
        'Parse defaults 
        Dim defaultTXT As String = IO.Path.Combine(RefPath, "defaults.navcfg")
        ' When the defaults file exists, it supplies navparam and the colors. Otherwise the
        ' built-in values below are written to it, so the next start loads them.
        If IO.File.Exists(defaultTXT) = True Then
            'Load saved defaults
            LoadConfX(defaultTXT, navparam, arrRGB)
        Else
            'Initialize defaults when default file does not exist
            With navparam
                ' Built-in defaults: track drawn as a line, labels every 10th point, and symbols
                ' every 2nd point as crosses, with Z use switched off for each.
                .trackenabled = True
                .trackstyle.color = 0
                .trackstyle.weight = 0
                .trackstyle.style = 0
                .trackfont.font = "Arial"
                .trackfont.align = "Right Center"
                .trackfont.height = 5
                .trackfont.width = 5
                .trackplot = "Line"
                .tracksize = 5
                .trackz = False
                .labelenabled = True
                .labelstyle.color = 1
                .labelstyle.weight = 1
                .labelstyle.style = 1
                .labelfont.font = "Arial"
                .labelfont.align = "Left Top"
                .labelfont.height = 5
                .labelfont.width = 5
                .labelstep = 10
                ' Custom DateTime format for time labels; for example, 14:05:09 on 3 March 2021
                ' gives "20210303-140509".
                .labeltimefmt = "yyyyMMdd-HHmmss"
                .LabelTimeEnabled = False
                .labelz = False
                .simbenabled = True
                .simbstyle.color = 2
                .simbstyle.weight = 2
                .simbstyle.style = 2
                .simbplot = "Cross"
                .simbsize = 5
                .simbstep = 2
                .simbz = False
                .manual = False
                .angle = 0
            End With
            'Save defaults
            SaveConfX(defaultTXT, navparam, arrRGB)
        End If

        'DISABLES NAVVIEW BUTTONS
        NavView.TsZoomIn.Enabled = False
        NavView.TsZoomOut.Enabled = False
        NavView.TsFitView.Enabled = False
        NavView.TsRedraw.Enabled = False

        ' Buttons
        BTPlotPref.Enabled = True
        ' Smoothing, reset, view and export all wait for a parsed track.
        BTsmooth.Enabled = False
        BTreset.Enabled = False
        ' Preselects the first file-extension filter, which the directory branch of BTparse_Click
        ' uses as its search pattern.
        CBFext.SelectedItem = CBFext.Items(0)
        BTview.Enabled = False
        BtExpDGN.Enabled = False
        BtExportKml.Enabled = False

        ' Primary Pictures
        IsNavParsed = False
        IsPlotSetted = False
        ' Reset picture visualization of other steps
        PB1.Image = My.Resources.statusfalse
        PB2.Image = My.Resources.statusfalse
        PB4.Image = My.Resources.statusfalse

        ' WAIT ANIMATION       
        workanim(0) = My.Resources.process_working01
        workanim(1) = My.Resources.process_working02
        workanim(2) = My.Resources.process_working03
        workanim(3) = My.Resources.process_working04
        workanim(4) = My.Resources.process_working05
        workanim(5) = My.Resources.process_working06
        workanim(6) = My.Resources.process_working07
        workanim(7) = My.Resources.process_working08
        workanim(8) = My.Resources.process_working09
        workanim(9) = My.Resources.process_working10
        workanim(10) = My.Resources.process_working11
        workanim(11) = My.Resources.process_working12
        workanim(12) = My.Resources.process_working13
        workanim(13) = My.Resources.process_working14
        workanim(14) = My.Resources.process_working15
        workanim(15) = My.Resources.process_working16
        workanim(16) = My.Resources.process_working17
        workanim(17) = My.Resources.process_working18
        workanim(18) = My.Resources.process_working19
        workanim(19) = My.Resources.process_working20
        workanim(20) = My.Resources.process_working21
        workanim(21) = My.Resources.process_working22
        workanim(22) = My.Resources.process_working23
        workanim(23) = My.Resources.process_working24
        workanim(24) = My.Resources.process_working25
        workanim(25) = My.Resources.process_working26
        workanim(26) = My.Resources.process_working27
        workanim(27) = My.Resources.process_working28
        workanim(28) = My.Resources.process_working29
        workanim(29) = My.Resources.process_working30
        workanim(30) = My.Resources.process_working00
        animnow = 0

        '
        Dim result As Boolean = False
        ' Looks for the CAD workspace path: on a 64-bit system under the 32-bit registry view
        ' (Wow6432Node), otherwise under the plain SOFTWARE key.
        Dim key, rkey As RegistryKey
        If Environment.Is64BitOperatingSystem Then
            rKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Wow6432Node\\Bentley\\Microstation")
            If rKey IsNot Nothing Then
                Dim keyName As String
                Dim keyNames() As String = rKey.GetSubKeyNames()
                For Each keyName In keyNames
                    ' Only subkeys whose names start with "{" are read. When several match, the
                    ' last one in enumeration order sets workspaces8.
                    If keyName.StartsWith("{") Then
                        key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Wow6432Node\\Bentley\\Microstation\\" & keyName)
                        workspaces8 = key.GetValue("WorkspacePath")
                        ' On 64-bit, success requires at least one "{" subkey. The 32-bit branch
                        ' below counts the root key alone as success.
                        result = True
                    End If
                Next
            Else
                result = False
            End If

        Else
            rKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Bentley\\Microstation")
            If rKey IsNot Nothing Then
                result = True
                Dim keyName As String
                Dim keyNames() As String = rKey.GetSubKeyNames()
                For Each keyName In keyNames
                    If keyName.StartsWith("{") Then
                        key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Bentley\\Microstation\\" & keyName)
                        workspaces8 = key.GetValue("WorkspacePath")
                    End If
                Next
            Else
                result = False
            End If
        End If

        ' Without a workspace path the form closes during its own load, so the main window never
        ' appears.
        If Not result Then
            MessageBox.Show("Installation of Microstation v8 not found." & vbCrLf & _
                            "This application will be closed.", _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If


    End Sub


#Region "BUTTONS"


    ''' <summary>
    ''' Fills the input path from a file dialog in single-file mode or from a folder dialog in
    ''' directory mode. The path box stays disabled, so these dialogs are the only way to set it.
    ''' </summary>
    Private Sub BTin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTin.Click
        ' CLICK ON INPUT BUTTON
        'Shows a dialog window depending if is checked or not the Button's Choice.
        If RB1.Checked Then
            OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            ' Show the dialog window and sets the input textbox onOK
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TBin.Text = OpenFileDialog1.FileName
            End If
        Else
            FBD1.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            If FBD1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TBin.Text = FBD1.SelectedPath
            End If
        End If
        'Buttondis and Pictures setting
        TBin.Enabled = False
        ' A cancelled first choice leaves no path to parse.
        BTparse.Enabled = TBin.Text <> ""
        ' Choosing input invalidates any earlier parse. The counters and status pictures are reset
        ' to match.
        IsNavParsed = False
        Lpoints.Text = "---"
        Ltrack.Text = "---"
        Lfiles.Text = "---"
        PB1.Image = My.Resources.statusfalse
        PB4.Image = My.Resources.statusfalse
        ' IsNavParsed was just cleared, so this always disables view and export until the next
        ' parse completes.
        If IsNavParsed = True And IsPlotSetted = True Then
            BTview.Enabled = True
            BtExpDGN.Enabled = True
            BtExportKml.Enabled = True
        Else
            BTview.Enabled = False
            BtExpDGN.Enabled = False
            BtExportKml.Enabled = False
        End If


    End Sub


    ''' <summary>
    ''' Builds the file list, then starts the worker that matches the first file's ending. A
    ''' cancelled dialog stops the animation and marks parsing as not done.
    ''' </summary>
    Private Sub BTparse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTparse.Click
        '---------------------------------------------------------------------------------------------------------


        '1 - GET FILES LIST from all files to parse/analyze.

        ' A) Single file
        nfiles = 0
        ' FileInfo turns the text into an absolute path.
        If RB1.Checked Then
            ' NUMBER OF FILES: ONE ONLY
            Dim infile As New FileInfo(TBin.Text)
            files(0) = infile.FullName
            nfiles = 1
            Lfiles.Text = nfiles
        Else
            ' B) Directory's contents
            Dim dirInfo As New IO.DirectoryInfo(TBin.Text)
            Dim arrFI() As IO.FileInfo
            Dim fi As IO.FileInfo
            Try
                ' CBFext.Text is a search pattern such as "*.txt". A bad pattern or a missing
                ' folder ends the click with no message.
                arrFI = dirInfo.GetFiles(CBFext.Text)
            Catch
                Exit Sub
            End Try
            ' NUMBER OF FILES: FROM AN ENTIRE DIRECTORY
            For Each fi In arrFI
                ' Store files to be parsed in their ORIGINAL FORMAT.
                ReDim Preserve files(nfiles)
                files(nfiles) = fi.FullName
                nfiles += 1
            Next
            Lfiles.Text = nfiles
        End If


        '---------------------------------------------------------------------------------------------------------
        If Strings.Right(files(0), 3) = "190" Then
            ' AVALON'S 80 FIXED-WIDTH RECORD

            Dim PST As New dlgP190()
            ' Records of this kind always carry a depth and a day-and-time, so Z and time are
            ' marked available without asking.
            If PST.ShowDialog = Windows.Forms.DialogResult.OK Then
                SurveyYear = PST.SelectedYear
                InvertParseElev = PST.InvertDepth
                IsTimeAvail = True
                IsZAvail = True
                Timer1.Start()
                ' The parse button stays off until ParseCompleted re-enables it, so a busy worker
                ' is not started a second time.
                BTparse.Enabled = False
                BgwUkooa.RunWorkerAsync()

            Else
                Timer1.Stop()
                PB1.Image = My.Resources.statusfalse
            End If
        ElseIf Strings.Right(files(0), 3) = "mdb" Then
            'CONVERSION OF PELNOLIO MDB
            Timer1.Start()
            BTparse.Enabled = False
            BgwDavEvent.RunWorkerAsync()
        Else
            '---------------------------------------------------------------------------------------------------------
            ' GENERIC PARSING OF COMMA-DELIMITED FILES

            ' 2 - PARAMETERS PARSING starting from the FIRST FILE.
            ' Initializes "parse options" dialog window
            Dim PST As New frmParse(files(0))

            ' Shows the dialog window and proceeds only if the Resulting Dialog from Parse Options was OK.
            If PST.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' 3 - STORES PARSING INFORMATIONS
                parsemod = PST.NavFormat        ' parse model from PT 
                InvertParseElev = PST.InvertElev
                ' 99 as a column index stands for "column absent".
                If parsemod.Z = 99 Then          ' checks availability of XYZ time inforamtions
                    IsZAvail = False
                Else
                    IsZAvail = True
                End If
                If parsemod.TIME1 = 99 Then
                    IsTimeAvail = False
                Else
                    IsTimeAvail = True
                End If

                '---------------------------------------------------------------------------------------------------------
                ' 4 - PARSES EACH FILE IN THE LIST OF FILES AND CONVERTS THEM IN NAV_EVENT DATA TYPE (defined in the Structures Module)

                Timer1.Start()
                BTparse.Enabled = False
                BGW2.RunWorkerAsync()

            Else
                Timer1.Stop()
                'Turn OFF the Loading animation in the side Picture Box (meaning the process is stopped).
                PB1.Image = My.Resources.statusfalse

            End If
        End If

        ' Runs after every branch, including cancelled dialogs and started workers.
        filterOK = False

    End Sub

    ''' <summary>
    ''' Hands copies of the settings to the plot dialog and takes its values back only on OK, so
    ''' Cancel leaves navparam and arrRGB unchanged.
    ''' </summary>
    Private Sub BTPlotPref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTPlotPref.Click
        ' Opens the PLOT PREFERENCES Window then when OK, sets PB2 On.
        frmplot.TempParam = navparam
        frmplot.ColTbl = arrRGB
        ' Before any parse, both availability flags are still at their default of False.
        frmplot.IsZAvail = IsZAvail
        frmplot.IsTimeAvail = IsTimeAvail
        ' The dialog gets the "navcfg" subfolder of the program folder, with a trailing separator
        ' so file names can be appended directly.
        frmplot.RefPath = IO.Path.Combine(RefPath, "navcfg") & IO.Path.DirectorySeparatorChar
        If frmplot.ShowDialog() = DialogResult.OK Then
            IsPlotSetted = True
            ' Visual response of BTplot
            PB2.Image = My.Resources.statustrue
            If IsNavParsed = True And IsPlotSetted = True Then
                BTview.Enabled = True
                BtExpDGN.Enabled = True
                BtExportKml.Enabled = True
            Else
                BTview.Enabled = False
                BtExpDGN.Enabled = False
                BtExportKml.Enabled = False
            End If
            navparam = frmplot.TempParam
            arrRGB = frmplot.ColTbl
        End If
    End Sub

    Private Sub BTsmooth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTsmooth.Click
        ' ENABLED AFTER the action on BTPARSE, opens the SMOOTH Window.
        frmSmooth.ShowDialog()
    End Sub

    ''' <summary>
    ''' Undoes smoothing by copying every parsed point, index 0 through npoints, back into
    ''' navsmooth.
    ''' </summary>
    Private Sub BTreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTreset.Click
        PB4.Image = My.Resources.statusfalse
        Dim nn As Integer
        For nn = 0 To npoints
            navsmooth(nn) = navinput(nn)
        Next
        filterOK = False
    End Sub

    ''' <summary>
    ''' NavView opens without blocking, so the main window stays usable while it is shown.
    ''' </summary>
    Private Sub BTview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTview.Click

        ' Opens the VIEW Window.
        NavView.Show()

    End Sub

#Region "RB1 AND RB2"
    '---------------------------------------------------------------------------------------------
    Private Sub RB1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB1.CheckedChanged
        ' SINGLE FILE CHECKED
        If RB1.Checked Then
            ' Each radio handler sets the other button to the opposite state so that exactly one
            ' mode is checked. The extension filter is enabled only in directory mode.
            RB2.Checked = False
            CBFext.Enabled = False
        Else
            RB2.Checked = True
            CBFext.Enabled = True
        End If
        TBin.Enabled = False
        ' Switching mode disables parsing until a new path is chosen with BTin.
        BTparse.Enabled = False
        ' Reset picture visualization of other steps
        PB1.Image = My.Resources.statusfalse
        Lfiles.Text = "---"
        Lpoints.Text = "---"
        Ltrack.Text = "---"
    End Sub

    Private Sub RB2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB2.CheckedChanged
        ' DIRECTORY CHECKED
        If RB2.Checked Then
            RB1.Checked = False
            CBFext.Enabled = True
        Else
            CBFext.Enabled = False
            RB1.Checked = True
        End If
        TBin.Enabled = False
        BTparse.Enabled = False
        ' Reset picture visualization of other steps
        PB1.Image = My.Resources.statusfalse
        Lfiles.Text = "---"
        Lpoints.Text = "---"
        Ltrack.Text = "---"
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Shows the next animation frame on PB1, wrapping from 30 back to 0 so every index stays
    ''' inside workanim's 31 slots.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        'check animnow
        PB1.Image = workanim(animnow)
        animnow += 1
        If animnow = 31 Then
            animnow = 0
        End If

    End Sub

    ''' <summary>
    ''' Runs off the UI thread and writes the shared fields that the progress handler reads. Every
    ''' file goes through the one column layout in parsemod, and the points are appended to a single
    ''' array.
    ''' </summary>
    Private Sub BGW2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW2.DoWork
        'Parsing the analyzing list of files on the whole Worker Thread

        Dim error_points As Integer = 0
        Dim ErrText As String
        ' Clears points from any earlier run. ReDim without Preserve discards the old contents.
        ReDim navinput(1)
        npoints = 0
        ntrack = 1
        datarange(0).X = 0
        datarange(0).Y = 0
        datarange(1).X = 0
        datarange(1).Y = 0

        For n As Integer = 0 To nfiles - 1
            Dim objReader As IO.StreamReader = New IO.StreamReader(files(n))

            Try
                ' Non-empty seed so the loop's first test passes. An empty line read later ends
                ' reading of the current file, so nothing after it is parsed.
                Dim strsplit As String = "0,1,2,3,4,5,6"
                Do Until strsplit = "" Or objReader.EndOfStream
                    strsplit = objReader.ReadLine()
                    If strsplit = "" Then Exit Do

                    'Parse string
                    Dim parseErr As Boolean = nav_parseInputString(rowStrings, strsplit, parsemod.delimiter, parsemod.NAME, error_points)
                    If parseErr = True Then

                        ' X and Y are required: an empty column stops the whole run with an error
                        ' text that the completed handler shows. The reported line is npoints + 1,
                        ' a count that runs across all files read so far.
                        If rowStrings(parsemod.X) = "" Then
                            ErrText = "Error during the parse of input file:" & vbCrLf
                            ErrText = ErrText & files(n) & vbCrLf
                            ErrText = ErrText & "Error at line: " & (npoints + 1)
                            e.Result = ErrText
                            IsNavParsed = False
                            ' Exit Sub still runs the Finally below, so the reader is disposed.
                            ' The final trim and the copy to navsmooth at the end of the sub are
                            ' skipped, so the track is marked as not parsed.
                            Exit Sub
                        End If
                        If rowStrings(parsemod.Y) = "" Then
                            ErrText = "Error during the parse of input file:" & vbCrLf
                            ErrText = ErrText & files(n) & vbCrLf
                            ErrText = ErrText & "Error at line: " & (npoints + 1)
                            e.Result = ErrText
                            IsNavParsed = False
                            Exit Sub
                        End If


                        'Turn the strings in navinput
                        navinput(npoints).X = CDbl(rowStrings(parsemod.X))
                        navinput(npoints).Y = CDbl(rowStrings(parsemod.Y))
                        If parsemod.Z <> 99 Then
                            navinput(npoints).Z = CDbl(rowStrings(parsemod.Z))
                            If InvertParseElev = True Then
                                navinput(npoints).Z = -navinput(npoints).Z
                            End If
                        Else
                            navinput(npoints).Z = 0
                        End If
                        If parsemod.FIX <> 99 Then
                            ' An empty fix column becomes 0. Without a fix column, points are
                            ' numbered 1, 2, 3 … across all files.
                            If rowStrings(parsemod.FIX) = "" Then
                                navinput(npoints).fix = 0
                            Else
                                navinput(npoints).fix = CInt(rowStrings(parsemod.FIX))
                            End If
                        Else
                            navinput(npoints).fix = npoints + 1
                        End If
                        If parsemod.NAME <> 99 Then
                            Dim lne As String
                            ' Dots become hyphens, then anything other than letters, digits,
                            ' underscore or hyphen is removed; for example "L 12.3" becomes
                            ' "L12-3".
                            lne = Replace(rowStrings(parsemod.NAME), ".", "-")
                            lne = Regex.Replace(lne, "[^\w\-]", "")
                            lne = Trim(lne)
                            navinput(npoints).line = lne
                        Else
                            'it uses the filename of the input file.
                            Dim x As Integer
                            'USE FILE'S NAME
                            Dim lne As String = IO.Path.GetFileName(files(n))
                            Do
                                x = InStr(lne, "\")
                                If x <> 0 Then
                                    lne = Strings.Right(lne, Len(lne) - x)
                                End If
                            Loop While x <> 0
                            lne = Replace(lne, ".", "-")
                            lne = Trim(lne)
                            navinput(npoints).line = lne
                        End If

                        'PARSING A STRING DATE (AND TIME) TO DATETIME TYPE
                        If parsemod.TIME1 <> 99 Then
                            ' The two columns are joined with one space, so TIMEFMT must contain a
                            ' matching space; for example "dd/MM/yyyy HH:mm:ss" for "03/03/2021"
                            ' plus "14:05:09".
                            If parsemod.TIME2 <> 99 Then
                                'datetime assembling from 2 different columns
                                Dim strDateTime As String = rowStrings(parsemod.TIME1) & " " & rowStrings(parsemod.TIME2)

                                If DateTime.TryParseExact(strDateTime, parsemod.TIMEFMT, CultureInfo.InvariantCulture, DateTimeStyles.AssumeLocal, navinput(npoints).time) = False Then
                                    ' A time that does not match the format is replaced by the
                                    ' moment of parsing.
                                    navinput(npoints).time = DateTime.Now
                                End If
                            Else
                                'datetime assembling from just one column
                                If DateTime.TryParseExact(rowStrings(parsemod.TIME1), parsemod.TIMEFMT, CultureInfo.InvariantCulture, DateTimeStyles.AssumeLocal, navinput(npoints).time) = False Then
                                    navinput(npoints).time = DateTime.Now
                                End If

                            End If
                        Else
                            'NO TIME - USE CURRENT DATE/TIME
                            navinput(npoints).time = DateTime.Now
                        End If

                        'DATARANGE - VERY USEFUL FOR NAVVIEW
                        If npoints = 0 Then
                            datarange(0).X = CInt(navinput(0).X)
                            datarange(0).Y = CInt(navinput(0).Y)
                            datarange(1).X = CInt(navinput(0).X)
                            datarange(1).Y = CInt(navinput(0).Y)
                        End If

                        If CInt(navinput(npoints).X) < datarange(0).X Then
                            datarange(0).X = CInt(navinput(npoints).X)
                        End If
                        If CInt(navinput(npoints).Y) > datarange(0).Y Then
                            datarange(0).Y = CInt(navinput(npoints).Y)
                        End If

                        If CInt(navinput(npoints).X) > datarange(1).X Then
                            datarange(1).X = CInt(navinput(npoints).X)
                        End If
                        If CInt(navinput(npoints).Y) < datarange(1).Y Then
                            datarange(1).Y = CInt(navinput(npoints).Y)
                        End If


                        'NUMBER OF TRACKING LINES
                        If npoints > 0 Then
                            ' A track is counted at every change of line name between consecutive
                            ' points, including across file boundaries; for example, names A, A,
                            ' B, A give 3 tracks.
                            If navinput(npoints).line <> navinput(npoints - 1).line Then
                                ntrack += 1
                                BGW2.ReportProgress(ntrack)
                            End If
                        End If
                    Else

                        ErrText = "Error during the parse of input file:" & vbCrLf
                        ErrText = ErrText & files(n) & vbCrLf
                        ErrText = ErrText & "Error at line: " & (npoints + 1)
                        e.Result = ErrText
                        IsNavParsed = False
                        Exit Sub
                    End If
                    ' Grows the array by one after each stored point, so index npoints is always a
                    ' free slot for the next line.
                    npoints += 1
                    ReDim Preserve navinput(npoints)

                    BGW2.ReportProgress(ntrack)

                Loop
                ' npoints accumulates across files, so after the last file this needs at least six
                ' points in total.
                If npoints > 5 Then
                    IsNavParsed = True
                Else
                    IsNavParsed = False
                End If

            Finally
                If Not objReader Is Nothing Then

                    objReader.Dispose()

                End If
            End Try

        Next
        ' Drops the spare slot, turning npoints into the last valid index. With no points at all
        ' it becomes -1 and both arrays end up empty.
        npoints -= 1
        ReDim Preserve navinput(npoints)
        ReDim navsmooth(npoints)
        For nn As Integer = 0 To npoints
            navsmooth(nn) = navinput(nn)
        Next

    End Sub

    ''' <summary>
    ''' Reads the shared counters directly and ignores the value passed to ReportProgress; npoints
    ''' here is the number of points stored so far.
    ''' </summary>
    Private Sub BGW2_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BGW2.ProgressChanged

        Lpoints.Text = CStr(npoints)
        Ltrack.Text = ntrack
        Lfiles.Text = nfiles

    End Sub

    Private Sub BGW2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGW2.RunWorkerCompleted


        ParseCompleted(e)
        ' The worker hands its parse error on, and it is shown here on the form's thread.
        If e.Error Is Nothing AndAlso e.Result IsNot Nothing Then MessageBox.Show(CStr(e.Result), "PARSE ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)


    End Sub

    ''' <summary>
    ''' What the three parse workers' completions share: the counts, the status picture and the
    ''' buttons, after the track is parsed or not. A worker that threw left a partial track.
    ''' </summary>
    Private Sub ParseCompleted(e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' A worker that threw leaves npoints at a count rather than a last index. IsNavParsed is
        ' forced to False so nothing downstream uses that partial track.
        Timer1.Stop()
        If e.Error IsNot Nothing Then IsNavParsed = False

        ' After a normal finish, npoints is the last index, so adding 1 gives the point count.
        Lpoints.Text = npoints + 1
        Ltrack.Text = ntrack
        Lfiles.Text = nfiles

        BTparse.Enabled = True
        If IsNavParsed = True Then
            PB1.Image = My.Resources.statustrue
            BTsmooth.Enabled = True
            BTreset.Enabled = True
            'ENABLES NAVVIEW BUTTONS
            NavView.TsZoomIn.Enabled = True
            NavView.TsZoomOut.Enabled = True
            NavView.TsFitView.Enabled = True
            NavView.TsRedraw.Enabled = True
            NavView.TsPanView.Enabled = True
        Else
            PB1.Image = My.Resources.statusfalse
            BTsmooth.Enabled = False
            BTreset.Enabled = False
        End If

        ' The view and both exports need a parsed track and accepted plot settings, in either
        ' order.
        If IsNavParsed = True And IsPlotSetted = True Then
            BTview.Enabled = True
            BtExpDGN.Enabled = True
            BtExportKml.Enabled = True
        Else
            BTview.Enabled = False
            BtExpDGN.Enabled = False
            BtExportKml.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the DGN export with the current points and settings; npoints is passed as the last
    ''' valid index.
    ''' </summary>
    Private Sub BtExpDGN_Click(sender As System.Object, e As System.EventArgs) Handles BtExpDGN.Click
        'exporting a DGN button
        Dim ExpDGN As New frmExportDGN
        ' Hands over the navsmooth array itself, so any smoothing already applied is what gets
        ' exported.
        ExpDGN.navData = navsmooth
        ExpDGN.navparam = Me.navparam
        ExpDGN.npoints = Me.npoints
        ExpDGN.storeDgn = Me.storeDGN
        ExpDGN.colortablename = Me.colortablename
        ExpDGN.UserColorTable = Me.arrRGB
        ExpDGN.workspaces8 = Me.workspaces8
        ExpDGN.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reads fixed-column records. Header lines starting with "H" can set a line-name prefix, and
    ''' every other non-empty line must be 79 or 80 characters long.
    ''' </summary>
    Private Sub BgwUkooa_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgwUkooa.DoWork
        Dim line_name As String = ""
        ReDim navinput(1)
        npoints = 0
        ntrack = 1
        datarange(0).X = 0
        datarange(0).Y = 0
        datarange(1).X = 0
        datarange(1).Y = 0

        For n As Integer = 0 To nfiles - 1
            Dim objReader As IO.StreamReader = New IO.StreamReader(files(n))
            Try
                ' Any non-empty seed works here; it only lets the loop's first test pass. As in
                ' the delimited worker, an empty line ends reading of the current file.
                Dim bufferstr As String = "123456789|123456789|123456789|123456789|123456789|123456789|123456789|1234567890"
                Do Until bufferstr = "" Or objReader.EndOfStream
                    bufferstr = objReader.ReadLine()
                    If bufferstr = "" Then Exit Do

                    'Riconoscere l'Header
                    'Memorizzare i nomi dei file nella variabile "line_name"

                    If UCase(Strings.Left(bufferstr, 1)) = "H" Then

                        'HEADER LINES must begin with a letter H in the first column
                        Select Case UCase(Strings.Left(bufferstr, 5))
                            ' Only H0203 headers are used. The text after column 32, cleaned like
                            ' other names, becomes the prefix for later points; for example, a
                            ' 40-character header gives its last 8 characters.
                            Case "H0203"
                                If Len(bufferstr) > 32 Then
                                    line_name = Strings.Right(bufferstr, Len(bufferstr) - 32)
                                    'Removes any dot and other special characters
                                    line_name = Replace(line_name, ".", "-")
                                    line_name = Regex.Replace(line_name, "[^\w\-]", "")
                                    line_name = Trim(line_name)
                                Else
                                    line_name = ""
                                End If

                        End Select
                    Else
                        'DATA LINES
                        Dim len_bufferstr As Integer = Len(bufferstr)
                        ' Any other length stops the run and reports the file name. The final trim
                        ' and the copy into navsmooth are skipped, and IsNavParsed stays False.
                        If len_bufferstr = 80 Or len_bufferstr = 79 Then

                            'SubString-ing the bufferstr string
                            Dim recordTypeCode As String
                            Dim lineName As String
                            Dim zeros As String
                            Dim vesselIds As String
                            Dim AvalonQualityCode As String
                            Dim geoLatitude As String
                            Dim geoLongitude As String
                            Dim positionEasting As String
                            Dim positionNorthing As String
                            Dim belowSurfDepth As String
                            Dim julianDay As String
                            Dim hmsTime As String

                            ' Cuts fields by width: 1, 12, 3, 3, 6, 10, 11, 9, 9, 6, 3 and 6
                            ' characters, 79 in all. Each Right call keeps what follows the
                            ' running offset of the original line, so easting is columns 47 to 55
                            ' and the time is columns 74 to 79.
                            recordTypeCode = Strings.Left(bufferstr, 1)
                            bufferstr = Strings.Right(bufferstr, (len_bufferstr - 1))

                            lineName = Strings.Left(bufferstr, 12)
                            bufferstr = Strings.Right(bufferstr, (len_bufferstr - 13))

                            zeros = Strings.Left(bufferstr, 3)
                            bufferstr = Strings.Right(bufferstr, (len_bufferstr - 16))

                            vesselIds = Strings.Left(bufferstr, 3)
                            bufferstr = Strings.Right(bufferstr, (len_bufferstr - 19))

                            AvalonQualityCode = Strings.Left(bufferstr, 6)
                            bufferstr = Strings.Right(bufferstr, (len_bufferstr - 25))

                            geoLatitude = Strings.Left(bufferstr, 10)
                            bufferstr = Strings.Right(bufferstr, (len_bufferstr - 35))

                            geoLongitude = Strings.Left(bufferstr, 11)
                            bufferstr = Strings.Right(bufferstr, (len_bufferstr - 46))

                            positionEasting = Strings.Left(bufferstr, 9)
                            bufferstr = Strings.Right(bufferstr, (len_bufferstr - 55))

                            positionNorthing = Strings.Left(bufferstr, 9)
                            bufferstr = Strings.Right(bufferstr, (len_bufferstr - 64))

                            belowSurfDepth = Strings.Left(bufferstr, 6)
                            bufferstr = Strings.Right(bufferstr, (len_bufferstr - 70))

                            julianDay = Strings.Left(bufferstr, 3)
                            bufferstr = Strings.Right(bufferstr, (len_bufferstr - 73))

                            hmsTime = Strings.Left(bufferstr, 6)
                            'end set variables

                            'turn the strings in navinput
                            navinput(npoints).X = CDbl(Trim(positionEasting))
                            navinput(npoints).Y = CDbl(Trim(positionNorthing))
                            ' Depth goes into Z and is negated when the dialog asked for inverted
                            ' depth.
                            navinput(npoints).Z = If(InvertParseElev, -(CDbl(Trim(belowSurfDepth))), CDbl(Trim(belowSurfDepth)))
                            navinput(npoints).fix = CInt(Trim(AvalonQualityCode))

                            'setting line name
                            lineName = Replace(lineName, ".", "-")
                            lineName = Regex.Replace(lineName, "[^\w\-]", "")
                            lineName = Trim(lineName)
                            ' The header prefix and the record's own line field are joined; for
                            ' example "SURVEY1" and "L001" give "SURVEY1L001".
                            navinput(npoints).line = line_name & lineName

                            'Converting Julian Day and time to Date
                            Dim iJulianDay As Integer = CInt(Trim(julianDay))
                            ' Converts the day-of-year and the six-character time, with the chosen
                            ' survey year, into the point's time.
                            Func_P190.ConvJulDay(SurveyYear, iJulianDay, hmsTime, navinput(npoints).time)

                            'DATARANGE - VERY USEFUL FOR NAVVIEW
                            If npoints = 0 Then
                                datarange(0).X = CInt(navinput(0).X)
                                datarange(0).Y = CInt(navinput(0).Y)
                                datarange(1).X = CInt(navinput(0).X)
                                datarange(1).Y = CInt(navinput(0).Y)
                            End If

                            If CInt(navinput(npoints).X) < datarange(0).X Then
                                datarange(0).X = CInt(navinput(npoints).X)
                            End If
                            If CInt(navinput(npoints).Y) > datarange(0).Y Then
                                datarange(0).Y = CInt(navinput(npoints).Y)
                            End If

                            If CInt(navinput(npoints).X) > datarange(1).X Then
                                datarange(1).X = CInt(navinput(npoints).X)
                            End If
                            If CInt(navinput(npoints).Y) < datarange(1).Y Then
                                datarange(1).Y = CInt(navinput(npoints).Y)
                            End If

                            'NUMBER OF TRACKING LINES
                            If npoints > 0 Then
                                If navinput(npoints).line <> navinput(npoints - 1).line Then
                                    ntrack += 1
                                    BgwUkooa.ReportProgress(ntrack)
                                End If
                            End If

                        Else
                            IsNavParsed = False
                            objReader.Close()
                            Dim msgError As String = "Record lines don't have 80 characters." & vbCrLf
                            msgError = msgError & files(n)
                            e.Result = msgError
                            Exit Sub
                        End If

                        ' Same spare-slot growth as in the delimited worker.
                        npoints += 1
                        ReDim Preserve navinput(npoints)

                        BgwUkooa.ReportProgress(ntrack)
                    End If
                Loop

            Finally
                If Not objReader Is Nothing Then

                    objReader.Dispose()

                End If
            End Try

        Next
        ' Unlike the delimited worker, the six-point check runs once, after all files have been
        ' read.
        npoints -= 1
        ReDim Preserve navinput(npoints)
        ReDim navsmooth(npoints)
        For nn As Integer = 0 To npoints
            navsmooth(nn) = navinput(nn)
        Next
        If npoints > 5 Then
            IsNavParsed = True
        Else
            IsNavParsed = False
        End If

    End Sub

    Private Sub BgwUkooa_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BgwUkooa.ProgressChanged

        Lpoints.Text = CStr(npoints)
        Ltrack.Text = ntrack
        Lfiles.Text = nfiles

    End Sub

    ''' <summary>
    ''' Shows the record-length error from the worker.
    ''' </summary>
    Private Sub BgwUkooa_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwUkooa.RunWorkerCompleted

        ParseCompleted(e)
        ' The worker hands its record error on, and it is shown here on the form's thread.
        If e.Error Is Nothing AndAlso e.Result IsNot Nothing Then MessageBox.Show(CStr(e.Result))

    End Sub

    ''' <summary>
    ''' Opens the KML export with the same point array and also tells it whether Z and time values
    ''' were present.
    ''' </summary>
    Private Sub BtExportKml_Click(sender As System.Object, e As System.EventArgs) Handles BtExportKml.Click
        'exporting a KML button
        Dim ExpKml As New frmExportKml
        ExpKml.NavData = navsmooth
        ExpKml.NavParam = Me.navparam
        ExpKml.NavPoints = Me.npoints
        ExpKml.UserColorTable = Me.arrRGB
        ExpKml.IsTimeAvail = Me.IsTimeAvail
        ExpKml.IsZAvail = Me.IsZAvail
        ExpKml.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads every row of the fixed table "tabNavigazione" from each database file through the Jet
    ''' 4.0 OLE DB provider, using fixed column positions: 3 date, 4 time, 5 X, 6 Y and 8 fix.
    ''' </summary>
    Private Sub BgwDavEvent_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgwDavEvent.DoWork
        'Parsing MDB files on a thread

        ReDim navinput(1)
        npoints = 0
        ntrack = 1
        datarange(0).X = 0
        datarange(0).Y = 0
        datarange(1).X = 0
        datarange(1).Y = 0

        For n As Integer = 0 To nfiles - 1

            'CONNECT TO EVENT INPUT FILE (MDB)
            Dim strConn As String
            ' The file path is wrapped in quotes inside the connection string.
            strConn = "Provider=Microsoft.Jet.OLEDB.4.0" & _
                      ";Data Source=" & """" & files(n) & """"

            Dim CnMdb As New System.Data.OleDb.OleDbConnection(strConn)

            CnMdb.Open()
            Dim mytable As String = "tabNavigazione"
            Dim da As New OleDb.OleDbDataAdapter("Select * From " & mytable, CnMdb)
            Dim ds As New DataSet
            ' Loads the whole table into memory before the connection is closed.
            da.Fill(ds)
            da.Dispose()
            CnMdb.Close()

            'STORE MDB DATA TO NAV_EVENT TYPE
            For jj As Integer = 0 To (ds.Tables(0).Rows.Count - 1)
                ' Rows whose X column reads exactly "0" are skipped and produce no point.
                If ds.Tables(0).Rows(jj).Item(5).ToString = "0" Then Continue For
                navinput(npoints).X = CDbl(ds.Tables(0).Rows(jj).Item(5).ToString)
                navinput(npoints).Y = CDbl(ds.Tables(0).Rows(jj).Item(6).ToString)
                navinput(npoints).Z = 0
                navinput(npoints).fix = CInt(ds.Tables(0).Rows(jj).Item(8).ToString)
                ' The line name comes from the file name. The text is cut from the last backslash
                ' on, the last four characters are removed, and the cleanup strips the backslash;
                ' for example "C:\nav\L12.a.mdb" gives "L12-a".
                Dim i As Integer = InStrRev(files(n), "\")
                Dim lne As String = Strings.Right(files(n), Len(files(n)) - (i - 1))
                lne = Strings.Left(lne, Len(lne) - 4)
                lne = Replace(lne, ".", "-")
                lne = Regex.Replace(lne, "[^\w\-]", "")
                lne = Trim(lne)
                navinput(npoints).line = lne
                Dim stringimmessa As String
                stringimmessa = ds.Tables(0).Rows(jj).Item(3).ToString + " " + ds.Tables(0).Rows(jj).Item(4).ToString
                ' Expects day/month/year with a 24-hour time. If parsing fails, TryParseExact
                ' leaves the point's time at DateTime.MinValue.
                DateTime.TryParseExact(stringimmessa, "dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, navinput(npoints).time)


                'DATARANGE - VERY USEFUL FOR NAVVIEW
                If npoints = 0 Then
                    datarange(0).X = CInt(navinput(0).X)
                    datarange(0).Y = CInt(navinput(0).Y)
                    datarange(1).X = CInt(navinput(0).X)
                    datarange(1).Y = CInt(navinput(0).Y)
                End If

                If CInt(navinput(npoints).X) < datarange(0).X Then
                    datarange(0).X = CInt(navinput(npoints).X)
                End If
                If CInt(navinput(npoints).Y) > datarange(0).Y Then
                    datarange(0).Y = CInt(navinput(npoints).Y)
                End If

                If CInt(navinput(npoints).X) > datarange(1).X Then
                    datarange(1).X = CInt(navinput(npoints).X)
                End If
                If CInt(navinput(npoints).Y) < datarange(1).Y Then
                    datarange(1).Y = CInt(navinput(npoints).Y)
                End If


                ' Tracks are not counted in this worker, so ntrack keeps the 1 set above.
                npoints += 1
                ReDim Preserve navinput(npoints)

                BgwDavEvent.ReportProgress(ntrack)
            Next jj
        Next n


        npoints -= 1
        ReDim Preserve navinput(npoints)
        ReDim navsmooth(npoints)
        For nn As Integer = 0 To npoints
            navsmooth(nn) = navinput(nn)
        Next

        ' Needs at least six stored points in total across all files.
        If npoints > 5 Then
            IsNavParsed = True
        Else
            IsNavParsed = False
        End If
    End Sub

    Private Sub BgwDavEvent_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BgwDavEvent.ProgressChanged
        Lpoints.Text = CStr(npoints)
        Ltrack.Text = ntrack
        Lfiles.Text = nfiles
    End Sub

    ''' <summary>
    ''' This worker sets no error text, so the completion only updates the counts and buttons.
    ''' </summary>
    Private Sub BgwDavEvent_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwDavEvent.RunWorkerCompleted
        ParseCompleted(e)


    End Sub

End Class

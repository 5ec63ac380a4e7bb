' Exports navigation events to UKOOA P1/90 text files, either as one file holding every event or
' as one file per input-file range. The constructor stores the events, the input names and the
' ranges. The Load handler derives default output names from the first input path. The header
' dialog fills HdrDef and the vessel and position lists, and export is refused until that dialog
' has returned OK. BtExport_Click turns the form choices into PosCode, PosDescr, PosSelItem,
' VertDatumSelItem and ExpLinePrfx, then calls CreateP190File, which reads those fields and HdrDef
' to write the header records and one record per event.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.IO

Imports NavImport.Structures
Imports GeoLibrary.Formattings

''' <summary>
''' Export settings live in fields because separate handlers set them step by step, and
''' CreateP190File reads them directly rather than receiving them as arguments; in the multi-file
''' case several writers read them at once, so they must not change while an export runs.
''' </summary>
Public Class frmExportP190
	''' <summary>
	''' Navigation events to be exported.
	''' </summary>
	Private NavPoints(0) As navevent
	''' <summary>
	''' Input file from which the navigation events have been read  (one for every file)
	''' </summary>
	Private InputFiles(0) As String
	''' <summary>
	''' File(s) where to write the exported navigation data.
	''' </summary>
	Private OutputFiles(0) As String
	''' <summary>
    ''' Folder to which to export the created p190 files.
    ''' </summary>
    Private OutputFolder As String
	''' <summary>
	''' XML file containing the header definition of the P1/90 file.
	''' </summary>
	Private HeaderXml As String
	''' <summary>
	''' Boolean variable to define if the program has to export all events to a single file.
	''' </summary>
	Private IsSingleInput As Boolean, IsSingleOutput As Boolean
	''' <summary>
	''' Becomes True only when the header dialog returns OK, and it stays True afterwards;
	''' BtExport_Click refuses to export while it is False, because the position and vertical datum
	''' lists it reads are filled in that step.
	''' </summary>
	Private IsHdrDef As Boolean
	''' <summary>
	''' Header definition object.
	''' </summary>
	Private HdrDef As New p190header()
	''' <summary>
	''' Text of the chosen CbVertDatum item; only its first three characters reach the H1700 record.
	''' </summary>
	Private VertDatumSelItem As String
	''' <summary>
	''' Three-character position identifier cut from characters 5 to 7 of the chosen
	''' CbActivePosition item, with underscores turned into blanks; it is written right after the
	''' line name in every event record.
	''' </summary>
	Private PosSelItem As String
    ''' <summary>
    ''' One-letter code picked from the CbPosCode index in BtExport_Click; it opens every event
    ''' record.
    ''' </summary>
    Private PosCode As String
    ''' <summary>
    ''' Full text of the chosen CbPosCode item, written as the value of the H0800 record.
    ''' </summary>
    Private PosDescr As String
    ''' <summary>
    ''' Header line prefix from HdrDef, extended with the leading characters shared by all line
    ''' names when those names are longer than 12 characters; it is written into H0203.
    ''' </summary>
    Private ExpLinePrfx As String
    ''' <summary>
    ''' Ranges of the exported events read from a single input file.
    ''' </summary>
    Private RangeFile() As NavRange
    ''' <summary>
    ''' Ranges of the exported events in a single file.
    ''' </summary>
    Private RangeLine() As NavRange

	''' <summary>
	''' Method to initialize the form.
	''' </summary>
	''' <param name="NavInfo">Array containing the navigation events to be exported.</param>
	''' <param name="Files">Name of the file(s) from which the navigation array has been derived.</param>
	Public Sub New(ByVal NavInfo As navevent(), ByVal Files As String(), ByVal FileRanges As NavRange(), ByVal LineRanges As NavRange())

		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		NavPoints = NavInfo
		InputFiles = Files
        ' Zero or one input file both count as single input, while two or more files give False;
        ' the output mode starts out equal to it and is set again in the Load handler.
        IsSingleInput = Not (Files.Count > 1)
        IsSingleOutput = IsSingleInput
        IsHdrDef = False
        ' Each file range gives inclusive StartIndex and EndIndex positions in NavInfo, and its
        ' Name supplies the output file name for the multi-file export.
        RangeFile = FileRanges
        RangeLine = LineRanges

    End Sub

    ''' <summary>
    ''' With one input, only single-file output can be chosen. With several inputs, multi-file
    ''' output is preselected, but the radio buttons still allow a switch to one file; the matching
    ''' browse button and label are enabled together with each mode.
    ''' </summary>
    Private Sub frmExportP190_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.MoonStar1

        '---- Sets the default values for the file/folder selection.
        If IsSingleInput Then
            IsSingleOutput = True
            RbExportMulti.Enabled = False
            RbExportMulti.Checked = False
            BtSelFolder.Enabled = False
            LbExpFolderName.Enabled = False
            RbExportSingle.Checked = True
            BtDefineFile.Enabled = True
            LbExpFileName.Enabled = True
        Else
            IsSingleOutput = False
            RbExportMulti.Enabled = True
            RbExportMulti.Checked = True
            BtSelFolder.Enabled = True
            LbExpFolderName.Enabled = True
            RbExportSingle.Checked = False
            BtDefineFile.Enabled = False
            LbExpFileName.Enabled = False
        End If

        '---- Retrieve the parameters of the output file name.
        Dim path As String
        Dim SplittedPath() As String
        ReDim SplittedPath(0)
        ' This splits the first input path on the path separator ("\" on Windows) and rebuilds its
        ' folder. For example, "D:\survey\L01\a.nav" gives path "D:\survey\L01\", filetitle "L01"
        ' and filename "a". The path needs at least one separator, or index cnt - 1 is negative.
        SplittedPath = Split(InputFiles(0), IO.Path.DirectorySeparatorChar)
        ' cnt is the last index of the split parts, so SplittedPath(cnt) holds the file name and
        ' SplittedPath(cnt - 1) holds the name of its folder.
        Dim cnt As Integer = SplittedPath.Count - 1
        path = SplittedPath(0)
        For i As Integer = 1 To cnt - 1
            path = path & IO.Path.DirectorySeparatorChar & SplittedPath(i)
        Next
        path &= IO.Path.DirectorySeparatorChar

		Dim filetitle As String
        filetitle = SplittedPath(cnt - 1)

        Dim filename As String
        filename = SplittedPath(cnt)
        ' The name is cut before its last dot, so "a.b.nav" gives "a.b"; the name must contain a
        ' dot, because otherwise InStrRev returns 0 and the length passed to Left is -1.
        filename = Microsoft.VisualBasic.Left(filename, InStrRev(filename, ".") - 1)
        ' With one input, the default file is named after that file; with several inputs, it is
        ' named after the folder of the first one, giving "D:\survey\L01\L01.190" for the example
        ' above.
        If IsSingleInput Then
            LbExpFileName.Text = path & filename & ".190"
        Else
            LbExpFileName.Text = path & filetitle & ".190"
        End If
        LbExpFolderName.Text = path

        '---- Set the default values for the position code and exported position.
        CbPosCode.SelectedIndex = 0

        ' OutputFolder is the starting point of both the save dialog and the folder dialog; after
        ' this, only BtDefineFile_Click changes it.
        OutputFolder = path

	End Sub

    ''' <summary>
    ''' Exits at once on single input, since the Load handler has already fixed the controls. When
    ''' one radio button turns on and the other turns off, both handlers run and each sets
    ''' IsSingleOutput to the same value, so their order does not matter.
    ''' </summary>
    Private Sub RbExportMulti_CheckedChanged(sender As Object, e As EventArgs) Handles RbExportMulti.CheckedChanged

        If IsSingleInput Then Exit Sub

        If RbExportMulti.Checked Then
            IsSingleOutput = False
            BtSelFolder.Enabled = True
            LbExpFolderName.Enabled = True
        Else
            IsSingleOutput = True
            BtSelFolder.Enabled = False
            LbExpFolderName.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the multi-file handler for the file-name button and label, again leaving
    ''' single-input forms untouched.
    ''' </summary>
    Private Sub RbExportSingle_CheckedChanged(sender As Object, e As EventArgs) Handles RbExportSingle.CheckedChanged

        If IsSingleInput Then Exit Sub

        If RbExportSingle.Checked Then
            IsSingleOutput = True
            BtDefineFile.Enabled = True
            LbExpFileName.Enabled = True
        Else
            IsSingleOutput = False
            BtDefineFile.Enabled = False
            LbExpFileName.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Allows the definition of the output file.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtDefineFile_Click(sender As Object, e As EventArgs) Handles BtDefineFile.Click

        ' Opens a save dialog at the current default file. After OK, the chosen file's folder
        ' becomes OutputFolder, rebuilt the same way as in the Load handler, and the full path
        ' goes into LbExpFileName, which the single-file export reads.
        Dim dlg As New SaveFileDialog

        With dlg
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = "190"
            .FileName = LbExpFileName.Text
            ' The "*.*190" pattern matches any extension ending in "190", so it lists both ".190"
            ' and ".p190" files.
            .Filter = "Ukooa P1/90 files (*.190, *.p190)|*.*190"
            .FilterIndex = 1
            .InitialDirectory = OutputFolder
            .OverwritePrompt = True
            .RestoreDirectory = True
            .Title = "Save as ..."
            ' Cancel leaves both the label and OutputFolder unchanged.
            If .ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            Dim path As String

            Dim SplittedPath() As String
            ReDim SplittedPath(0)
            SplittedPath = Split(.FileName, IO.Path.DirectorySeparatorChar)
            Dim cnt As Integer = SplittedPath.Count - 1
            path = SplittedPath(0)
            For i As Integer = 1 To cnt - 1
                path = path & IO.Path.DirectorySeparatorChar & SplittedPath(i)
            Next
            ' A choice of "E:\out\L01.190" gives OutputFolder "E:\out\", with the trailing
            ' separator that the Load handler also keeps.
            OutputFolder = path & IO.Path.DirectorySeparatorChar

            LbExpFileName.Text = .FileName
        End With

    End Sub

    ''' <summary>
	''' Allows the selection of the destination folder.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	Private Sub BtSelFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSelFolder.Click

        ' The chosen folder goes only into LbExpFolderName, whose text the multi-file export
        ' reads. OutputFolder is not updated, so the next folder or save dialog opens at the
        ' earlier folder.
        Dim FolderBrowser As New FolderBrowserDialog

        '---- Show the FolderBrowserDialog.
        With FolderBrowser
            .Description = "Select the destination folder"
            .SelectedPath = OutputFolder
            .ShowNewFolderButton = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                LbExpFolderName.Text = .SelectedPath
            End If
        End With

    End Sub

    ''' <summary>
    ''' Checks that a header exists, turns the form choices into the shared export fields, works out
    ''' how many leading characters to cut from the line names, and then writes one file or one file
    ''' per input range.
    ''' </summary>
    Private Sub BtExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtExport.Click

        ' Number of leading characters removed from every line name; it stays 0 when no name is
        ' longer than 12 characters.
        Dim LineLeftCut As Integer

        ' The active position and vertical datum lists are filled by the header definition.
        If Not IsHdrDef Then
            MessageBox.Show("Please define the header before the export.")
            Exit Sub
        End If

        '---- Position Code and Description.
        Select Case CbPosCode.SelectedIndex
            ' Indexes 0 to 7 map to fixed letters in list order, and any other index gives "Z".
            Case 0
                PosCode = "S"
            Case 1
                PosCode = "G"
            Case 2
                PosCode = "Q"
            Case 3
                PosCode = "A"
            Case 4
                PosCode = "T"
            Case 5
                PosCode = "C"
            Case 6
                PosCode = "V"
            Case 7
                PosCode = "E"
            Case Else
                PosCode = "Z"
        End Select
        ' PosDescr takes the full item text, while PosCode holds only the single letter.
        PosDescr = CbPosCode.SelectedItem.ToString()

        '---- Select the string from the Vertical Datum Combobox.
        VertDatumSelItem = CbVertDatum.SelectedItem.ToString()

        '---- Remove the Vessel part at the beginning of the string.
        PosSelItem = Microsoft.VisualBasic.Left(CbActivePosition.SelectedItem.ToString, 7)
        ' With items built as in CbActiveVessel_SelectedIndexChanged, "ID: 1__ Name: Vessel
        ' Offset", "ID: 12_ Name: ..." and "ID: 1_3 Name: ..." give "1__", "12_" and "1_3". After
        ' the replace, these become "1  ", "12 " and "1 3". This relies on the ID part filling
        ' exactly characters 5 to 7.
        PosSelItem = Microsoft.VisualBasic.Right(PosSelItem, 3)
        '---- Replace the initial "_" with a blank.
        PosSelItem = Replace(PosSelItem, "_", " ")

        '---- Retrieve the longest line name.
        Dim Maxlen As Integer, MaxChar As String, CheckFlag As Boolean
        MaxChar = Nothing
        CheckFlag = False
        ExpLinePrfx = HdrDef.LinePrfx
        ' Maxlen starts from the first event, so NavPoints must hold at least one event.
        Maxlen = Len(NavPoints(0).RunlineName)
        For i As Integer = 0 To NavPoints.Count - 1
            If Maxlen < Len(NavPoints(i).RunlineName) Then Maxlen = Len(NavPoints(i).RunlineName)
        Next

        ' When no name is longer than 12 characters, every name is written whole: LineLeftCut
        ' stays 0 and ExpLinePrfx is just the header prefix.
        If Maxlen <= 12 Then GoTo Export

        ' Grows a candidate prefix from the first event's name, one character per pass, up to
        ' Maxlen - 11 characters, and stops at the first length where some name differs. For
        ' example, Maxlen 15 needs a 4-character prefix, so i runs from 0 to 3; if all names start
        ' with "AB12", MaxChar ends as "AB12" and the longest name keeps 11 characters. A name
        ' shorter than the candidate also counts as different, so after a pass every name is at
        ' least LineLeftCut long.
        For i As Integer = 0 To Maxlen - 12
            MaxChar = Microsoft.VisualBasic.Left(NavPoints(0).RunlineName, i + 1)
            For j As Integer = 0 To NavPoints.Count - 1
                If MaxChar <> Microsoft.VisualBasic.Left(NavPoints(j).RunlineName, i + 1) Then
                    CheckFlag = True
                    Exit For
                End If
            Next
            If CheckFlag Then Exit For
        Next

        ' The names do not share the Maxlen - 11 leading characters needed, so the export stops
        ' before any file is opened.
        If CheckFlag Then
            MessageBox.Show("Line name too long for the format, and is impossible to calculate a prefix long enough." _
                            + vbNewLine + "Please check the line names and try again later.")
            Exit Sub
        Else
            ' This export's H0203 is the header definition's line prefix followed by this prefix,
            ' and its length becomes the number of characters cut from every event's name.
            ExpLinePrfx += MaxChar
            LineLeftCut = Len(MaxChar)
        End If

Export:
        ' Single output writes all events to the path shown in LbExpFileName, using the same
        ' LineLeftCut and prefix that a multi-file export would use.
        If IsSingleOutput Then
            CreateP190File(NavPoints, LbExpFileName.Text, LineLeftCut)
            MessageBox.Show("Export completed!")
        Else
            ' Each range in RangeFile becomes its own file, written in parallel. ForEach returns
            ' only after every range is done, so the message follows the last write. The workers
            ' share NavPoints, HdrDef and the export fields, which nothing changes while they run.
            Parallel.ForEach(Me.RangeFile, _
                             Sub(fr)
                                 ' SubNav copies the inclusive range: StartIndex 100 and EndIndex
                                 ' 149 give 50 events at positions 0 to 49.
                                 Dim SubNav(fr.EndIndex - fr.StartIndex) As navevent
                                 Dim OutFile As String, SubPath As String, tmpStr As String
                                 For i As Integer = 0 To SubNav.Length - 1
                                     SubNav(i) = NavPoints(i + fr.StartIndex)
                                 Next
                                 ' A separator is added only when the folder text lacks a trailing
                                 ' separator, as in "D:\out" versus "C:\".
                                 SubPath = If(Microsoft.VisualBasic.Right(LbExpFolderName.Text, 1) = IO.Path.DirectorySeparatorChar, "", IO.Path.DirectorySeparatorChar.ToString)
                                 '---- Extract name of the source file, change its extension into "190"
                                 '---- and add it to the destination path.
                                 tmpStr = fr.Name.Substring(0, fr.Name.LastIndexOf("."c)) + ".190"
                                 ' A range named "L01.nav" and the folder "D:\out" give
                                 ' "D:\out\L01.190". Two ranges whose names agree up to the last
                                 ' dot map to the same output path.
                                 OutFile = LbExpFolderName.Text + SubPath + tmpStr

                                 CreateP190File(SubNav, OutFile, LineLeftCut)
                             End Sub)

            MessageBox.Show("Export completed!")

        End If

    End Sub

    ''' <summary>
    ''' Writes one P1/90 file: the header records come from HdrDef and the export fields, followed
    ''' by one record per element of NavPnt, with LineLeftCut characters removed from the front of
    ''' each line name. The StreamWriter replaces any existing file, and the Using block closes it
    ''' even if a write throws.
    ''' </summary>
    Private Sub CreateP190File(NavPnt() As navevent, ExpFile As String, LineLeftCut As Integer)

        '---- Define the number of events to be exported.
        Dim CntEvent As Integer
        ' CntEvent holds the last index, not the count; an empty array gives -1, so the event loop
        ' writes nothing.
        CntEvent = NavPnt.Count - 1

        '---- Declare two temporary variables for tracking the number of events and for writing.
        Dim cntr As Integer, tmpStr As String

        Using srwr As StreamWriter = New StreamWriter(ExpFile)

        ' Most header records are a 32-character label column followed by a value padded to 48
        ' characters, for 80 characters in all. PadRight and PadLeft only add blanks, so a value
        ' longer than its field makes the line longer instead of being cut.
        With HdrDef
            '---- H0100:
            srwr.WriteLine("H0100 SURVEY AREA               " & Format(.SrvArea, "").PadRight(48))

            '---- H0101:
            srwr.WriteLine("H0101 SURVEY DETAILS            " & Format(.SrvDetail, "").PadRight(48))

            '---- H0102:
            '---- H0103:
            '---- H0104:
            For vslID As Integer = 0 To .Vsls.Count - 1
                ' Vessel numbers in H0102 to H0104 are 1-based positions in Vsls. Source and
                ' streamer numbers are 1-based positions within their vessel; for example, the
                ' second source of the first vessel writes "   1   2".
                tmpStr = Format("H0102 VESSEL DETAILS", "").PadRight(32) & Format(.Vsls(vslID).VesselName, "").PadRight(24)
                tmpStr += Format(vslID + 1, "").PadLeft(4) & "                "
                srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                For i As Integer = 0 To .Vsls(vslID).Sources.Count - 1
                    tmpStr = Format("H0103 SOURCE DETAILS", "").PadRight(32) & Format(.Vsls(vslID).Sources(i), "").PadRight(24)
                    tmpStr += Format(vslID + 1, "").PadLeft(4) & Format(i + 1, "").PadLeft(4) & "            "
                    srwr.WriteLine(Format(tmpStr, "").PadRight(80))
                Next

                For i As Integer = 0 To .Vsls(vslID).Streamers.Count - 1
                    tmpStr = Format("H0104 STREAMER DETAILS", "").PadRight(32) & Format(.Vsls(vslID).Streamers(i), "").PadRight(24)
                    ' In streamer records the source column is left blank, and the streamer number
                    ' is written twice in two 4-column fields.
                    tmpStr += Format(vslID + 1, "").PadLeft(4) & "    " & Format(i + 1, "").PadLeft(4)
                    tmpStr += Format(i + 1, "").PadLeft(4) & "    "
                    srwr.WriteLine(Format(tmpStr, "").PadRight(80))
                Next
            Next

            '---- H0200:
            srwr.WriteLine("H0200 DATE OF SURVEY            " & Format(.SrvDate, "yyyy-MM-dd").PadRight(48))

            '---- H0201:
            srwr.WriteLine("H0201 TAPE DATE (D.M.Y.)        " & Format(.TapeDate, "dd.MM.yy").PadRight(48))

            '---- H0202:
            srwr.WriteLine("H0202 TAPE VERSION              " & Format(.TapeVrs, "").PadRight(48))

            '---- H0203:
            srwr.WriteLine("H0203 LINE PREFIX               " & Format(ExpLinePrfx, "").PadRight(48))

            '---- H0300 - H0600:
            srwr.WriteLine("H0300 CLIENT                    " & Format(.DetClt, "").PadRight(48))
            srwr.WriteLine("H0400 GEOPHYSICAL CONTRACTOR    " & Format(.DetGeo, "").PadRight(48))
            srwr.WriteLine("H0500 POSITIONING CONTRACTOR    " & Format(.DetPos, "").PadRight(48))
            srwr.WriteLine("H0600 POSITIONING PROCESSING    " & Format(.DetPrc, "").PadRight(48))

            '---- H0700:
            srwr.WriteLine("H0700 POSITIONING SYSTEM        " & Format(.DscrPosSys, "").PadRight(48))

            '---- H0800:
            srwr.WriteLine("H0800 SHOTPOINT POSITION        " & Format(PosDescr, "").PadRight(48))

            '---- H09**: 
            For oftCount As Integer = 0 To .Ofts.Count - 1
                ' Offset records are numbered by their position in Ofts, starting at 00, so the
                ' third offset is "H0902". The record then holds a 25-column name, a 4-column
                ' vessel ID, "1" for polar or "2" otherwise, and two values in "00000.00" form,
                ' such as 12.5 written as "00012.50".
                tmpStr = "H09" & Format(oftCount, "00") & " " & Format(.Ofts(oftCount).OffsetName, "").PadRight(25) & " "
                tmpStr += Format(.Ofts(oftCount).VesselID, "").PadLeft(4)
                tmpStr += If(.Ofts(oftCount).IsPolar, "   1", "   2")
                tmpStr += Format(.Ofts(oftCount).X_Range, "00000.00")
                tmpStr += Format(.Ofts(oftCount).Y_Angle, "00000.00")
                srwr.WriteLine(Format(tmpStr, "").PadRight(80))
            Next

            '---- H1000:
            srwr.WriteLine("H1000 CLOCK TIME                " & Format(.GmtSft, "").PadRight(48))

            '---- H1100 - H1300 PLACEHOLDER.

            '---- H1400:
            tmpStr = "H1400 GEODETIC DATUM SURVEYED   "
            ' The datum name is cut to 12 characters so the ellipsoid columns stay in place. A
            ' semi-major axis of 6378137 becomes "6378137.000", right-aligned in 12 columns, and
            ' an inverse flattening of 298.257223563 becomes "0298.2572236".
            tmpStr += Format(If(Len(.SrvSft.DatumName) > 12, Microsoft.VisualBasic.Left(.SrvSft.DatumName, 12), .SrvSft.DatumName), "").PadRight(12)
            tmpStr += Format(.SrvEll.Name, "").PadRight(12) & Format(.SrvEll.SemiMayorAxis, "0.000").PadLeft(12)
            tmpStr += Format(.SrvEll.InvFlattening, "0000.0000000")
            srwr.WriteLine(Format(tmpStr, "").PadRight(80))

            ' Shifts get 1 decimal and rotations 3 decimals, each in a 6-column field; the scale
            ' value gets 7 decimals in 10 columns.
            tmpStr = "H1401 TRANSFORMATION PARAMETER  " & FormatNumber(.SrvSft.DeltaX, 1).PadLeft(6)
            tmpStr += FormatNumber(.SrvSft.DeltaY, 1).PadLeft(6)
            tmpStr += FormatNumber(.SrvSft.DeltaZ, 1).PadLeft(6)
            tmpStr += FormatNumber(.SrvSft.RotationXsec, 3).PadLeft(6)
            tmpStr += FormatNumber(.SrvSft.RotationYsec, 3).PadLeft(6)
            tmpStr += FormatNumber(.SrvSft.RotationZsec, 3).PadLeft(6)
            tmpStr += FormatNumber(.SrvSft.ScaleFactorPPM, 7).PadLeft(10)
            srwr.WriteLine(Format(tmpStr, "").PadRight(80))

            '---- H1500:
            '---- H1600:
            If .UseSecondDatum Then
                tmpStr = "H1500 GEODETIC DATUM AS PLOTTED " & Format(.PrcSft.DatumName, "").PadRight(12)
                tmpStr += Format(.PrcEll.Name, "").PadRight(12)
                ' Unlike H1400, the semi-major axis here is zero-padded to 12 characters, so
                ' 6378137 becomes "06378137.000", and the datum name is not cut.
                tmpStr += Format(.PrcEll.SemiMayorAxis, "00000000.000")
                tmpStr += Format(.PrcEll.InvFlattening, "0000.0000000")
                srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                tmpStr = "H1501 TRANSFORMATION PARAMETER  " & FormatNumber(.PrcSft.DeltaX, 1).PadLeft(6)
                tmpStr += FormatNumber(.PrcSft.DeltaY, 1).PadLeft(6)
                tmpStr += FormatNumber(.PrcSft.DeltaZ, 1).PadLeft(6)
                tmpStr += FormatNumber(.PrcSft.RotationXsec, 3).PadLeft(6)
                tmpStr += FormatNumber(.PrcSft.RotationYsec, 3).PadLeft(6)
                tmpStr += FormatNumber(.PrcSft.RotationZsec, 3).PadLeft(6)
                tmpStr += FormatNumber(.PrcSft.ScaleFactorPPM, 7).PadLeft(10)
                srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                tmpStr = "H1600 TRANSFORMATION PARAMETER  " & FormatNumber(.SrvPrctSft.DeltaX, 1).PadLeft(6)
                tmpStr += FormatNumber(.SrvPrctSft.DeltaY, 1).PadLeft(6)
                tmpStr += FormatNumber(.SrvPrctSft.DeltaZ, 1).PadLeft(6)
                tmpStr += FormatNumber(.SrvPrctSft.RotationXsec, 3).PadLeft(6)
                tmpStr += FormatNumber(.SrvPrctSft.RotationYsec, 3).PadLeft(6)
                tmpStr += FormatNumber(.SrvPrctSft.RotationZsec, 3).PadLeft(6)
                tmpStr += FormatNumber(.SrvPrctSft.ScaleFactorPPM, 7).PadLeft(10)
                srwr.WriteLine(Format(tmpStr, "").PadRight(80))
            End If

            '---- H1700:
            tmpStr = "H1700 VERTICAL DATUM            "
            ' Only the first three characters of the chosen vertical datum item are written,
            ' padded to 24 columns.
            tmpStr += Format(Microsoft.VisualBasic.Left(VertDatumSelItem, 3), "").PadRight(24)
            srwr.WriteLine(Format(tmpStr, "").PadRight(80))

            '---- H2000:
            tmpStr = Format("H2000 GRID UNIT", "").PadRight(32) & "1" &
                     Format("Metre", "").PadRight(24) &
                     Format(1, "").PadLeft(15)  '---- Length.
            srwr.WriteLine(Format(tmpStr, "").PadRight(80))

            '---- H2001:
            tmpStr = Format("H2001 HEIGHT UNIT", "").PadRight(32) & "1" &
                     Format("Metre", "").PadRight(24) &
                     Format(1, "").PadLeft(15)  '---- Length.
            srwr.WriteLine(Format(tmpStr, "").PadRight(80))

            '---- H2002:
            tmpStr = Format("H2002 ANGULAR UNIT", "").PadRight(32) & "1" &
                     Format("Degree", "").PadRight(24)
            srwr.WriteLine(Format(tmpStr, "").PadRight(80))

            ' The projection records describe the projection used for the event coordinates below:
            ' the processing projection when there is a second datum, the survey projection
            ' otherwise. A Method other than the five listed writes no projection records, and
            ' these records follow H2002 in the file.
            If .UseSecondDatum Then
                Select Case .PrcPrj.Method
                    ' UTM writes code 001 for the northern or 002 for the southern hemisphere, the
                    ' zone followed by "North" or "South", and the central meridian; it writes no
                    ' origin or scale records.
                    Case "UTM"     'UTM projection
                        tmpStr = Format("H1800 PROJECTION", "").PadRight(32)
                        If .PrcPrj.IsNorthHemisphere Then
                            tmpStr += " 001" & Format(.PrcPrj.Name, "").PadRight(44)
                        Else
                            tmpStr += " 002" & Format(.PrcPrj.Name, "").PadRight(44)
                        End If
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H1900 ZONE", "").PadRight(32) & .PrcPrj.UTMzone & " "
                        If .PrcPrj.IsNorthHemisphere Then tmpStr += "North" Else tmpStr += "South"
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2200 CENTRAL MERIDIAN", "").PadRight(32)
                        ' In every FormatDMS call the last argument is True for a latitude and
                        ' False for a longitude; header angles pass 3 where the event positions
                        ' pass 2.
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                    ' Transverse Mercator (003) writes the central meridian, the grid origin, the
                    ' false coordinates, the scale factor and the scale factor origin; both origin
                    ' records use LatOrigin and LongOrigin.
                    Case "TMerc"    'Transverse Mercator
                        tmpStr = Format("H1800 PROJECTION", "").PadRight(32)
                        tmpStr += " 003" & Format(.PrcPrj.Name, "").PadRight(44)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2200 CENTRAL MERIDIAN", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2301 GRID ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2302 GRID COORDINATE AT ORIGIN", "").PadRight(32)
                        ' FormatNumber is called with a leading zero, no parentheses and no digit
                        ' grouping, so a false easting of 500000 becomes "500000.00",
                        ' right-aligned in 11 columns and followed by "E".
                        tmpStr += FormatNumber(.PrcPrj.FalseEasting, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "E"
                        tmpStr += FormatNumber(.PrcPrj.FalseNorthing, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "N"
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2401 SCALE FACTOR", "").PadRight(32)
                        ' The scale factor gets 10 decimals in 12 columns, so 0.9996 fills the
                        ' field exactly as "0.9996000000".
                        tmpStr += FormatNumber(.PrcPrj.OriginScale, 10, TriState.True, TriState.False, TriState.False).PadLeft(12)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2402 SCALE FACTOR ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                    ' Mercator (007) writes the same records as Transverse Mercator, except the
                    ' central meridian.
                    Case "Merc"    'Mercator 1SP
                        tmpStr = Format("H1800 PROJECTION", "").PadRight(32)
                        tmpStr += " 007" & Format(.PrcPrj.Name, "").PadRight(44)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2301 GRID ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2302 GRID COORDINATE AT ORIGIN", "").PadRight(32)
                        tmpStr += FormatNumber(.PrcPrj.FalseEasting, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "E"
                        tmpStr += FormatNumber(.PrcPrj.FalseNorthing, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "N"
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2401 SCALE FACTOR", "").PadRight(32)
                        tmpStr += FormatNumber(.PrcPrj.OriginScale, 10, TriState.True, TriState.False, TriState.False).PadLeft(12)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2402 SCALE FACTOR ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                    ' LCC1 (005) writes a single standard parallel taken from FirstParallel, while
                    ' LCC2 (006) writes FirstParallel and SecondParallel; the other records match
                    ' Transverse Mercator.
                    Case "LCC1"    'Lambert Conic Conformal 1SP
                        tmpStr = Format("H1800 PROJECTION", "").PadRight(32)
                        tmpStr += " 005" & Format(.PrcPrj.Name, "").PadRight(44)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2100 STANDARD PARALLELS", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.FirstParallel, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2200 CENTRAL MERIDIAN", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2301 GRID ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2302 GRID COORDINATE AT ORIGIN", "").PadRight(32)
                        tmpStr += FormatNumber(.PrcPrj.FalseEasting, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "E"
                        tmpStr += FormatNumber(.PrcPrj.FalseNorthing, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "N"
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2401 SCALE FACTOR", "").PadRight(32)
                        tmpStr += FormatNumber(.PrcPrj.OriginScale, 10, TriState.True, TriState.False, TriState.False).PadLeft(12)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2402 SCALE FACTOR ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                    Case "LCC2"    'Lambert Conic Conformal 2SP
                        tmpStr = Format("H1800 PROJECTION", "").PadRight(32)
                        tmpStr += " 006" & Format(.PrcPrj.Name, "").PadRight(44)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2100 STANDARD PARALLELS", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.FirstParallel, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.PrcPrj.SecondParallel, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2200 CENTRAL MERIDIAN", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2301 GRID ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2302 GRID COORDINATE AT ORIGIN", "").PadRight(32)
                        tmpStr += FormatNumber(.PrcPrj.FalseEasting, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "E"
                        tmpStr += FormatNumber(.PrcPrj.FalseNorthing, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "N"
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2401 SCALE FACTOR", "").PadRight(32)
                        tmpStr += FormatNumber(.PrcPrj.OriginScale, 10, TriState.True, TriState.False, TriState.False).PadLeft(12)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2402 SCALE FACTOR ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.PrcPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.PrcPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))
                End Select
            Else
                ' Same codes and record layout as the processing branch above, but filled from
                ' SrvPrj.
                Select Case .SrvPrj.Method
                    Case "UTM"     'UTM projection
                        tmpStr = Format("H1800 PROJECTION", "").PadRight(32)
                        If .SrvPrj.IsNorthHemisphere Then
                            tmpStr += " 001" & Format(.SrvPrj.Name, "").PadRight(44)
                        Else
                            tmpStr += " 002" & Format(.SrvPrj.Name, "").PadRight(44)
                        End If
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H1900 ZONE", "").PadRight(32) & .SrvPrj.UTMzone & " "
                        If .SrvPrj.IsNorthHemisphere Then tmpStr += "North" Else tmpStr += "South"
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2200 CENTRAL MERIDIAN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                    Case "TMerc"    'Transverse Mercator
                        tmpStr = Format("H1800 PROJECTION", "").PadRight(32)
                        tmpStr += " 003" & Format(.SrvPrj.Name, "").PadRight(44)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2200 CENTRAL MERIDIAN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2301 GRID ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2302 GRID COORDINATE AT ORIGIN", "").PadRight(32)
                        tmpStr += FormatNumber(.SrvPrj.FalseEasting, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "E"
                        tmpStr += FormatNumber(.SrvPrj.FalseNorthing, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "N"
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2401 SCALE FACTOR", "").PadRight(32)
                        tmpStr += FormatNumber(.SrvPrj.OriginScale, 10, TriState.True, TriState.False, TriState.False).PadLeft(12)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2402 SCALE FACTOR ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                    Case "Merc"    'Mercator 1SP
                        tmpStr = Format("H1800 PROJECTION", "").PadRight(32)
                        tmpStr += " 007" & Format(.SrvPrj.Name, "").PadRight(44)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2301 GRID ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2302 GRID COORDINATE AT ORIGIN", "").PadRight(32)
                        tmpStr += FormatNumber(.SrvPrj.FalseEasting, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "E"
                        tmpStr += FormatNumber(.SrvPrj.FalseNorthing, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "N"
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2401 SCALE FACTOR", "").PadRight(32)
                        tmpStr += FormatNumber(.SrvPrj.OriginScale, 10, TriState.True, TriState.False, TriState.False).PadLeft(12)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2402 SCALE FACTOR ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                    Case "LCC1"    'Lambert Conic Conformal 1SP
                        tmpStr = Format("H1800 PROJECTION", "").PadRight(32)
                        tmpStr += " 005" & Format(.SrvPrj.Name, "").PadRight(44)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2100 STANDARD PARALLELS", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.FirstParallel, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2200 CENTRAL MERIDIAN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2301 GRID ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2302 GRID COORDINATE AT ORIGIN", "").PadRight(32)
                        tmpStr += FormatNumber(.SrvPrj.FalseEasting, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "E"
                        tmpStr += FormatNumber(.SrvPrj.FalseNorthing, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "N"
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2401 SCALE FACTOR", "").PadRight(32)
                        tmpStr += FormatNumber(.SrvPrj.OriginScale, 10, TriState.True, TriState.False, TriState.False).PadLeft(12)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2402 SCALE FACTOR ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                    Case "LCC2" ' Lambert Conic Conformal 2SP
                        tmpStr = Format("H1800 PROJECTION", "").PadRight(32)
                        tmpStr += " 006" & Format(.SrvPrj.Name, "").PadRight(44)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2100 STANDARD PARALLELS", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.FirstParallel, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.SrvPrj.SecondParallel, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2200 CENTRAL MERIDIAN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2301 GRID ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2302 GRID COORDINATE AT ORIGIN", "").PadRight(32)
                        tmpStr += FormatNumber(.SrvPrj.FalseEasting, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "E"
                        tmpStr += FormatNumber(.SrvPrj.FalseNorthing, 2, TriState.True, TriState.False, TriState.False).PadLeft(11) & "N"
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2401 SCALE FACTOR", "").PadRight(32)
                        tmpStr += FormatNumber(.SrvPrj.OriginScale, 10, TriState.True, TriState.False, TriState.False).PadLeft(12)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))

                        tmpStr = Format("H2402 SCALE FACTOR ORIGIN", "").PadRight(32)
                        tmpStr += FormatDMS(.SrvPrj.LatOrigin, DmsFormat.Extended, DmsSign.Letter, 3, True).PadLeft(20)
                        tmpStr += FormatDMS(.SrvPrj.LongOrigin, DmsFormat.Extended, DmsSign.Letter, 3, False).PadLeft(20)
                        srwr.WriteLine(Format(tmpStr, "").PadRight(80))
                End Select
            End If
        End With

Export:
        '---- Export the navigation data.
        For iEvent As Integer = 0 To CntEvent
            ' Each event record holds PosCode and the shortened line name padded to 16 columns,
            ' then PosSelItem, the fix number in 6 columns, latitude (10), longitude (11), easting
            ' and northing (9 each), depth (6) and the time. For example, PosCode "S" with name
            ' "AB12345" and no cut gives "SAB12345" followed by 8 blanks. These records are not
            ' padded to 80 characters.
            tmpStr = PosCode
            ' Right keeps Len - LineLeftCut characters; the prefix check in BtExport_Click ensures
            ' that every name is at least LineLeftCut long.
            tmpStr += Microsoft.VisualBasic.Right(NavPnt(iEvent).RunlineName, Len(NavPnt(iEvent).RunlineName) - LineLeftCut)
            tmpStr = Format(tmpStr, "").PadRight(16)

            tmpStr += PosSelItem
            tmpStr += Format(NavPnt(iEvent).Fix, "").PadLeft(6)

            ' Grid coordinates are converted to geographic ones with the same ellipsoid and
            ' projection that the header describes. The result is read with Y as the latitude and
            ' X as the longitude.
            Dim TmpP3D As jaktools.Point3D
            TmpP3D.X = NavPnt(iEvent).X
            TmpP3D.Y = NavPnt(iEvent).Y
            TmpP3D.Z = NavPnt(iEvent).Z
            Dim tmpP3D_2 As jaktools.Point3D
            If HdrDef.UseSecondDatum Then
                tmpP3D_2 = jaktools.GeoFunction.EN2LL(HdrDef.PrcEll, HdrDef.PrcPrj, TmpP3D)
            Else
                tmpP3D_2 = jaktools.GeoFunction.EN2LL(HdrDef.SrvEll, HdrDef.SrvPrj, TmpP3D)
            End If

            tmpStr += FormatDMS(tmpP3D_2.Y, DmsFormat.Extended, DmsSign.Letter, 2, True).PadLeft(10)
            tmpStr += FormatDMS(tmpP3D_2.X, DmsFormat.Extended, DmsSign.Letter, 2, False).PadLeft(11)
            ' Easting and northing get one decimal and no digit grouping in 9 columns, so
            ' 512345.67 becomes " 512345.7"; a wider value pushes the later fields to the right.
            tmpStr += FormatNumber(NavPnt(iEvent).X, 1, TriState.True, TriState.False, TriState.False).PadLeft(9)
            tmpStr += FormatNumber(NavPnt(iEvent).Y, 1, TriState.True, TriState.False, TriState.False).PadLeft(9)
            ' Depth is written as a positive value with one decimal; a non-finite Z writes "
            ' 0.0" in the same 6 columns, so the time field keeps its position.
            If jaktools.EMath.IsFinite(NavPnt(iEvent).Z) Then
                tmpStr += FormatNumber(Math.Abs(NavPnt(iEvent).Z), 1, TriState.True, TriState.False, TriState.False).PadLeft(6)
            Else
                tmpStr += "   0.0"
            End If

            tmpStr += Func_P190.FormatJulianDate(NavPnt(iEvent).Time)
            tmpStr += " "

            srwr.WriteLine(tmpStr)
        Next

        End Using

    End Sub

    Private Sub BtDefineHead_Click(sender As Object, e As EventArgs) Handles BtDefineHead.Click

        Dim frmP190Def As New frmDefineP190Header(HdrDef, HeaderXml)
        ' The header dialog starts from the current definition and file; Cancel leaves HdrDef,
        ' HeaderXml and the export lock unchanged.
        If frmP190Def.ShowDialog <> DialogResult.OK Then Exit Sub
        HdrDef = frmP190Def.HeaderDefinition
        HeaderXml = frmP190Def.HeaderFile
        LbHeadDefFile.Text = HeaderXml
        IsHdrDef = True

        ' Vessel items are numbered from 1. After the Clear, setting SelectedIndex to 0 changes
        ' the selection, which runs CbActiveVessel_SelectedIndexChanged and rebuilds
        ' CbActivePosition for the first vessel; the header must hold at least one vessel.
        CbActiveVessel.Items.Clear()
        For i As Integer = 0 To HdrDef.Vsls.Count - 1
            CbActiveVessel.Items.Add("ID: " & i + 1 & " Name: " & HdrDef.Vsls(i).VesselName)
        Next
        CbActiveVessel.SelectedIndex = 0
        CbActivePosition.SelectedIndex = 0

        ' The position code and vertical datum are reset to fixed defaults each time a header is
        ' accepted.
        CbPosCode.SelectedIndex = 0
        CbVertDatum.SelectedIndex = 2

    End Sub

    ''' <summary>
    ''' Rebuilds the position list for the chosen vessel: first the vessel offset, then its sources,
    ''' then its streamers. The ID texts are built so that characters 5 to 7 form the code
    ''' BtExport_Click reads: "1__" for vessel 1, "12_" for its second source and "1_2" for its
    ''' second streamer.
    ''' </summary>
    Private Sub CbActiveVessel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbActiveVessel.SelectedIndexChanged

        CbActivePosition.Items.Clear()

        CbActivePosition.Items.Add("ID: " & CbActiveVessel.SelectedIndex + 1 & "__ Name: Vessel Offset")
        For i As Integer = 0 To HdrDef.Vsls(CbActiveVessel.SelectedIndex).Sources.Count - 1
            ' The & operator binds more loosely than +, so the vessel and source numbers are each
            ' computed first and then joined as text; vessel 1 and source 2 give "12".
            CbActivePosition.Items.Add("ID: " & CbActiveVessel.SelectedIndex + 1 & i + 1 & "_ Name: " & HdrDef.Vsls(CbActiveVessel.SelectedIndex).Sources(i))
        Next
        For i As Integer = 0 To HdrDef.Vsls(CbActiveVessel.SelectedIndex).Streamers.Count - 1
            CbActivePosition.Items.Add("ID: " & CbActiveVessel.SelectedIndex + 1 & "_" & i + 1 & " Name: " & HdrDef.Vsls(CbActiveVessel.SelectedIndex).Streamers(i))
        Next
        ' Leaves the vessel offset selected after every rebuild.
        CbActivePosition.SelectedIndex = 0

    End Sub

End Class

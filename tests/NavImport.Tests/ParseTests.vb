Imports System.Globalization

''' <summary>Choosing and parsing the input: delimited text and UKOOA P1/90, and the rules they use.</summary>
Public Class ParseTests

    ''' <summary>
    ''' Parses files through "Parse input file" and the dialogs it opens, as a user does. With
    ''' parseError the "PARSE ERROR" message the run ends with is answered.
    ''' </summary>
    Friend Shared Sub ParseCsv(input As String, Optional directoryExt As String = Nothing, Optional nameColumn As Boolean = True, Optional parseError As Boolean = False)
        ' Drives the main form on the UI thread. RB1 selects a single file and RB2 a directory
        ' filtered by directoryExt.
        Dim f As frmMain = Ui.Main()
        Ui.Run(Sub()
                   If directoryExt Is Nothing Then
                       f.RB1.Checked = True
                   Else
                       f.RB2.Checked = True
                       f.CBFext.Text = directoryExt
                   End If
                   f.TBin.Text = input
                   f.BTparse.Enabled = True
                   ' Lpoints is reset to "---" so the final wait can tell that a new parse has
                   ' finished and updated it.
                   f.Lpoints.Text = "---"
               End Sub)
        ' The parse button opens the parse dialog, so the click is posted and the dialog awaited.
        Ui.Post(Sub() f.BTparse.PerformClick())
        Dim p As frmParse = Ui.WaitForm(Of frmParse)()
        Ui.Run(Sub()
                   ' These column assignments are fixed, so every CSV these tests parse must
                   ' follow this column order.
                   p.CBdel.SelectedIndex = 0
                   p.BTview.PerformClick()
                   p.CB1.SelectedItem = "Column 3"
                   p.CB2.SelectedItem = "Column 4"
                   p.CB3.SelectedItem = "Column 5"
                   p.CB4.SelectedItem = "Column 2"
                   If nameColumn Then p.CB5.SelectedItem = "Column 1"
                   p.CBdatetime.SelectedItem = "Column 6"
               End Sub)
        Ui.Post(Sub() p.BTdatetime.PerformClick())
        Dim d As frmDateTimeFormat = Ui.WaitForm(Of frmDateTimeFormat)()
        Ui.Run(Sub()
                   d.TextBox1.Text = "yyyy-MM-dd HH:mm:ss"
                   ' The format is parsed before OK so that the chosen date-time format is checked
                   ' against the data.
                   d.BTparse.PerformClick()
                   d.ButtonOK.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not d.Visible)
        If nameColumn Then
            Ui.Run(Sub() p.BTok.PerformClick())
        Else
            ' "No NAME selected, continue?" is answered Yes.
            Ui.Post(Sub() p.BTok.PerformClick())
            Ui.AnswerMessageBox(DialogResult.Yes)
        End If
        ' The error message must be answered before the wait below, which otherwise would not see
        ' the worker finish.
        If parseError Then Assert.Equal("PARSE ERROR", Ui.AnswerMessageBox(DialogResult.OK))
        ' Completion needs all four: the dialog is hidden, the worker is idle, the parse button is
        ' enabled again and the point count has changed from "---".
        Ui.WaitFor(Function() Not p.Visible AndAlso Not f.BGW2.IsBusy AndAlso f.BTparse.Enabled AndAlso f.Lpoints.Text <> "---")
    End Sub

    ''' <summary>Parses a P1/90 file through "Parse input file" and its dialog (survey year 2024).</summary>
    Friend Shared Sub ParseP190(file As String, invertDepth As Boolean)
        Dim f As frmMain = Ui.Main()
        Ui.Run(Sub()
                   f.RB1.Checked = True
                   f.TBin.Text = file
                   f.BTparse.Enabled = True
                   f.Lpoints.Text = "---"
               End Sub)
        Ui.Post(Sub() f.BTparse.PerformClick())
        Dim d As dlgP190 = Ui.WaitForm(Of dlgP190)()
        Ui.Run(Sub()
                   ' P1/90 records carry a day of the year but no year, so the year is given in
                   ' the dialog.
                   d.NumYear.Value = 2024
                   d.CbInvertDepth.Checked = invertDepth
                   d.OK_Button.PerformClick()
               End Sub)
        ' This waits for the P1/90 worker instead of the CSV one.
        Ui.WaitFor(Function() Not d.Visible AndAlso Not f.BgwUkooa.IsBusy AndAlso f.BTparse.Enabled AndAlso f.Lpoints.Text <> "---")
    End Sub

    <Fact>
    Public Sub DelimitedFileParsesWithItsLinesPointsAndTimes()
        Dim file As String = TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "track.csv"), 3, 20)
        ' A trailing empty line ends the file.
        IO.File.AppendAllText(file, Environment.NewLine)
        ParseCsv(file)
        Dim f As frmMain = Ui.Main()
        Ui.Run(Sub()
                   Assert.True(f.IsNavParsed)
                   Assert.Equal("1", f.Lfiles.Text)
                   Assert.Equal("3", f.Ltrack.Text)
                   ' 3 lines of 20 give 60 points. The label shows the count and npoints is the
                   ' last index, 59.
                   Assert.Equal("60", f.Lpoints.Text)
                   Assert.Equal(59, f.npoints)
                   Assert.True(f.BTsmooth.Enabled)
                   Assert.True(f.BTreset.Enabled)
                   Assert.Equal("L3", f.navinput(59).line)
                   Assert.Equal(500190, f.navinput(59).X, 3)
                   Assert.Equal(12, f.navinput(59).Z, 3)
                   Assert.Equal(60, f.navinput(59).fix)
                   Assert.Equal(TestData.Start.AddSeconds(59), f.navinput(59).time)
                   Assert.Equal(f.navinput(59).line, f.navsmooth(59).RunlineName)
               End Sub)
        ' A first line of 2 records followed by one of 5.
        IO.File.WriteAllLines(file, IO.File.ReadAllLines(TestData.WriteCsv(file, 2, 5)).Skip(3))
        ParseCsv(file)
        Ui.Run(Sub() Assert.Equal("2", f.Ltrack.Text))
    End Sub

    <Fact>
    Public Sub DirectoryWithoutNameColumnNamesLinesAfterTheBareFileNames()
        Dim dir As String = TestData.NewFolder()
        TestData.WriteCsv(Path.Combine(dir, "A1.csv"), 1, 10)
        TestData.WriteCsv(Path.Combine(dir, "B2.csv"), 1, 10, 11)
        ' This file does not match "*.csv", so only the two CSV files are parsed, giving 2 files
        ' and 20 points.
        IO.File.WriteAllText(Path.Combine(dir, "skip.txt"), "not navigation")
        ParseCsv(dir, "*.csv", nameColumn:=False)
        Dim f As frmMain = Ui.Main()
        Ui.Run(Sub()
                   Assert.Equal("2", f.Lfiles.Text)
                   Assert.Equal(19, f.npoints)
                   ' With no name column, each file's lines are named after its file name, as the
                   ' expected "A1-csv" and "B2-csv" show.
                   Assert.Equal({"A1-csv", "B2-csv"}, f.navinput.Select(Function(p) p.line).Distinct().OrderBy(Function(s) s).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub P190FileParsesEastingNorthingDepthFixAndTime()
        Dim file As String = Path.Combine(TestData.NewFolder(), "survey.p190")
        Dim lines As New List(Of String) From {"H0203 LINE PREFIX               W24"}
        For i As Integer = 0 To 7
            ' Two records are on L1 and six on L2. Record i has easting 500000 + 10·i and fix 101
            ' + i, so the last record is at 500070 with fix 108.
            lines.Add(TestData.P190Record(If(i < 2, "L1", "L2"), 101 + i, 500000 + i * 10, 5761038.2, 12.5, TestData.Start.AddMinutes(i)))
        Next
        ' A trailing empty line must not end or break the parse.
        lines.Add("")
        IO.File.WriteAllLines(file, lines)
        ParseP190(file, True)
        Dim f As frmMain = Ui.Main()
        Ui.Run(Sub()
                   Assert.True(f.IsNavParsed)
                   Assert.Equal(7, f.npoints)
                   Assert.Equal("2", f.Ltrack.Text)
                   ' The H0203 prefix "W24" is put before the record's line name.
                   Assert.Equal("W24L2", f.navinput(7).line)
                   Assert.Equal(500070, f.navinput(7).X, 3)
                   Assert.Equal(5761038.2, f.navinput(7).Y, 3)
                   ' invertDepth is True, so a depth of 12.5 is stored as Z = -12.5.
                   Assert.Equal(-12.5, f.navinput(7).Z, 3)
                   Assert.Equal(108, f.navinput(7).fix)
                   Assert.Equal(TestData.Start.AddMinutes(7), f.navinput(7).time)
               End Sub)
    End Sub

    <Fact>
    Public Sub AFailedParseLeavesNoTrackToSmoothPreviewOrExport()
        Dim f As frmMain = Ui.Main()
        Dim failed = Sub()
                         Ui.Run(Sub()
                                    Assert.False(f.IsNavParsed)
                                    Assert.False(f.BTsmooth.Enabled OrElse f.BTreset.Enabled OrElse f.BTview.Enabled OrElse f.BtExpDGN.Enabled OrElse f.BtExportKml.Enabled)
                                    ' The status picture is compared at one pixel with the failure
                                    ' bitmap from the resources.
                                    Assert.Equal(Global.NavImport.My.Resources.statusfalse.GetPixel(8, 8), DirectCast(f.PB1.Image, Bitmap).GetPixel(8, 8))
                                End Sub)
                     End Sub
        PlotAndSmoothTests.SetPlotPreferences()
        ' A directory whose second file has a line without Y, after a track was parsed.
        ParseCsv(TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "good.csv"), 1, 10))
        Dim dir As String = TestData.NewFolder()
        TestData.WriteCsv(Path.Combine(dir, "A1.csv"), 1, 10)
        Dim bad As String() = IO.File.ReadAllLines(TestData.WriteCsv(Path.Combine(dir, "B2.csv"), 1, 10, 11))
        ' Row 9, the tenth record of the single line, loses its Y value, which leaves two adjacent
        ' commas.
        bad(9) = bad(9).Replace(",5761038.213,", ",,")
        IO.File.WriteAllLines(Path.Combine(dir, "B2.csv"), bad)
        ParseCsv(dir, "*.csv", parseError:=True)
        failed()
        ' A letter inside a number ends the worker without a message.
        ParseCsv(TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "good.csv"), 1, 10))
        Dim file As String = TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "letter.csv"), 1, 10)
        IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace("500050.000", "5000x0.000"))
        ParseCsv(file)
        failed()
    End Sub

    <Fact>
    Public Sub CancellingTheFirstInputChoiceLeavesNothingToParse()
        Dim f As frmMain = Ui.Main()
        Ui.Run(Sub()
                   f.RB1.Checked = True
                   f.TBin.Text = ""
               End Sub)
        Ui.Post(Sub() f.BTin.PerformClick())
        ' The file dialog is answered without a file, so the input stays empty and parsing is not
        ' enabled.
        Ui.AnswerFileDialog()
        Ui.Run(Sub() Assert.False(f.BTparse.Enabled))
    End Sub

    <Fact>
    Public Sub SplittingKeepsEmptyColumnsAndFailsOnlyOnAnEmptyNameColumn()
        Dim cols(99) As String
        Dim last As Integer
        ' Empty fields are kept, and last is the index of the last column: "a,,b," gives four
        ' columns, so last is 3.
        Assert.True(nav_parseInputString(cols, "a,,b,", ",", 99, last))
        Assert.Equal(3, last)
        Assert.Equal({"a", "", "b", ""}, cols.Take(4).ToArray())
        Assert.True(nav_parseInputString(cols, "L1;5", ";", 0, last))
        ' With the name column at index 0, an empty first field makes the split fail; a non-empty
        ' one passes.
        Assert.False(nav_parseInputString(cols, ";5", ";", 0, last))
    End Sub

    <Fact>
    Public Sub JulianDayTakesLeapYearsIntoAccountAndRejectsImpossibleDays()
        Dim d As Date
        ' In the leap year 2024, day 60 is 31 + 29, so it falls on 29 February, while in 2023 day
        ' 60 is 1 March.
        Assert.True(Func_P190.ConvJulDay(2024, 60, "093015", d))
        Assert.Equal(New Date(2024, 2, 29, 9, 30, 15), d)
        Assert.True(Func_P190.ConvJulDay(2023, 60, "000000", d))
        Assert.Equal(New Date(2023, 3, 1), d)
        Assert.True(Func_P190.ConvJulDay(2023, 365, "235959", d))
        Assert.Equal(New Date(2023, 12, 31, 23, 59, 59), d)
        ' 2023 has 365 days, so day 366 is rejected.
        Assert.False(Func_P190.ConvJulDay(2023, 366, "000000", d))
        ' 1 March 2024 is day 31 + 29 + 1 = 61, written as three digits before the time "093015".
        Assert.Equal("061093015", Func_P190.FormatJulianDate(New Date(2024, 3, 1, 9, 30, 15)))
    End Sub

End Class

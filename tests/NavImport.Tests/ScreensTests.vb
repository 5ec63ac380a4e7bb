Imports System.Globalization

''' <summary>
''' Screens from another version that the main form does not open: the profile view and the CSV
''' and Coda exports, opened as their constructors ask, on a track the program parsed.
''' </summary>
Public Class ScreensTests

    <Fact>
    Public Sub ProfileViewShowsTheTrackAndFlipsItsBackground()
        ' Two lines of 20 fixes, at northings 5761038.213 and 5761138.213.
        ParseTests.ParseCsv(TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "pv.csv"), 2, 20))
        PlotAndSmoothTests.SetPlotPreferences(Sub(p)
                                                  p.CBTplot.Text = "Line"
                                                  p.NTcolor.Value = 3
                                                  ' The symbol settings give a cross every second fix,
                                                  ' size 5, in colour slot 4; the track is a line in
                                                  ' slot 3.
                                                  p.CBSenable.Checked = True
                                                  p.CBSplot.Text = "Cross"
                                                  p.NSstep.Value = 2
                                                  p.TBSsize.Text = "5"
                                                  p.NScolor.Value = 4
                                              End Sub)
        ' ProfileView is built and shown in one UI step, not through any main-form button.
        Dim v As ProfileView = Ui.Run(Function()
                                          Dim pv As New ProfileView()
                                          pv.Show()
                                          Return pv
                                      End Function)
        Ui.WaitFor(Function() v.Visible)
        Threading.Thread.Sleep(1500)
        Dim red As Integer = Color.FromArgb(255, 0, 0).ToArgb()
        Assert.Equal(red, PreviewTests.ScreenColour(v, 500185, 5761138.213).ToArgb())
        ' Northing 5761088.213 lies halfway between the two lines, so only background shows there.
        Assert.Equal(Color.Black.ToArgb(), PreviewTests.ScreenColour(v, 500095, 5761088.213).ToArgb())
        ' The symbol cross at fix 14 (every second fix, 5 m, turned 45 degrees): an arm 1 m east and 1 m south.
        Assert.Equal(Ui.Main().arrRGB(4).ToArgb(), PreviewTests.ScreenColour(v, 500131, 5761037.213).ToArgb())
        Ui.Run(Sub() v.TsFlipBgFg.PerformClick())
        ' After the flip, the same empty spot shows white.
        Assert.Equal(Color.White.ToArgb(), PreviewTests.ScreenColour(v, 500095, 5761088.213).ToArgb())
        Ui.Run(Sub() v.TsZoomOut.PerformClick())
        Assert.Equal(red, PreviewTests.ScreenColour(v, 500005, 5761038.213).ToArgb())
        Ui.Run(Sub() v.Close())
    End Sub

    <Fact>
    Public Sub CsvExportWritesTheChosenRawAndProcessedFieldsForEveryPoint()
        TestData.ParseSpikedLine()
        PlotAndSmoothTests.Smooth()
        Dim f As frmMain = Ui.Main()
        Dim target As String = Path.Combine(TestData.NewFolder(), "out.csv")
        Dim x As frmExpCsv = Ui.Run(Function()
                                        ' The form takes the raw track, the smoothed track and
                                        ' whether smoothing has been applied.
                                        Dim form As New frmExpCsv(f.navinput, f.navsmooth, f.filterOK)
                                        form.Show()
                                        ' The list offers nine fields; index 7 is the one the
                                        ' header below shows as "Northing (Processed)".
                                        Assert.Equal(9, form.LstAllFields.Items.Count)
                                        form.ChkColHeader.Checked = True
                                        ' Add "Northing (Processed)" and move it up before the raw elevation.
                                        form.LstAllFields.SelectedIndex = 7
                                        form.BtAdd.PerformClick()
                                        form.BtUp.PerformClick()
                                        Return form
                                    End Function)
        ' Saved through the file dialog where the decimal mark is a comma.
        Ui.WithCulture("de-DE", Sub()
                                    ' Save opens a file dialog, so the click is posted and the
                                    ' dialog is answered from this thread.
                                    Ui.Post(Sub() x.BtSave.PerformClick())
                                    Ui.AnswerFileDialog(target)
                                    ' A successful export shows a message box with an empty
                                    ' caption.
                                    Assert.Equal("", Ui.AnswerMessageBox(DialogResult.OK))
                                    ' BtSave is enabled again only once the export has ended,
                                    ' which is what WaitFor checks.
                                    Ui.WaitFor(Function() x.BtSave.Enabled)
                                End Sub)
        ' A file that cannot be written is reported.
        Ui.Run(Sub() x.BgwExpCsv.RunWorkerAsync(New Object() {Path.Combine(TestData.NewFolder(), "missing", "out.csv"), x.LstSelFields.Items.Cast(Of String)().ToArray()}))
        Assert.Equal("Export to CSV", Ui.AnswerMessageBox(DialogResult.OK))
        Ui.Run(Sub() x.Close())
        Dim lines As String() = IO.File.ReadAllLines(target)
        Assert.Equal("Date&Time,Event Number,Line Name,Easting (Raw),Northing (Raw),Northing (Processed),Elevation (Raw)", lines(0))
        ' The file holds a header plus one row for each of the 20 points.
        Assert.Equal(21, lines.Length)
        ' Row 11 is point 10, the spike: raw values, event 11, line L1. The values split cleanly
        ' on commas although the culture was de-DE, so their decimal mark is a point.
        Assert.Equal("2024-03-01 10:00:10,11,L1,500100,5761088.213", String.Join(",", lines(11).Split(","c).Take(5)))
        ' At the spike the processed northing differs from the raw one.
        Assert.NotEqual("5761088.213", lines(11).Split(","c)(5))
        ' At point 2, away from the spike, raw and processed northings agree.
        Assert.Equal(lines(3).Split(","c)(4), lines(3).Split(","c)(5))
    End Sub

    <Fact>
    Public Sub CodaExportWritesOneCnvFilePerInputFile()
        Dim dir As String = TestData.NewFolder()
        TestData.WriteCsv(Path.Combine(dir, "L001.csv"), 1, 10)
        ' The second file's fixes start at 11, so its first row is fix 11.
        TestData.WriteCsv(Path.Combine(dir, "L002.csv"), 1, 10, 11)
        ParseTests.ParseCsv(dir, "*.csv")
        Dim f As frmMain = Ui.Main()
        Dim outDir As String = TestData.NewFolder()
        Ui.Run(Sub()
                   ' Ranges cover indexes 0–9 and 10–19. This relies on the parse order following
                   ' the file names and on each file having ten points.
                   Dim ranges(f.nfiles - 1) As NavRange
                   For i As Integer = 0 To f.nfiles - 1
                       ranges(i).Name = Path.GetFileName(f.files(i))
                       ranges(i).StartIndex = i * 10
                       ranges(i).EndIndex = i * 10 + 9
                   Next
                   Dim form As New frmExpCoda(f.navsmooth, ranges)
                   form.Show()
                   ' As "..." leaves it: the folder with a trailing "\".
                   form.BgwExpCoda.RunWorkerAsync(New Object() {outDir & "\"})
               End Sub)
        ' The box shown when the export ends is answered so the worker's completion can finish.
        Ui.AnswerMessageBox(DialogResult.OK)
        Dim rows As String() = IO.File.ReadAllLines(Path.Combine(outDir, "L002.cnv"))
        Assert.Equal(11, rows.Length)
        ' One header line and ten tab-separated rows.
        Assert.StartsWith("DATE_UTC" & vbTab & "FIXNO" & vbTab & "EASTING", rows(0))
        Dim first As String() = rows(1).Split(CChar(vbTab))
        ' The first column is the fix time in seconds since 1 January 1970, taken from the Date as
        ' written without any zone. Times restart at Start in each file, so fix 11 is at Start.
        Dim seconds As Double = (TestData.Start - New Date(1970, 1, 1)).TotalSeconds
        Assert.Equal(seconds.ToString("0.000", CultureInfo.CurrentCulture), first(0))
        Assert.Equal("11", first(1))
        Assert.Equal(11, first.Length)
        ' Column 10 holds the depth, 10 on a one-line file, written with three decimals.
        Assert.Equal("10.000", first(10))
        Assert.True(IO.File.Exists(Path.Combine(outDir, "L001.cnv")))
        ' Files that cannot be written are reported; Export pressed again while it runs starts nothing.
        Dim x As frmExpCoda = Ui.Run(Function() Application.OpenForms.OfType(Of frmExpCoda)().First())
        ' The worker must be idle before it is started again through BtExport.
        Ui.WaitFor(Function() Not x.BgwExpCoda.IsBusy)
        Ui.Run(Sub()
                   ' The destination folder does not exist, so the export must report its failure;
                   ' BtExport is enabled by hand so the click is accepted.
                   x.LbDestPath.Text = Path.Combine(outDir, "missing") & "\"
                   x.BtExport.Enabled = True
                   x.BtExport.PerformClick()
                   x.BtExport.PerformClick()
               End Sub)
        ' Only one box is expected, with the Coda export caption.
        Assert.Equal("Export to Coda", Ui.AnswerMessageBox(DialogResult.OK))
        Ui.WaitFor(Function() Not x.BgwExpCoda.IsBusy)
        Ui.Run(Sub() x.Close())
    End Sub

End Class

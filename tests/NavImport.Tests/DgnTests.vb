Imports System.Globalization
Imports MicroStationDGN

''' <summary>
''' "Export to DGN ...", read from the log the MicroStation stand-in keeps, and the drawing
''' geometry of functions.vb.
''' </summary>
Public Class DgnTests

    ''' <summary>
    ''' Parses a CSV, by default two lines of ten fixes each, and sets the plot preferences: the
    ''' track in the given style, a label every fifth fix and a cross every fourth fix, with the
    ''' automatic option. It then exports through the main form's DGN button. The log is read before
    ''' the dialog is closed, and the method waits until the dialog is hidden before it returns.
    ''' </summary>
    Private Shared Function ExportDgn(plot As String, Optional csv As String = Nothing) As String()
        ParseTests.ParseCsv(If(csv, TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "d.csv"), 2, 10)))
        PlotAndSmoothTests.SetPlotPreferences(Sub(p)
                                                  p.CBTenable.Checked = True
                                                  p.CBTplot.Text = plot
                                                  p.CBLenable.Checked = True
                                                  p.NLstep.Value = 5
                                                  p.CBSenable.Checked = True
                                                  p.CBSplot.Text = "Cross"
                                                  p.NSstep.Value = 4
                                                  p.RBOauto.Checked = True
                                              End Sub)
        Dim f As frmMain = Ui.Main()
        Dim table As String = Path.Combine(TestData.NewFolder(), "survey.tbl")
        ' The colour table file only has to exist under this name, because the test checks only
        ' that the ATTACH COLORTABLE command ends with it.
        IO.File.WriteAllBytes(table, New Byte(767) {})
        Ui.Run(Sub() f.colortablename = table)
        Ui.Post(Sub() f.BtExpDGN.PerformClick())
        Dim x As frmExportDGN = Ui.WaitForm(Of frmExportDGN)()
        Dim log As String() = PlotInto(x)
        Ui.Run(Sub() x.Close())
        Ui.WaitFor(Function() Not x.Visible)
        Return log
    End Function

    ''' <summary>Opens a new design file in the export dialog, plots into it and returns its log.</summary>
    Private Shared Function PlotInto(x As frmExportDGN) As String()
        Dim target As String = Path.Combine(TestData.NewFolder(), "export.dgn")
        Ui.Run(Sub()
                   x.LbDgnFileName.Text = target
                   ' PerformClick does nothing on a disabled button, so the open button is enabled
                   ' before it is clicked.
                   x.BtOpenDgn.Enabled = True
                   x.BtOpenDgn.PerformClick()
                   x.BtWriteDgn.PerformClick()
               End Sub)
        ' The dialog being closable with OK enabled is taken as the end of plotting. Only after
        ' that are the design file and the log beside it (the file name plus ".log") read.
        Ui.WaitFor(Function() x.IsClosable AndAlso x.BtOK.Enabled)
        Assert.True(IO.File.Exists(target))
        Return IO.File.ReadAllLines(target & ".log")
    End Function

    <Fact>
    Public Sub TrackLevelsLabelsAndSymbolsAreSentToMicroStation()
        ' Each export writes to a new folder, so the log read here holds this export alone.
        Dim log As String() = ExportDgn("Line")
        Assert.StartsWith("OPEN ", log(0))
        Assert.EndsWith("survey.tbl", log.Single(Function(l) l.StartsWith("COMMAND ATTACH COLORTABLE ")))
        Assert.Contains("KEYIN level create ""L1""", log)
        Assert.Contains("KEYIN level create ""L2""", log)
        Assert.Contains("COMMAND PLACE SMARTLINE", log)
        ' Every point of the track, at its own coordinates, with Z 0 (no "use Z").
        For i As Integer = 0 To 9
            ' Fix i of the first line lies i * 10 east of 500000, so i = 9 gives "POINT 500090
            ' 5761138.213 0 1".
            Assert.Contains(String.Format(CultureInfo.InvariantCulture, "POINT {0} 5761138.213 0 1", 500000 + i * 10), log)
        Next
        Assert.Contains("KEYIN L2", log)
        ' Labels at fixes 5, 10, 15, 20 and symbols (crosses: two strokes) at 4, 8, 12, 16, 20.
        Assert.Equal({"5", "10", "15", "20"}, log.Where(Function(l) l.StartsWith("KEYIN ") AndAlso IsNumeric(l.Substring(6))).Select(Function(l) l.Substring(6)))
        Dim afterSymbols As String() = log.SkipWhile(Function(l) l <> "COMMAND PLACE LINE").ToArray()
        ' Five crosses, each of two strokes with two points, give 5 * 4 POINT lines from the first
        ' PLACE LINE command on, so no track POINT may come after that command.
        Assert.Equal(5 * 4, afterSymbols.Count(Function(l) l.StartsWith("POINT ")))
        Assert.Equal({"CLOSE", "QUIT"}, log.Skip(log.Length - 2).Select(Function(l) l.Split(" "c)(0)))
    End Sub

    <Fact>
    Public Sub AFirstRecordOnItsOwnLineIsLabelledAndTheDialogExportsAgain()
        Dim csv As String = TestData.WriteCsvWithALoneFirstRecord()
        Dim f As frmMain = Ui.Main()
        Dim log As String() = ExportDgn("Line", csv)
        ' With the lone first record, only fixes 10 and 15 are labelled and only two crosses are
        ' placed, so there are 2 * 4 POINT lines.
        Assert.Equal({"10", "15"}, log.Where(Function(l) l.StartsWith("KEYIN ") AndAlso IsNumeric(l.Substring(6))).Select(Function(l) l.Substring(6)))
        Assert.Equal(2 * 4, log.SkipWhile(Function(l) l <> "COMMAND PLACE LINE").Count(Function(l) l.StartsWith("POINT ")))
        ' The finished export quit MicroStation; the next Open starts it again.
        Ui.Post(Sub() f.BtExpDGN.PerformClick())
        Dim x As frmExportDGN = Ui.WaitForm(Of frmExportDGN)()
        ' The first write in the reopened dialog is followed by a second write in the same dialog.
        ' That second log must again start with OPEN and end with CLOSE and QUIT.
        PlotInto(x)
        log = PlotInto(x)
        Ui.Run(Sub() x.Close())
        Assert.StartsWith("OPEN ", log(0))
        Assert.Equal({"CLOSE", "QUIT"}, log.Skip(log.Length - 2).Select(Function(l) l.Split(" "c)(0)))
    End Sub

    <Fact>
    Public Sub DepthsStyleWritesEachDepthAsText()
        Dim log As String() = ExportDgn("Depths")
        ' The texts counted run from the second PLACE TEXT command up to the next active colour
        ' key-in. Ten texts of each depth, 10 and 11, must appear there.
        Dim track As String() = log.SkipWhile(Function(l) l <> "COMMAND PLACE TEXT").Skip(1).SkipWhile(Function(l) l <> "COMMAND PLACE TEXT").
                                    TakeWhile(Function(l) Not l.StartsWith("KEYIN active color")).ToArray()
        Assert.Equal(10, track.Count(Function(l) l = "KEYIN 10"))
        Assert.Equal(10, track.Count(Function(l) l = "KEYIN 11"))
    End Sub

    <Fact>
    Public Sub CrossesAreTurnedWithTheHeadingAndTextIsShiftedByAlignment()
        ' crosscalc is given the centre, the heading, four output points and size 10. The arms
        ' have half length 5 and the first arm lies at heading + π/4. At heading π/4 the first arm
        ' is therefore along Y, giving a = (100, 205), and the second arm spans d.X = 105 to e.X =
        ' 95. The centre's Z (5) is copied to the points.
        Dim c As Point3d
        c.X = 100
        c.Y = 200
        c.Z = 5
        Dim a, b, d, e As Point3d
        ' Heading 0: the π/4 shift gives diagonal arms of half size 5 * cos(45°).
        crosscalc(c, 0, a, b, d, e, 10)
        Assert.Equal(100 + 5 * Math.Cos(Math.PI / 4), a.X, 9)
        Assert.Equal(200 + 5 * Math.Sin(Math.PI / 4), a.Y, 9)
        Assert.Equal(100 - 5 * Math.Cos(Math.PI / 4), b.X, 9)
        Assert.Equal(5, e.Z)
        ' Heading π/4 puts the first arm on the Y axis.
        crosscalc(c, Math.PI / 4, a, b, d, e, 10)
        Assert.Equal(100, a.X, 9)
        Assert.Equal(205, a.Y, 9)
        Assert.Equal(105, d.X, 9)
        Assert.Equal(95, e.X, 9)

        ' For "Left Top", angle π/2 and distance 3, txtpnt moves the point along the angle to Y
        ' 203. For "right", angle π/4 and distance 2, it moves the point against the angle, so X
        ' drops by 2 cos 45° = √2. "Center Center" leaves the point at c.
        Dim l As Point3d = txtpnt(c, Math.PI / 2, 3, "Left Top")
        Assert.Equal(203, l.Y, 9)
        Dim r As Point3d = txtpnt(c, Math.PI / 4, 2, "right")
        Assert.Equal(100 - Math.Sqrt(2), r.X, 9)
        Dim m As Point3d = txtpnt(c, 1, 3, "Center Center")
        Assert.Equal(c, m)
    End Sub

End Class

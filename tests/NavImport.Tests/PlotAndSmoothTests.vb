''' <summary>Plot preferences, their files and colour tables; smoothing and reset.</summary>
Public Class PlotAndSmoothTests

    ''' <summary>Sets the plot preferences through their dialog, as a user does, from the values it shows.</summary>
    Friend Shared Sub SetPlotPreferences(Optional change As Action(Of frmplot) = Nothing)
        Dim f As frmMain = Ui.Main()
        ' Post is used instead of Run because the click opens the preferences dialog modally, and
        ' Run would block until it closed. Anything the click throws is raised by the next Ui
        ' step.
        Ui.Post(Sub() f.BTPlotPref.PerformClick())
        ' The dialog is found by type, as the first visible frmplot among the open forms, because
        ' the click that opened it returned nothing.
        Dim p As frmplot = Ui.WaitForm(Of frmplot)()
        Ui.Run(Sub()
                   ' Fix numbers as labels unless a test asks for times.
                   p.CBtime.Checked = False
                   ' change runs after CBtime has been cleared, so a caller may tick it again. It
                   ' runs in the same UI-thread step as the OK click, so the dialog takes exactly
                   ' these values.
                   If change IsNot Nothing Then change(p)
                   p.BTok.PerformClick()
               End Sub)
        ' Waiting until the dialog is hidden lets the caller's next step see the preferences that
        ' OK applied.
        Ui.WaitFor(Function() Not p.Visible)
    End Sub

    ''' <summary>Despikes XY through "Smooth Parameters" with the dialog's defaults, then OK.</summary>
    Friend Shared Sub Smooth()
        Dim f As frmMain = Ui.Main()
        ' Smooth Parameters is modal as well, so the click is posted and the dialog is then looked
        ' up by type.
        Ui.Post(Sub() f.BTsmooth.PerformClick())
        Dim s As frmSmooth = Ui.WaitForm(Of frmSmooth)()
        Ui.Run(Sub()
                   ' Only XY despiking is ticked; every other option keeps the value the dialog
                   ' shows.
                   s.CBxyspike.Checked = True
                   s.BTapply.PerformClick()
               End Sub)
        ' Apply gives no result of its own, so OK becoming enabled is the signal this code waits
        ' on before it presses OK.
        Ui.WaitFor(Function() s.OK_Button.Enabled)
        Ui.Run(Sub() s.OK_Button.PerformClick())
        Ui.WaitFor(Function() Not s.Visible)
    End Sub

    ''' <summary>
    ''' Parses two lines of ten points, then sets a time label format through the format dialog that
    ''' the preferences dialog opens. It checks that OK stores the format, marks the plot as set and
    ''' enables the preview and both exports.
    ''' </summary>
    <Fact>
    Public Sub PlotPreferencesComposeTheTimeLabelFormatAndEnablePreviewAndExports()
        ParseTests.ParseCsv(TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "t.csv"), 2, 10))
        Dim f As frmMain = Ui.Main()
        Ui.Post(Sub() f.BTPlotPref.PerformClick())
        Dim p As frmplot = Ui.WaitForm(Of frmplot)()
        ' The format dialog is modal on top of the modal preferences dialog, so its button is
        ' posted too.
        Ui.Post(Sub() p.BTimeFmt.PerformClick())
        Dim t As frmTimePlotFormat = Ui.WaitForm(Of frmTimePlotFormat)()
        Ui.Run(Sub()
                   t.TbFormat.Text = "HH:mm"
                   ' The sample box follows the typed format, so "HH:mm" must give two digits, a
                   ' colon and two digits.
                   Assert.Matches("^\d\d:\d\d$", t.TbSample.Text)
                   t.BtOK.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not t.Visible)
        Ui.Run(Sub()
                   ' CBtime is ticked directly here, because SetPlotPreferences would clear it.
                   p.CBtime.Checked = True
                   p.BTok.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not p.Visible)
        Ui.Run(Sub()
                   Assert.Equal("HH:mm", f.navparam.labeltimefmt)
                   Assert.True(f.navparam.LabelTimeEnabled)
                   Assert.True(f.IsPlotSetted)
                   ' Comparing the pixel at (8, 8) with the same pixel of the statustrue resource
                   ' tells which status image PB2 shows.
                   Assert.Equal(Global.NavImport.My.Resources.statustrue.GetPixel(8, 8), DirectCast(f.PB2.Image, Bitmap).GetPixel(8, 8))
                   Assert.True(f.BTview.Enabled AndAlso f.BtExpDGN.Enabled AndAlso f.BtExportKml.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub NavcfgFileLoadsBackTheSavedPreferencesAndColourTable()
        Dim file As String = Path.Combine(TestData.NewFolder(), "prefs.navcfg")
        Dim saved As plotstyle = Ui.Main().navparam
        ' Each field gets a distinctive value, so a field the file did not carry back would show
        ' up in the equality check below.
        saved.trackplot = "Circle"
        saved.tracksize = 2.5
        saved.labelstep = 7
        saved.labelfont.align = "Center Top"
        saved.labeltimefmt = "HHmmss"
        saved.LabelTimeEnabled = True
        saved.simbz = True
        saved.manual = True
        saved.angle = 45.5
        Dim colours(255) As Color
        parsetbl(colours)
        ' After parsetbl fills the table, slot 17 gets a colour of its own, so the comparison
        ' checks that the file carries the table itself.
        colours(17) = Color.FromArgb(1, 2, 3)
        Assert.True(SaveConfX(file, saved, colours))

        ' loaded starts as a new plotstyle, so every value compared must have come from the file.
        Dim loaded As New plotstyle
        Dim table(255) As Color
        Assert.True(LoadConfX(file, loaded, table))
        Assert.Equal(saved, loaded)
        ' Colours are compared as ARGB integers because Color equality also compares names and
        ' known-colour state.
        Assert.Equal(colours.Select(Function(c) c.ToArgb()), table.Select(Function(c) c.ToArgb()))
    End Sub

    <Fact>
    Public Sub NavcfgWithAMissingSectionElementFailsToLoad()
        Dim file As String = Path.Combine(TestData.NewFolder(), "bad.navcfg")
        ' The file holds only a Track section with its attributes and a font name, so any other
        ' section that LoadConfX reads is absent.
        IO.File.WriteAllText(file, "<NavCfg><Track Enabled=""True"" UseZ=""False""><Font><Name>Arial</Name></Font></Track></NavCfg>")
        Dim loaded As New plotstyle
        Dim table(255) As Color
        Assert.False(LoadConfX(file, loaded, table))
        ' The load fails, yet values read before the failure stay in loaded: Enabled="True" has
        ' already reached trackenabled.
        Assert.True(loaded.trackenabled)
    End Sub

    <Fact>
    Public Sub ColourTableFileFillsSlot255FirstThenSlotsFrom0()
        Dim file As String = Path.Combine(TestData.NewFolder(), "colors.tbl")
        ' 768 bytes make 256 RGB triples.
        Dim bytes(767) As Byte
        For i As Integer = 0 To 767
            ' Byte i is (i \ 3) Mod 256, so triple k is (k, k, k). Bytes 0 to 2 are 0, bytes 3 to
            ' 5 are 1, and bytes 765 to 767 are 255.
            bytes(i) = CByte(i \ 3 Mod 256)
        Next
        IO.File.WriteAllBytes(file, bytes)
        Dim table(255) As Color
        Assert.True(parsetbl(file, table))
        ' Triple 0 lands in slot 255 and triple k, for k of 1 or more, in slot k − 1. So slot 0
        ' holds (1, 1, 1) and slot 254 holds (255, 255, 255).
        Assert.Equal(Color.FromArgb(0, 0, 0).ToArgb(), table(255).ToArgb())
        Assert.Equal(Color.FromArgb(1, 1, 1).ToArgb(), table(0).ToArgb())
        Assert.Equal(Color.FromArgb(255, 255, 255).ToArgb(), table(254).ToArgb())
    End Sub

    <Fact>
    Public Sub SmoothingReplacesASpikeOnAOneLineTrackAndResetRestoresIt()
        TestData.ParseSpikedLine()
        Smooth()
        Dim f As frmMain = Ui.Main()
        Ui.Run(Sub()
                   Assert.True(f.filterOK)
                   ' The input keeps the raw spike, 50 m north at point 10. The smoothed track
                   ' puts point 10 back on the line's northing, and point 3, away from the spike,
                   ' is unchanged.
                   Assert.Equal(5761088.213, f.navinput(10).Y, 3)
                   Assert.Equal(5761038.213, f.navsmooth(10).Y, 3)
                   Assert.Equal(f.navinput(3).Y, f.navsmooth(3).Y, 3)
                   ' Reset runs in the same step because it opens no dialog. It clears filterOK
                   ' and brings the smoothed track back to the input, spike included.
                   f.BTreset.PerformClick()
                   Assert.False(f.filterOK)
                   Assert.Equal(5761088.213, f.navsmooth(10).Y, 3)
               End Sub)
    End Sub

    <Fact>
    Public Sub DespikeExtrapolatesAlongTheLineAtBothEndsAndEachApplyStartsFromTheInput()
        ' 20 points 10 m apart eastwards: X spike at point 2, a 3 m step at point 17 that is no
        ' spike, a depth spike at point 3.
        Dim file As String = TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "ends.csv"), 1, 20)
        Dim rows As String() = IO.File.ReadAllLines(file)
        ' Point 2, normally at easting 500020, is moved 50 m east, next to the start of the line.
        rows(2) = rows(2).Replace("500020.000", "500070.000")
        ' Point 17 is moved only 3 m, near the end of the line; the assertions below expect it to
        ' be kept.
        rows(17) = rows(17).Replace("500170.000", "500173.000")
        rows(3) = rows(3).Replace(",10.0,", ",30.0,")
        IO.File.WriteAllLines(file, rows)
        ParseTests.ParseCsv(file)
        Dim f As frmMain = Ui.Main()
        Ui.Post(Sub() f.BTsmooth.PerformClick())
        Dim s As frmSmooth = Ui.WaitForm(Of frmSmooth)()
        Ui.Run(Sub()
                   s.CBxyspike.Checked = True
                   s.CBzspike.Checked = True
                   s.BTapply.PerformClick()
               End Sub)
        Ui.WaitFor(Function() s.OK_Button.Enabled)
        Ui.Run(Sub()
                   ' proc holds the Apply result before OK. Point 2 is back at 500020, where the
                   ' 10 m spacing puts it; point 17 keeps 500173; the depth at point 3 is back at
                   ' 10.
                   Assert.Equal(500020, s.proc(2).X, 3)
                   Assert.Equal(500173, s.proc(17).X, 3)
                   Assert.Equal(10, s.proc(3).Z, 3)
                   ' XY off: only the depth filter runs on the input; Apply pressed again while it
                   ' runs starts nothing.
                   s.CBxyspike.Checked = False
                   s.BTapply.PerformClick()
                   s.BTapply.PerformClick()
               End Sub)
        ' The second Apply must end before OK, or OK would take an unfinished result.
        Ui.WaitFor(Function() s.OK_Button.Enabled)
        Ui.Run(Sub() s.OK_Button.PerformClick())
        Ui.WaitFor(Function() Not s.Visible)
        Ui.Run(Sub()
                   ' Easting 500070 is the raw value again: the second Apply, with XY off, started
                   ' from the input rather than from the first result, yet the depth is still
                   ' despiked.
                   Assert.Equal(500070, f.navsmooth(2).X, 3)
                   Assert.Equal(10, f.navsmooth(3).Z, 3)
               End Sub)
    End Sub

End Class

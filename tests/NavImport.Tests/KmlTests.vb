Imports System.Globalization

''' <summary>"Export to KML ...": the grid track converted to WGS 84 and written as KML.</summary>
Public Class KmlTests

    ''' <summary>
    ''' Runs the whole export path. It parses a CSV (by default 3 lines of 20 records), sets plot
    ''' preferences, opens the export form and lets setCrs change its coordinate settings. It then
    ''' creates the KML under the given culture and returns the file loaded as XML. The fix
    ''' placemark assertions depend on the line step of 10 and the symbol step of 2 set here.
    ''' </summary>
    Private Shared Function ExportKml(Optional setCrs As Action(Of frmExportKml) = Nothing, Optional csv As String = Nothing, Optional culture As String = "en-US") As XDocument
        ParseTests.ParseCsv(If(csv, TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "k.csv"), 3, 20)))
        PlotAndSmoothTests.SetPlotPreferences(Sub(p)
                                                  p.CBLenable.Checked = True
                                                  p.NLstep.Value = 10
                                                  p.CBSenable.Checked = True
                                                  p.NSstep.Value = 2
                                                  p.NTcolor.Value = 3
                                              End Sub)
        Dim k As frmExportKml = OpenExport()
        If setCrs IsNot Nothing Then setCrs(k)
        Dim file As String = Path.Combine(TestData.NewFolder(), "track.kml")
        ' Only Create runs under the requested culture, so the culture applies while the program
        ' writes the file, while FirstCoordinate reads it back with the invariant culture.
        Ui.WithCulture(culture, Sub() Create(k, file))
        ' The form is closed and then awaited until it is hidden, so no export window is still
        ' open when the file is read.
        Ui.Run(Sub() k.Close())
        Ui.WaitFor(Function() Not k.Visible)
        Return XDocument.Load(file)
    End Function

    ''' <summary>Opens "Export to KML ..." on the parsed track.</summary>
    Private Shared Function OpenExport() As frmExportKml
        Dim f As frmMain = Ui.Main()
        ' Post is used instead of Run because the click shows the export form, which the test
        ' thread then waits for.
        Ui.Post(Sub() f.BtExportKml.PerformClick())
        Return Ui.WaitForm(Of frmExportKml)()
    End Function

    ''' <summary>Presses "Create KML" for the given file and waits until the export has ended.</summary>
    Private Shared Sub Create(k As frmExportKml, file As String)
        Ui.Run(Sub()
                   k.LbKmlFileName.Text = file
                   ' The file name is set directly instead of through a file dialog, and
                   ' PerformClick has no effect on a disabled button, so the button is enabled by
                   ' hand.
                   k.BtCreateKml.Enabled = True
                   k.BtCreateKml.PerformClick()
               End Sub)
        ' IsClosable marks the end of the export, whether the file was written or the write
        ' failed.
        Ui.WaitFor(Function() k.IsClosable)
    End Sub

    Private Shared Function FirstCoordinate(doc As XDocument) As Double()
        Dim text As String = doc.Descendants("LineString").First().Element("coordinates").Value
        ' Takes the first space-separated tuple and splits it at commas into longitude, latitude
        ' and, when present, height.
        Return text.Split(" "c)(0).Split(","c).Select(Function(v) Double.Parse(v, CultureInfo.InvariantCulture)).ToArray()
    End Function

    <Fact>
    Public Sub Wgs84UtmTrackIsWrittenAsFoldersLinesAndFixPlacemarks()
        Dim doc As XDocument = ExportKml()
        Dim c As Double() = FirstCoordinate(doc)
        ' With the form's default coordinate settings, the first grid point converts to 3° E, 52°
        ' N.
        Assert.Equal(3.0, c(0), 6)
        Assert.Equal(52.0, c(1), 6)
        ' There is one folder per line of the parsed track, so 3 lines give folders L1 to L3, and
        ' the last line keeps all 20 of its points.
        Assert.Equal(3, doc.Descendants("Folder").Count())
        Assert.Equal({"L1", "L2", "L3"}, doc.Descendants("Folder").Select(Function(e) e.Element("name").Value))
        Assert.Equal(20, doc.Descendants("LineString").Last().Element("coordinates").Value.Split(" "c).Length)
        ' A fix placemark at every second fix, the symbol step being the smaller one.
        Dim fixes As String() = doc.Descendants("Placemark").Where(Function(p) p.Element("Point") IsNot Nothing).Select(Function(p) p.Element("name").Value).ToArray()
        ' 60 fixes with a placemark at every second one give 30 placemarks, named 2, 4, up to 60.
        Assert.Equal(Enumerable.Range(1, 30).Select(Function(i) CStr(i * 2)), fixes)
        ' Colours are aabbggrr: table entry 3 is red.
        Assert.Equal("FF0000FF", doc.Descendants("LineStyle").First().Element("color").Value)
    End Sub

    <Fact>
    Public Sub SingleRecordLinesGetFoldersOfTheirOwnAndAFailedSaveIsReported()
        ' Lines of 5, 1, 4 and 1 records.
        Dim csv As String = TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "single.csv"), 4, 5)
        ' The file has no header row, so rows 0–4 are L1, 5–9 are L2, 10–14 are L3 and 15–19 are
        ' L4. Keeping indices 0–5, 10–13 and 15 leaves 5, 1, 4 and 1 records.
        IO.File.WriteAllLines(csv, IO.File.ReadAllLines(csv).Where(Function(r, i) i <= 5 OrElse (i >= 10 AndAlso i <= 13) OrElse i = 15))
        Dim doc As XDocument = ExportKml(csv:=csv)
        Assert.Equal({"L1", "L2", "L3", "L4"}, doc.Descendants("Folder").Select(Function(e) e.Element("name").Value))
        Assert.Equal({5, 1, 4, 1}, doc.Descendants("Folder").Select(Function(e) e.Descendants("LineString").Single().Element("coordinates").Value.Split(" "c).Length))

        ' This second export reuses the track parsed above. Its target lies in a folder that does
        ' not exist, so the write fails.
        Dim k As frmExportKml = OpenExport()
        Create(k, Path.Combine(TestData.NewFolder(), "missing", "track.kml"))
        Assert.Equal("Export to KML", Ui.AnswerMessageBox(DialogResult.OK))
        ' The create button comes back enabled after the failed run, which is the point at which
        ' the progress text is checked.
        Ui.WaitFor(Function() k.BtCreateKml.Enabled)
        Ui.Run(Sub()
                   Assert.Equal("Export failed", k.LbProgress.Text)
                   k.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub International1924WithAGeocentricShiftIsConvertedToWgs84()
        Dim doc As XDocument = ExportKml(Sub(k)
                                             ' Each button opens a dialog that must be driven
                                             ' while it is shown, so the click is posted and the
                                             ' dialog awaited.
                                             Ui.Post(Sub() k.BtSelEllipsoid.PerformClick())
                                             Dim e As frmEllipsoid = Ui.WaitForm(Of frmEllipsoid)()
                                             Ui.Run(Sub()
                                                        e.CbEllipsoid.SelectedItem = "7022 - International 1924"
                                                        e.BtOK.PerformClick()
                                                    End Sub)
                                             Ui.Post(Sub() k.BtConvParam.PerformClick())
                                             Dim c As frmConvParam = Ui.WaitForm(Of frmConvParam)()
                                             Ui.Run(Sub()
                                                        c.TbDX.Text = "-87"
                                                        c.TbDY.Text = "-98"
                                                        c.TbDZ.Text = "-121"
                                                        c.BtOK.PerformClick()
                                                    End Sub)
                                             ' Waiting for the parameter dialog to hide means its
                                             ' values are applied before the ellipsoid label is
                                             ' read.
                                             Ui.WaitFor(Function() Not c.Visible)
                                             Assert.StartsWith("International 1924 (7022)", Ui.Run(Function() k.LbEllipsoid.Text))
                                         End Sub, culture:="de-DE")
        ' Computed independently (Krueger series, ECEF shift) for E 500000, N 5761038.213, and
        ' written with "." where the decimal mark is a comma.
        Dim p As Double() = FirstCoordinate(doc)
        Assert.Equal(2.998641371, p(0), 6)
        Assert.Equal(51.998107875, p(1), 6)
        Assert.Equal(42.343, p(2), 1)
    End Sub

End Class

''' <summary>
''' The P1/90 export screen and its header definition, opened as its constructor asks on a track
''' the program parsed; the written file is read back by the program's own P1/90 import.
''' </summary>
Public Class P190ExportTests

    <Fact>
    Public Sub HeaderSavedToXmlLoadsBackUnchanged()
        Dim h As New p190header()
        h.SrvArea = "North Sea"
        h.GmtSft = 1.5D
        h.Vsls(0).VesselName = "Explorer"
        h.Vsls(0).AddSource("Gun 2")
        h.Vsls(0).RenameStreamer(0, "Strm A")
        ReDim Preserve h.Vsls(1)
        h.Vsls(1) = New p190header.p190vessel("Tug")
        ReDim Preserve h.Ofts(1)
        h.Ofts(1) = New p190header.p190offset("GunStb", 1, True, 12.5, 270)
        h.SrvEll = New Ellipsoid(7022, "International 1924", 6378388, 297)
        h.SrvPrj = ProjectionParam.SetTMerc(DegRad(49), DegRad(-2), 0.9996012717, 400000, -100000, "TM test")
        h.SrvSft = ConversionParameters.SetConversion(-87, -98, -121, "ED50")
        h.UseSecondDatum = True
        h.SrvPrctSft = ConversionParameters.SetConversion(1, 2, 3, DegRad(1 / 3600.0), 0, 0, 4, True, "PV")
        Dim file As String = Path.Combine(TestData.NewFolder(), "header.xml")
        Assert.True(SaveP190Header(h, file))
        Dim back As p190header = Nothing
        Assert.True(LoadP190Header(back, file))
        Assert.Equal("North Sea", back.SrvArea)
        Assert.Equal(1.5D, back.GmtSft)
        Assert.Equal(h.SrvDate, back.SrvDate)
        Assert.Equal({"Explorer", "Tug"}, back.Vsls.Select(Function(v) v.VesselName))
        Assert.Equal({"Source 1", "Gun 2"}, back.Vsls(0).Sources)
        Assert.Equal({"Strm A"}, back.Vsls(0).Streamers)
        Assert.Equal(270, back.Ofts(1).Y_Angle)
        Assert.True(back.Ofts(1).IsPolar)
        Assert.Equal("International 1924", back.SrvEll.Name)
        Assert.Equal("TMerc", back.SrvPrj.Method)
        Assert.Equal(h.SrvPrj.LatOrigin, back.SrvPrj.LatOrigin, 12)
        Assert.Equal("TM test", back.SrvPrj.Name)
        Assert.Equal(-121, back.SrvSft.DeltaZ)
        Assert.Equal("PV7p", back.SrvPrctSft.ShortMethod)
        Assert.Equal(1, back.SrvPrctSft.RotationXsec, 9)
        Assert.Equal("PV", back.SrvPrctSft.DatumName)
    End Sub

    <Fact>
    Public Sub ExportWritesP190RecordsThatTheImportReadsBack()
        Dim csv As String = TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "survey.csv"), 2, 10)
        ParseTests.ParseCsv(csv)
        Dim f As frmMain = Ui.Main()
        Dim x As frmExportP190 = Ui.Run(Function()
                                            Dim ranges(0) As NavRange
                                            ranges(0).Name = Path.GetFileName(f.files(0))
                                            ranges(0).EndIndex = f.npoints
                                            Dim form As New frmExportP190(f.navsmooth, {f.files(0)}, ranges, ranges)
                                            form.Show()
                                            Assert.Equal(Path.ChangeExtension(csv, ".190"), form.LbExpFileName.Text)
                                            Return form
                                        End Function)
        Ui.Post(Sub() x.BtDefineHead.PerformClick())
        Dim h As frmDefineP190Header = Ui.WaitForm(Of frmDefineP190Header)()
        Ui.Post(Sub() h.BtVslRen.PerformClick())
        Dim name As dlgVessels = Ui.WaitForm(Of dlgVessels)()
        Ui.Run(Sub()
                   name.TbName.Text = "Explorer"
                   name.BtOK.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not name.Visible)
        Ui.Post(Sub() h.BtOftAdd.PerformClick())
        Dim offset As dlgOffsetDefinition = Ui.WaitForm(Of dlgOffsetDefinition)()
        Ui.Run(Sub()
                   offset.TbName.Text = "Antenna"
                   offset.TbX.Text = "2.5"
                   offset.BtOK.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not offset.Visible)
        Ui.Run(Sub() h.BtOK.PerformClick())
        Ui.WaitFor(Function() Not h.Visible)
        Dim target As String = Path.Combine(TestData.NewFolder(), "export.p190")
        Ui.Run(Sub() x.LbExpFileName.Text = target)
        Ui.Post(Sub() x.BtExport.PerformClick())
        Ui.AnswerMessageBox(DialogResult.OK)
        Ui.Run(Sub() x.Close())

        Dim lines As String() = IO.File.ReadAllLines(target)
        Assert.Contains(lines, Function(l) l.StartsWith("H0102 VESSEL DETAILS            Explorer"))
        Assert.Contains(lines, Function(l) l.StartsWith("H0901 Antenna"))
        Dim records As String() = lines.Where(Function(l) Not l.StartsWith("H")).ToArray()
        Assert.Equal(20, records.Length)
        Assert.All(records, Sub(r) Assert.Equal(80, r.Length))
        ' Latitude and longitude of E 500090 on both lines, converted independently.
        Assert.Equal("520000.00N0030004.72E", records(9).Substring(25, 21))
        Assert.Equal("520003.24N0030004.72E", records(19).Substring(25, 21))

        ' The program's own import reads the file back.
        ParseTests.ParseP190(target, False)
        Ui.Run(Sub()
                   Assert.Equal(19, f.npoints)
                   Assert.Equal("L2", f.navinput(19).line)
                   Assert.Equal(500090, f.navinput(19).X, 3)
                   Assert.Equal(5761138.2, f.navinput(19).Y, 3)
                   Assert.Equal(11, f.navinput(19).Z, 3)
                   Assert.Equal(20, f.navinput(19).fix)
                   Assert.Equal(TestData.Start.AddSeconds(19), f.navinput(19).time)
               End Sub)
    End Sub

End Class

''' <summary>
''' GeoLibrary's rules: each projection's inverse against the worked examples of EPSG guidance
''' note 7-2, the datum shifts, the angle formats and the two datum file formats.
''' </summary>
Public Class GeoTests

    ''' <summary>
    ''' The sign is taken from the sum of the parts and applied to the sum of their absolute values.
    ''' So Deg(-76, -56, -37.26) is -(76 + 56/60 + 37.26/3600) degrees in radians, and all parts
    ''' must share one sign: Deg(-1, 30) would come out positive.
    ''' </summary>
    Private Shared Function Deg(d As Double, Optional m As Double = 0, Optional s As Double = 0) As Double
        Return DegRad(Math.Sign(d + m + s) * (Math.Abs(d) + Math.Abs(m) / 60 + Math.Abs(s) / 3600))
    End Function

    ''' <summary>
    ''' Z is set to 7 to show that the inverse carries height through unchanged. Angles are compared
    ''' in degrees to 6 decimals.
    ''' </summary>
    Private Shared Sub AssertInverse(ell As Ellipsoid, prj As ProjectionParam, e As Double, n As Double, lat As Double, lon As Double)
        Dim p As Point3D
        p.X = e
        p.Y = n
        p.Z = 7
        Dim ll As Point3D = GeoFunction.EN2LL(ell, prj, p)
        Assert.Equal(RadDeg(lon), RadDeg(ll.X), 6)
        Assert.Equal(RadDeg(lat), RadDeg(ll.Y), 6)
        Assert.Equal(7, ll.Z)
    End Sub

    <Fact>
    Public Sub EachProjectionInvertsItsWorkedExample()
        Dim airy As New Ellipsoid(7001, "Airy 1830", 6377563.396, 299.3249646)
        AssertInverse(airy, ProjectionParam.SetTMerc(Deg(49), Deg(-2), 0.9996012717, 400000, -100000),
                      577274.99, 69740.5, Deg(50, 30), Deg(0, 30))
        Dim bessel As New Ellipsoid(7004, "Bessel 1841", 6377397.155, 299.15281)
        AssertInverse(bessel, ProjectionParam.SetMerc(Deg(110), 0.997, 3900000, 900000),
                      5009726.58, 569150.82, Deg(-3), Deg(120))
        Dim clarke As New Ellipsoid(7008, "Clarke 1866", 6378206.4, 294.9786982)
        AssertInverse(clarke, ProjectionParam.SetLambertConical1parallel(Deg(18), Deg(-77), 1, 250000, 150000),
                      255966.58, 142493.51, Deg(17, 55, 55.8), Deg(-76, -56, -37.26))
        ' A US survey foot is 1200/3937 metres, so the example's feet are turned into metres
        ' before the inverse.
        Const usFoot As Double = 1200 / 3937
        AssertInverse(clarke, ProjectionParam.SetLambertConical2parallels(Deg(27, 50), Deg(-99), Deg(28, 23), Deg(30, 17), 2000000 * usFoot, 0),
                      2963503.91 * usFoot, 254759.8 * usFoot, Deg(28, 30), Deg(-96))
        ' UTM zone 31 on the default ellipsoid has its central meridian at 3°E, so easting 500000
        ' gives longitude 3. The northing 10000000 - 5761038.213 is the southern mirror of the
        ' track's northing, expected at 52°S.
        AssertInverse(New Ellipsoid(), ProjectionParam.SetUTM(31, False), 500000, 10000000 - 5761038.213, Deg(-52), Deg(3))
    End Sub

    <Fact>
    Public Sub GeocentricRoundTripAndShiftsFollowTheirSignConventions()
        Dim ll As Point3D
        ll.X = Deg(3)
        ll.Y = Deg(52)
        ll.Z = 42
        ' Geocentric and back must return the angles to 12 decimals and the height to 4 decimals.
        Dim back As Point3D = GeoFunction.XYZ2LL(New Ellipsoid(), GeoFunction.LL2XYZ(New Ellipsoid(), ll))
        Assert.Equal(ll.X, back.X, 12)
        Assert.Equal(ll.Y, back.Y, 12)
        Assert.Equal(42, back.Z, 4)

        ' EPSG examples: WGS 72 to WGS 84, position vector with rZ +0.554", coordinate frame -0.554".
        Dim src As Point3D
        src.X = 3657660.66
        src.Y = 255768.55
        src.Z = 5201382.11
        ' The two conventions take the rotation with opposite signs, so both must give the same
        ' target within 0.01 m.
        For Each conv As ConversionParameters In {ConversionParameters.SetConversion(0, 0, 4.5, 0, 0, Deg(0, 0, 0.554), 0.219, True),
                                                  ConversionParameters.SetConversion(0, 0, 4.5, 0, 0, Deg(0, 0, -0.554), 0.219, False)}
            Dim t As Point3D = GeoFunction.XYZ2XYZ(conv, src, True)
            Assert.Equal(3657660.78, t.X, 0.01)
            Assert.Equal(255778.43, t.Y, 0.01)
            Assert.Equal(5201387.75, t.Z, 0.01)
            ' With the last argument False the shift runs backwards and must return the source to
            ' 2 decimals.
            Dim r As Point3D = GeoFunction.XYZ2XYZ(conv, t, False)
            Assert.Equal(src.X, r.X, 2)
        Next
        ' A geocentric translation only adds; Molodensky-Badekas turns about its reference point,
        ' which is therefore only translated.
        Dim g As Point3D = GeoFunction.XYZ2XYZ(ConversionParameters.SetConversion(-87, -98, -121), src, True)
        Assert.Equal(src.X - 87, g.X, 6)
        ' The rotation point is the source point itself, so rotation and scale have no effect
        ' there and only the translation (1, 2, 3) remains. RotationYsec gives the rotation back
        ' in arc seconds, -4.
        Dim mb As ConversionParameters = ConversionParameters.SetConversion(1, 2, 3, Deg(0, 0, 5), Deg(0, 0, -4), Deg(0, 0, 3), 10, src.X, src.Y, src.Z)
        Dim m As Point3D = GeoFunction.XYZ2XYZ(mb, src, True)
        Assert.Equal(src.X + 1, m.X, 6)
        Assert.Equal(src.Z + 3, m.Z, 6)
        Assert.Equal("MB10p", mb.ShortMethod)
        Assert.Equal(-4, mb.RotationYsec, 9)
    End Sub

    <Fact>
    Public Sub AnglesAreFormattedWithSymbolsOrPackedForP190()
        ' 52.156160555… degrees is 52° 9.36963' = 52°09'22.178". Four decimals of seconds give
        ' 22.1780. The last argument True gives two-digit degrees with N/S, and False gives
        ' three-digit degrees with E/W.
        Assert.Equal("52°09'22.1780""N", Formattings.FormatDMS(DegRad(52.156160555555555), Formattings.DmsFormat.DmsSepSym, Formattings.DmsSign.NE_Sign, 4, True))
        Assert.Equal("520922.18N", Formattings.FormatDMS(DegRad(52.156160555555555), Formattings.DmsFormat.Extended, Formattings.DmsSign.Letter, 2, True))
        Assert.Equal("0030000.50E", Formattings.FormatDMS(Deg(3, 0, 0.5), Formattings.DmsFormat.Extended, Formattings.DmsSign.Letter, 2, False))
        Assert.Equal("1203000.00W", Formattings.FormatDMS(Deg(-120, -30), Formattings.DmsFormat.Extended, Formattings.DmsSign.Letter, 2, False))
        ' -59.999" rounds to 60.00 at two decimals and carries into one minute, so the result is
        ' 000100.00S.
        Assert.Equal("000100.00S", Formattings.FormatDMS(Deg(0, 0, -59.999), Formattings.DmsFormat.Extended, Formattings.DmsSign.Letter, 2, True))
        ' One day after the epoch plus 500 ms is 86400.5 seconds.
        Assert.Equal(86400.5, Formattings.FormatPosixTime(New Date(1970, 1, 2, 0, 0, 0, 500)))
        ' A southern or western angle takes its minutes and seconds away from the degrees.
        Dim a As Double
        ' 30' 36" is 0.51°, subtracted for a negative angle to give -52.51. "-3°30.6" gives 30.6'
        ' = 0.51° and so -3.51.
        CrsFiles.ParseDMS("-52:30:36", 0, a)
        Assert.Equal(-52.51, RadDeg(a), 9)
        CrsFiles.ParseDMS("-3°30.6", 4, a)
        Assert.Equal(-3.51, RadDeg(a), 9)
    End Sub

    <Fact>
    Public Sub AngleHelpersUseCounterClockwiseFromEast()
        ' Headings run counter-clockwise from east in [0, 2π): due north is π/2 and due south is
        ' 3π/2. BearingToAngle maps bearing π/2 (east) to 0 and bearing 0 (north) to π/2, and
        ' AngleFit2pi brings -3π/2 up to π/2.
        Assert.Equal(Math.PI / 2, EMath.CalcHeading(0, 0, 0, 5), 12)
        Assert.Equal(3 * Math.PI / 2, EMath.CalcHeading(0, 0, 0, -5), 12)
        Assert.Equal(0, BearingToAngle(Math.PI / 2), 12)
        Assert.Equal(Math.PI / 2, BearingToAngle(0), 12)
        Assert.Equal(Math.PI / 2, AngleFit2pi(-3 * Math.PI / 2, True), 12)
        ' Angle π from east moves the point 5 west, from (10, 20) to (5, 20).
        Dim p As Point3D = RangeBearing(10, 20, 5, Math.PI, True)
        Assert.Equal(5, p.X, 12)
        Assert.Equal(20, p.Y, 12)
        Assert.False(IsFinite(Double.NaN))
    End Sub

    <Fact>
    Public Sub DatumFilesInBothFormatsLoadBackWhatWasSaved()
        Dim dir As String = TestData.NewFolder()
        Dim ell As New Ellipsoid(7022, "International 1924", 6378388, 297)
        Dim tm As ProjectionParam = ProjectionParam.SetTMerc(Deg(49), Deg(-2), 0.9996012717, 400000, -100000)
        Dim pv As ConversionParameters = ConversionParameters.SetConversion(-87.5, -98, -121, Deg(0, 0, 1), Deg(0, 0, 2), Deg(0, 0, 3), 4.5, True)
        Dim e2 As Ellipsoid = Nothing, p2 As ProjectionParam = Nothing, c2 As ConversionParameters = Nothing
        ' Saved and loaded where the decimal mark is a comma.
        Ui.WithCulture("de-DE", Sub()
                                    Assert.True(SaveDatumX(Path.Combine(dir, "a.crsx"), ell, tm, pv))
                                    Assert.True(LoadDatumX(Path.Combine(dir, "a.crsx"), e2, p2, c2))
                                End Sub)
        ' Exact equality shows that the comma culture lost no digits on the way through the file.
        Assert.Equal(-87.5, c2.DeltaX)
        Assert.Equal(-121, c2.DeltaZ)
        ' The ID is compared as a Double only because it shares one array with the axis and
        ' flattening.
        Assert.Equal({ell.ID, ell.SemiMayorAxis, ell.InvFlattening}, {CDbl(e2.ID), e2.SemiMayorAxis, e2.InvFlattening})
        Assert.Equal("TMerc", p2.Method)
        Assert.Equal(tm.LatOrigin, p2.LatOrigin, 12)
        Assert.Equal(tm.LongOrigin, p2.LongOrigin, 12)
        Assert.Equal(tm.FalseNorthing, p2.FalseNorthing)
        Assert.Equal("PV7p", c2.ShortMethod)
        Assert.Equal(3, c2.RotationZsec, 9)

        Dim lcc As ProjectionParam = ProjectionParam.SetLambertConical2parallels(Deg(27, 50), Deg(-99), Deg(28, 23), Deg(30, 17), 609601.22, 0)
        Dim mb As ConversionParameters = ConversionParameters.SetConversion(1, 2, 3, Deg(0, 0, 5), Deg(0, 0, 6), Deg(0, 0, 7), 8, 100, 200, 300)
        ' The older .crs format must also keep the ellipsoid name, the two-parallel Lambert
        ' parameters and all ten Molodensky-Badekas values, including the rotation point.
        Assert.True(SaveDatum(Path.Combine(dir, "b.crs"), ell, lcc, mb))
        Assert.True(LoadDatum(Path.Combine(dir, "b.crs"), e2, p2, c2))
        Assert.Equal("International 1924", e2.Name)
        Assert.Equal("LCC2", p2.Method)
        Assert.Equal(lcc.SecondParallel, p2.SecondParallel, 12)
        Assert.Equal("MB10p", c2.ShortMethod)
        Assert.Equal(300, c2.RotationPointZ)
        Assert.Equal(6, c2.RotationYsec, 9)
    End Sub

    <Fact>
    Public Sub DatumDialogsShowTheGivenValueAndReturnTheEditedOne()
        Dim prj As ProjectionParam = ProjectionParam.SetLambertConical2parallels(Deg(27, 50), Deg(-99), Deg(28, 23), Deg(30, 17), 609601.22, 0, "Texas")
        ' A two-parallel Lambert projection has no zone, so the zone box is disabled. The second
        ' parallel typed as 31 comes back in radians with the first parallel and the name kept.
        Dim d1 As frmProjection = Ui.ShowDialog(Function() New frmProjection(prj),
                                                Sub(d)
                                                    Assert.Equal("LCC2", d.CbMethod.SelectedItem)
                                                    Assert.Equal(-99, CDbl(d.TbLongOrigin.Text), 9)
                                                    Assert.False(d.NudZone.Enabled)
                                                    d.TbParallel2.Text = "31"
                                                    d.BtOK.PerformClick()
                                                End Sub)
        Dim edited As ProjectionParam = d1.SelectedProjection
        Assert.Equal(Deg(31), edited.SecondParallel, 12)
        Assert.Equal(prj.FirstParallel, edited.FirstParallel, 12)
        Assert.Equal("Texas", edited.Name)

        ' Cancel after an edit must return the very object passed in, so the typed DX of 1.5 is
        ' dropped.
        Dim conv As ConversionParameters = ConversionParameters.SetConversion(1, 2, 3, Deg(0, 0, 5), 0, 0, 8, False, "ED50")
        Dim d2 As frmConvParam = Ui.ShowDialog(Function() New frmConvParam(conv),
                                               Sub(d)
                                                   Assert.Equal(2, d.CbMethod.SelectedIndex)
                                                   Assert.Equal(5, CDbl(d.TbRX.Text), 9)
                                                   d.TbDX.Text = "1.5"
                                                   d.BtCancel.PerformClick()
                                               End Sub)
        Dim kept As ConversionParameters = d2.SelectedToWgs84
        Assert.Same(conv, kept)
    End Sub

End Class

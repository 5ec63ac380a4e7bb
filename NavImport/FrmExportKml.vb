' Exports navigation records to a KML file, taking each record's easting and northing through the
' selected ellipsoid, projection and datum conversion into latitude and longitude. Consecutive
' records that share a line name become one KML Folder, which holds a track line and optional fix
' placemarks. NavData, NavPoints, NavParam, UserColorTable and the two availability flags are
' public and never set here, so they must hold the data before an export starts. The buttons pick
' the CRS pieces and the output file, and FormatCrs refreshes the three CRS labels after each
' change. Create KML disables every setting, blocks closing and starts the BackgroundWorker whose
' DoWork builds and saves the document; the completion handler restores the controls.
Imports GeoLibrary

Public Class frmExportKml

    Public NavParam As Structures.plotstyle
    Public NavData() As Structures.navevent
    ''' <summary>
    ''' NavPoints is the last valid index into NavData, not the record count, because the loops run
    ''' while n &lt;= NavPoints. For example, five records (indices 0 to 4) need NavPoints = 4.
    ''' </summary>
    Public NavPoints As Integer = 0
    ''' <summary>
    ''' Percentage of records processed, recomputed in DoWork once per run line and passed to
    ''' ReportProgress.
    ''' </summary>
    Public outprog As Integer

    ''' <summary>
    ''' Indexed by the colour ids in NavParam's label, symbol and track styles; an id outside the
    ''' array makes DoWork throw before any output.
    ''' </summary>
    Public UserColorTable() As Color

    ''' <summary>
    ''' False only from the Create click until the worker completes; FormClosing cancels any close
    ''' while it is False.
    ''' </summary>
    Public IsClosable As Boolean
    Public IsKmlSelected As Boolean

    ''' <summary>
    ''' Gates both the altitude written to the KML and the elevation texts in each fix description.
    ''' </summary>
    Public IsZAvail As Boolean
    Public IsTimeAvail As Boolean

    ''' <summary>
    ''' These three start as the defaults (UTM zone 31 north, a conversion with zero shifts) and are
    ''' replaced by the CRS buttons; DoWork reads them, so the buttons stay disabled while it runs.
    ''' </summary>
    Public ActEllipsoid As New GeoLibrary.Ellipsoid
    Public ActProjection As ProjectionParam = GeoLibrary.ProjectionParam.SetUTM(31, True)
    Public ActConvParam As ConversionParameters = GeoLibrary.ConversionParameters.SetConversion(0, 0, 0, "WGS_1984")


    'BackgroundWorker: DoWork
    Private Sub BgwCreateKml_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgwCreateKml.DoWork
        'Init variables
        Dim KmlLabelColor As String = WebColor(NavParam.labelstyle.color, UserColorTable)
        ' Each colour becomes a KML aabbggrr hex string once, before the loop, through WebColor.
        Dim KmlFixColor As String = WebColor(NavParam.simbstyle.color, UserColorTable)
        Dim KmlTrackColor As String = WebColor(NavParam.trackstyle.color, UserColorTable)

        Dim OutKmlDoc As System.Xml.Linq.XDocument
        ' Wgs84 is built with the Ellipsoid defaults and is the target of the last conversion
        ' step, while ActEllipsoid is the source ellipsoid of the projected data.
        Dim Wgs84 As New Ellipsoid

        Dim LinePrevName As String

        ' The output path comes from the label that BtOpenKml_Click fills, and Create is only
        ' enabled after that.
        Dim KmlFilename As String = LbKmlFileName.Text
        Dim KmlUseZ As Boolean

        Dim RunLineId As String
        Dim KmlTrackStyleId As String
        Dim KmlFixStyleId As String

        Dim KmlXml As System.Xml.Linq.XElement
        Dim KmlDoc As System.Xml.Linq.XElement
        Dim KmlDocName As System.Xml.Linq.XElement
        Dim KmlFixStyleXml As System.Xml.Linq.XElement
        Dim KmlFixIconStyle As System.Xml.Linq.XElement
        Dim KmlFixLabelStyle As System.Xml.Linq.XElement
        Dim KmlTrackStyleXml As System.Xml.Linq.XElement
        Dim KmlTrackLineStyle As System.Xml.Linq.XElement

        Dim rfix As Integer         'Fix step
        Dim rfixprev As Integer     'Previous Fix step
        Dim rstep As Integer        'Step difference
        Dim n As Integer            'Point counter

        '-----------------------------------------------------------------

        'Check Z available
        If IsZAvail Then
            ' Z goes into the output only when the data has it and at least one of track, label or
            ' symbol asks for it; otherwise every altitude written is 0.
            KmlUseZ = NavParam.trackz Or NavParam.labelz Or NavParam.simbz
        Else
            KmlUseZ = False
        End If

        'Init Strings
        KmlTrackStyleId = "TrackStyle"
        KmlFixStyleId = "FixStyle"

        'XML Kml document initialization
        OutKmlDoc = New XDocument()
        ' The resulting tree is kml > Document, holding a name, the two Style elements and then
        ' one Folder per run line.
        KmlXml = New XElement("kml")
        KmlDoc = New XElement("Document")
        KmlDoc.Add(New XElement("name", "NavImport"))

        'Fix Style setup
        KmlFixStyleXml = New XElement("Style")
        ' Placemarks point at these styles through styleUrl "#" & id, so the ids here must match
        ' the ones passed to KmlCreateLine and KmlCreatePoint.
        KmlFixStyleXml.SetAttributeValue("id", KmlFixStyleId)
        KmlFixIconStyle = New XElement("IconStyle")
        KmlFixIconStyle.Add(New XElement("scale", "0.8"))
        KmlFixIconStyle.Add(New XElement("color", KmlFixColor))
        KmlFixIconStyle.Add(New XElement("Icon", _
                            New XElement("href", "http://maps.google.com/mapfiles/kml/shapes/placemark_circle.png")))
        KmlFixStyleXml.Add(KmlFixIconStyle)
        KmlFixLabelStyle = New XElement("LabelStyle")
        KmlFixLabelStyle.Add(New XElement("scale", "1.0"))
        KmlFixLabelStyle.Add(New XElement("color", KmlLabelColor))
        KmlFixLabelStyle.Add(New XElement("colorMode", "normal"))
        KmlFixStyleXml.Add(KmlFixLabelStyle)

        'Track Style setup
        KmlTrackStyleXml = New XElement("Style")
        KmlTrackStyleXml.SetAttributeValue("id", KmlTrackStyleId)
        KmlTrackLineStyle = New XElement("LineStyle")
        KmlTrackLineStyle.Add(New XElement("color", KmlTrackColor))
        KmlTrackLineStyle.Add(New XElement("width", "2"))
        KmlTrackStyleXml.Add(KmlTrackLineStyle)

        'Add to document
        KmlDoc.Add(KmlFixStyleXml)
        KmlDoc.Add(KmlTrackStyleXml)

        ' Reports 1% so the label moves off 0% once the header is built, before any record is
        ' converted.
        BgwCreateKml.ReportProgress(1)

        'Find step
        rstep = Math.Min(If(NavParam.labelenabled, NavParam.labelstep, Integer.MaxValue), _
                         If(NavParam.simbenabled, NavParam.simbstep, Integer.MaxValue))
        ' rstep is the smaller step of the enabled label and symbol settings, e.g. labels every 10
        ' and symbols every 5 gives 5. With neither enabled it stays Integer.MaxValue, which the
        ' checks below read as "no fix placemarks".
        n = 0   'Init Counter

        'Loop for Run Lines
        Do While True
            ' Each pass of the outer loop starts a run line at index n, and this name is what the
            ' inner loop compares to find where the line ends.
            LinePrevName = NavData(n).line

            'Create folder
            Dim KmlRunLine As XElement
            Dim TempNavevent As Point3D
            Dim TempWgs84 As Point3D
            Dim TempEcef As Point3D
            Dim TempEcefConv As Point3D
            ' The first record of a line is handled here, apart from the inner loop, because it
            ' seeds the track placemark with its first coordinate.
            TempNavevent.X = NavData(n).X
            TempNavevent.Y = NavData(n).Y
            TempNavevent.Z = If(KmlUseZ, NavData(n).Z, 0)

            'GeoFunction Coordinates

            TempWgs84 = GeoFunction.EN2LL(ActEllipsoid, ActProjection, TempNavevent)    'Lat & Lon
            ' Four steps: EN2LL undoes the projection on ActEllipsoid, LL2XYZ turns that into
            ' geocentric XYZ, XYZ2XYZ applies ActConvParam, and XYZ2LL reads latitude and
            ' longitude back on Wgs84. In TempGeo, X is longitude and Y latitude, in radians.
            TempEcef = GeoFunction.LL2XYZ(ActEllipsoid, TempWgs84)          'X, Y & Z centric coord
            TempEcefConv = GeoFunction.XYZ2XYZ(ActConvParam, TempEcef, True)      'Centric to wgs84
            Dim TempGeo As Point3D = GeoFunction.XYZ2LL(Wgs84, TempEcefConv) 'Lat Lon
            'End GeoFunction Coordinates

            KmlRunLine = New XElement("Folder")
            KmlRunLine.Add(New XElement("name", LinePrevName))
            KmlRunLine.Add(New XElement("open", 0))
            ' The track placemark must be the folder's first Placemark, because the inner loop
            ' finds its LineString with Element("Placemark").
            If NavParam.trackenabled Then KmlRunLine.Add(KmlCreateLine(LinePrevName, KmlTrackStyleId, TempGeo))

            If rstep <> Integer.MaxValue Then
                ' For record 0, rfixprev is set equal to rfix, so the test below is false and
                ' record 0 never gets a fix placemark. For example, fix 100 with rstep 10 gives
                ' 100 = 100 and is skipped; a zero or negative fix sets both to 0.
                If n = 0 Then
                    rfix = NavData(n).fix
                    If rfix > 0 Then
                        rfixprev = rfix
                    Else
                        rfixprev = 0
                        rfix = 0
                    End If
                Else
                    ' The first record of a later line is compared with the last record of the
                    ' previous line.
                    rfix = NavData(n).fix
                    rfixprev = NavData(n - 1).fix
                End If
                ' A placemark is added when the fix number is a multiple of rstep and differs from
                ' the previous record's fix, so repeated numbers give only one. With rstep 10 and
                ' fixes 99, 100, 100, 101, only the first 100 gets one.
                If rfix Mod rstep = 0 And rfix <> rfixprev Then
                    KmlRunLine.Add(KmlCreatePoint(NavData(n), KmlFixStyleId, TempGeo, KmlUseZ, NavParam.labeltimefmt))
                End If
            End If

            n = n + 1
            ' n / NavPoints is floating division, and assigning it to an Integer rounds it: n = 3
            ' with NavPoints = 8 gives 37.5, stored as 38. Progress is reported only once per run
            ' line, after its first record.
            outprog = n / NavPoints * 100
            BgwCreateKml.ReportProgress(outprog)

            'Loop for points in the same run
            Do While n <= NavPoints AndAlso LinePrevName = NavData(n).line
                ' AndAlso stops the loop before NavData(n) is read past the last index. Each
                ' further record of the same line adds its coordinate to the track's LineString
                ' and may add a fix placemark.
                TempNavevent.X = NavData(n).X
                TempNavevent.Y = NavData(n).Y
                TempNavevent.Z = If(KmlUseZ, NavData(n).Z, 0)

                'GeoFunction Coordinates
                TempWgs84 = GeoFunction.EN2LL(ActEllipsoid, ActProjection, TempNavevent)    'Lat & Lon
                TempEcef = GeoFunction.LL2XYZ(ActEllipsoid, TempWgs84)          'X, Y & Z centric coord
                TempEcefConv = GeoFunction.XYZ2XYZ(ActConvParam, TempEcef, True)      'Centric to wgs84
                TempGeo = GeoFunction.XYZ2LL(Wgs84, TempEcefConv) 'Lat Lon
                'End GeoFunction Coordinates

                If NavParam.trackenabled Then KmlLineAppendCoord(TempGeo, KmlRunLine.Element("Placemark").Element("LineString"))
                If rstep <> Integer.MaxValue Then
                    ' Inside the loop the previous record always belongs to the same line, so no
                    ' special first-record case is needed.
                    rfix = NavData(n).fix
                    rfixprev = NavData(n - 1).fix
                    If rfix Mod rstep = 0 And rfix <> rfixprev Then
                        KmlRunLine.Add(KmlCreatePoint(NavData(n), KmlFixStyleId, TempGeo, KmlUseZ, NavParam.labeltimefmt))
                    End If
                End If

                n = n + 1
            Loop

            ' The line ends at a change of line name or after index NavPoints. n is then the next
            ' line's first record, and the outer loop starts it, even when it is a single record.
            KmlDoc.Add(KmlRunLine)
            ' The file is written only after the whole tree is built, so an exception during
            ' conversion leaves no new output.
            If n > NavPoints Then
                Exit Do
            End If
        Loop

        KmlXml.Add(KmlDoc)
        OutKmlDoc.Add(KmlXml)
        ' Save overwrites an existing file. Any exception from DoWork reaches RunWorkerCompleted
        ' as e.Error.
        OutKmlDoc.Save(KmlFilename)
    End Sub
    'BackgroundWorker: UpdateProgress
    Private Sub BgwCreateKml_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BgwCreateKml.ProgressChanged
        ' ProgressChanged is raised on the form's thread, so it can update the label, which DoWork
        ' itself does not touch.
        LbProgress.Text = "Done: " & e.ProgressPercentage & "%"
    End Sub
    'BackgroundWorker: WorkCompleted
    Private Sub BgwCreateKml_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwCreateKml.RunWorkerCompleted
        ' Runs on success and on error alike. It re-enables the settings and allows the form to
        ' close again; an error is shown instead of the completion.
        LbProgress.Text = If(e.Error Is Nothing, "Done: 100%", "Export failed")
        BtConvParam.Enabled = True
        BtCreateKml.Enabled = True
        BtOpenKml.Enabled = True
        BtSelCrs.Enabled = True
        BtSelEllipsoid.Enabled = True
        BtSelProjection.Enabled = True
        IsClosable = True
        If e.Error IsNot Nothing Then MessageBox.Show(e.Error.Message, "Export to KML", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    'FormatCrs
    Private Function FormatCrs(ByVal Ellipsoid As Ellipsoid, ByVal Projection As ProjectionParam, ByVal ConvParam As ConversionParameters, ByRef TextEllipsoid As String, ByRef TextProjecion As String, ByRef TextConversion As String) As Boolean
        ' Returns the three display texts through ByRef parameters. Callers pass Label.Text
        ' properties, which VB writes back after the call. The function always returns True, and
        ' an unknown projection method or conversion letter yields empty text.
        Dim TempText As String

        'Ellipsoid
        TempText = Ellipsoid.Name & " (" & Ellipsoid.ID & ")" & vbNewLine
        TempText &= "Semi Mayor Axis: " & Ellipsoid.SemiMayorAxis & vbNewLine
        TempText &= "Inverse Flattening: " & Ellipsoid.InvFlattening
        TextEllipsoid = TempText

        'Projection
        Select Case Projection.Method
            Case "UTM"
                ' Only the UTM case shows its parameters: the zone number and the hemisphere flag.
                TempText = "U.T.M. Fuse " & Projection.UTMzone
                If Projection.IsNorthHemisphere Then
                    TempText &= " North"
                Else
                    TempText &= " South"
                End If
            Case "TMerc" : TempText = "Transverse of Mercator"
            Case "Merc" : TempText = "Mercator"
            Case "LCC1" : TempText = "Lambert Conformal Conic (1SP)"
            Case "LCC2" : TempText = "Lambert Conformal Conic (2SP)"
            Case Else : TempText = ""
        End Select
        TextProjecion = TempText

        'Conversion Parameters
        Select Case UCase(Strings.Left(ConvParam.Method, 1))
            ' The case is chosen by the first letter of Method, upper-cased, so "geocentric" and
            ' "Geocentric" both land here.
            Case "G"
                TempText = "Geocentric Translation (3 param)" & vbNewLine
                TempText &= "dX:" & Format(ConvParam.DeltaX, "0.000")
                TempText &= " dY:" & Format(ConvParam.DeltaY, "0.000")
                TempText &= " dZ:" & Format(ConvParam.DeltaZ, "0.000")
            Case "P"
                TempText = "Position Vector (UK 7 param)" & vbNewLine
                TempText &= "dX:" & Format(ConvParam.DeltaX, "0.000")
                TempText &= " dY:" & Format(ConvParam.DeltaY, "0.000")
                TempText &= " dZ:" & Format(ConvParam.DeltaZ, "0.000") & vbNewLine
                ' Rotations are stored in radians and shown in arc seconds, as RadDeg × 3600. For
                ' example, 1e-6 rad is 0.0000573 degrees, shown as 0.206.
                TempText &= "rX:" & Format(EMath.RadDeg(ConvParam.RotationXrad) * 3600, "0.000")
                TempText &= " rY:" & Format(EMath.RadDeg(ConvParam.RotationYrad) * 3600, "0.000")
                TempText &= " rZ:" & Format(EMath.RadDeg(ConvParam.RotationZrad) * 3600, "0.000") & vbNewLine
                TempText &= "Scale Diff (ppm):" & Format(ConvParam.ScaleFactorPPM, "0.0000")
            Case "C"
                TempText = "Coordinate Frame Rotation (US 7 param)" & vbNewLine
                TempText &= "dX:" & Format(ConvParam.DeltaX, "0.000")
                TempText &= " dY:" & Format(ConvParam.DeltaY, "0.000")
                TempText &= " dZ:" & Format(ConvParam.DeltaZ, "0.000") & vbNewLine
                TempText &= "rX:" & Format(EMath.RadDeg(ConvParam.RotationXrad) * 3600, "0.000")
                TempText &= " rY:" & Format(EMath.RadDeg(ConvParam.RotationYrad) * 3600, "0.000")
                TempText &= " rZ:" & Format(EMath.RadDeg(ConvParam.RotationZrad) * 3600, "0.000") & vbNewLine
                TempText &= "Scale Diff (ppm):" & Format(ConvParam.ScaleFactorPPM, "0.0000")
            Case "M"
                TempText = "Molodensky-Badekas (10-param)" & vbNewLine
                TempText &= "dX:" & Format(ConvParam.DeltaX, "0.000")
                TempText &= " dY:" & Format(ConvParam.DeltaY, "0.000")
                TempText &= " dZ:" & Format(ConvParam.DeltaZ, "0.000") & vbNewLine
                TempText &= "rX:" & Format(EMath.RadDeg(ConvParam.RotationXrad) * 3600, "0.000")
                TempText &= " rY:" & Format(EMath.RadDeg(ConvParam.RotationYrad) * 3600, "0.000")
                TempText &= " rZ:" & Format(EMath.RadDeg(ConvParam.RotationZrad) * 3600, "0.000") & vbNewLine
                TempText &= "Scale Diff (ppm):" & Format(ConvParam.ScaleFactorPPM, "0.0000") & vbNewLine
                ' Only the 10-parameter case also shows the rotation point, with two decimals.
                TempText &= "Xp:" & Format(ConvParam.RotationPointX, "0.00")
                TempText &= " Yp:" & Format(ConvParam.RotationPointY, "0.00")
                TempText &= " Zp:" & Format(ConvParam.RotationPointZ, "0.00")
            Case Else : TempText = ""
        End Select
        TextConversion = TempText

        Return True
    End Function
    'WebColor
    Private Function WebColor(ByVal ColorID As Integer, ByVal ColorTable() As Color) As String
        Dim HexColor As String

        ' KML expects aabbggrr, the reverse of ARGB for the colour channels. Opaque red (A 255, R
        ' 255, G 0, B 0) gives "FF0000FF". ColorID must be a valid index into ColorTable.
        HexColor = ColorTable(ColorID).A.ToString("X2")     'Alpha
        HexColor &= ColorTable(ColorID).B.ToString("X2")    'Blue
        HexColor &= ColorTable(ColorID).G.ToString("X2")    'Green
        HexColor &= ColorTable(ColorID).R.ToString("X2")    'Red
        Return HexColor
    End Function
    'KmlCreateLine
    Private Function KmlCreateLine(ByVal Name As String, ByVal Style As String, ByVal FirstPoint As Point3D) As XElement
        'Create XElemnts
        Dim Placemark As XElement
        Dim LineString As XElement

        ' Builds the track Placemark whose LineString holds only the first point.
        ' KmlLineAppendCoord later extends the coordinates element created here, so it must remain
        ' a direct child of LineString.
        Placemark = New XElement("Placemark")
        Placemark.Add(New XElement("name", Name))
        Placemark.Add(New XElement("styleUrl", "#" & Style))
        LineString = New XElement("LineString")
        LineString.Add(New XElement("tessellate", 1))
        ' KML wants longitude,latitude,altitude, with "." as the decimal mark. X holds longitude and
        ' Y latitude, both in radians.
        LineString.Add(New XElement("coordinates", _
                                    JoinInvariant(EMath.RadDeg(FirstPoint.X), EMath.RadDeg(FirstPoint.Y), FirstPoint.Z)))
        Placemark.Add(LineString)

        Return Placemark
    End Function
    'KmlLineAppendCoord
    Private Function KmlLineAppendCoord(ByVal NewPoint As Point3D, ByRef Placemark As XElement) As Boolean
        ' DoWork passes the LineString element, not the Placemark, and coordinates is looked up as
        ' its direct child. Tuples are separated by a single space; the function always returns
        ' True.
        Dim OldCoord As String = Placemark.Element("coordinates").Value

        Dim NewCoord As String = OldCoord & " " & JoinInvariant(EMath.RadDeg(NewPoint.X), EMath.RadDeg(NewPoint.Y), NewPoint.Z)
        Placemark.Element("coordinates").Value = NewCoord

        Return True
    End Function
    'KmlCreatePoint
    Private Function KmlCreatePoint(ByVal NavPoint As Structures.navevent, _
                                    ByVal Style As String, _
                                    ByVal FixPoint As Point3D, _
                                    ByVal UseZ As Boolean, _
                                    ByVal TimeFormat As String) As XElement
        'Init Elements
        Dim doctext As String
        Dim placemark As XElement
        Dim Timetext As String
        Dim ZText As String
        Dim RealZText As String
        Dim point As XElement
        'Set timetext
        If IsTimeAvail Then Timetext = Format(NavPoint.time, TimeFormat)
        If Not IsTimeAvail Then Timetext = "N.A."
        'Set ZText & RealZText
        If IsZAvail Then
            ' ZText shows the record's own Z in the source system; RealZText shows the converted
            ' height, and only when Z is also written to the output.
            ZText = Format(NavPoint.Z, "0.000") & "m"
        Else
            ZText = "N.A."
        End If
        If IsZAvail Then
            If UseZ Then
                RealZText = Format(FixPoint.Z, "0.00") & "m"
            Else
                RealZText = "N.A."
            End If
        Else
            RealZText = "N.A."
        End If
        'Elements description
        doctext = "<b>Point informations</b><br><br>"
        doctext &= "<b>RunLine: " & NavPoint.line & "</b><br>"
        doctext &= "Easting: " & Format(NavPoint.X, "0.000") & "m<br>"
        doctext &= "Northing: " & Format(NavPoint.Y, "0.000") & "m<br>"
        doctext &= "Elevation: " & ZText & "<br>"
        doctext &= "Fix No.: " & NavPoint.fix & "<br>"
        doctext &= "Fix Time: " & Timetext & "<br><br>"
        ' FixPoint.Y is latitude and X is longitude, both in radians, matching the coordinates
        ' written below.
        doctext &= "(WGS84) Latitude: " & Formattings.FormatDMS(FixPoint.Y, Formattings.DmsFormat.DmsSepSym, Formattings.DmsSign.NE_Sign, 4, True) & "<br>"
        doctext &= "(WGS84) Longitude: " & Formattings.FormatDMS(FixPoint.X, Formattings.DmsFormat.DmsSepSym, Formattings.DmsSign.NE_Sign, 4, False) & "<br>"
        doctext &= "(WGS84) Elevation: " & RealZText
        'Create XElemnts
        placemark = New XElement("Placemark")
        ' The fix number is the placemark's name, so it is what the label shows on the map.
        placemark.Add(New XElement("name", NavPoint.fix))
        placemark.Add(New XElement("styleUrl", "#" & Style))
        placemark.Add(New XElement("description", New XCData(doctext)))
        point = New XElement("Point")
        point.Add(New XElement("coordinates", _
                               JoinInvariant(EMath.RadDeg(FixPoint.X), EMath.RadDeg(FixPoint.Y), FixPoint.Z)))
        placemark.Add(point)

        Return placemark
    End Function

#Region "ButtonClick"

    'Form: Load
    Private Sub frmExportKml_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Select & Format CRS
        FormatCrs(ActEllipsoid, ActProjection, ActConvParam, LbEllipsoid.Text, LbProjection.Text, LbConversionParameters.Text)

        'Set Label Text
        LbCrsFileName.Text = "Not Selected"
        ' "*.kml" is only a placeholder; Create stays disabled until BtOpenKml_Click stores a real
        ' path.
        LbKmlFileName.Text = "*.kml"

        'Set "NotDoing" strings
        LbProgress.Text = "0.0%"

        'Button: Disabled
        BtCreateKml.Enabled = False

        'Flag Set
        IsClosable = True
        IsKmlSelected = False
    End Sub
    'Form: Closing
    Private Sub frmExportKml_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Check if closing is possibile
        If IsClosable Then
            ' Closing is refused while an export is running, because the completion handler still
            ' updates this form's controls.
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub
    'Button: Create Kml Click
    Private Sub BtCreateKml_Click(sender As System.Object, e As System.EventArgs) Handles BtCreateKml.Click

        'Disable settings
        BtConvParam.Enabled = False
        ' Every setting is locked because DoWork reads the CRS fields and the output label. This
        ' also keeps a second RunWorkerAsync from starting while the worker is busy.
        BtCreateKml.Enabled = False
        BtOpenKml.Enabled = False
        BtSelCrs.Enabled = False
        BtSelEllipsoid.Enabled = False
        BtSelProjection.Enabled = False
        IsClosable = False

        BgwCreateKml.RunWorkerAsync()
    End Sub
    'Button: Kml Click
    Private Sub BtOpenKml_Click(sender As System.Object, e As System.EventArgs) Handles BtOpenKml.Click
        Dim KmlFileNameSelected As String
        ' This is a save dialog. CheckFileExists = False lets the user name a new file, and
        ' AddExtension adds .kml when it is omitted.
        Dim OpenKmlDiag As New SaveFileDialog()

        'OpenDialog setup
        OpenKmlDiag.AddExtension = True
        OpenKmlDiag.CheckFileExists = False
        OpenKmlDiag.CheckPathExists = True
        OpenKmlDiag.DefaultExt = "*.kml"
        OpenKmlDiag.FileName = "NavPlot.kml"
        OpenKmlDiag.Filter = "Kml files (*.kml)|*.kml"
        OpenKmlDiag.FilterIndex = 1
        OpenKmlDiag.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        OpenKmlDiag.RestoreDirectory = True
        OpenKmlDiag.Title = "Save as..."

        'ShowDialog
        If OpenKmlDiag.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Create is enabled only here, once an output path exists.
            KmlFileNameSelected = OpenKmlDiag.FileName
            LbKmlFileName.Text = KmlFileNameSelected
            IsKmlSelected = True
            BtCreateKml.Enabled = True
        End If
    End Sub
    'Button: Crs Click
    Private Sub BtSelCrs_Click(sender As System.Object, e As System.EventArgs) Handles BtSelCrs.Click
        Dim OpenCrsDiag As New OpenFileDialog
        Dim CrsInitDir As String
        Dim CrsFileName As String

        'Init location path
        CrsInitDir = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        ' Only the starting folder of the dialog is chosen: the GeoCalc, RoutePlanner and
        ' NavImport crs folders under common application data in that order, then the desktop.
        CrsInitDir = CrsInitDir & "\PelreRo Software\GeoCalc\crs"
        If Not IO.Directory.Exists(CrsInitDir) Then
            CrsInitDir = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            CrsInitDir = CrsInitDir & "\PelreRo Software\RoutePlanner\crs"
            If Not IO.Directory.Exists(CrsInitDir) Then
                CrsInitDir = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                CrsInitDir = CrsInitDir & "\PelreRo Software\NavImport\crs"
                If Not IO.Directory.Exists(CrsInitDir) Then
                    CrsInitDir = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                End If
            End If
        End If

        'OpenDialog setup
        OpenCrsDiag.AddExtension = True
        OpenCrsDiag.CheckFileExists = True
        OpenCrsDiag.CheckPathExists = True
        OpenCrsDiag.DefaultExt = "*.crsx"
        OpenCrsDiag.FileName = ""
        OpenCrsDiag.Filter = "Coordinate Reference System files (*.crs, *.crsx)|*.crs; *.crsx"
        OpenCrsDiag.FilterIndex = 1
        OpenCrsDiag.InitialDirectory = CrsInitDir
        OpenCrsDiag.Multiselect = False
        OpenCrsDiag.RestoreDirectory = True
        OpenCrsDiag.Title = "Open..."

        'ShowDiaog
        If OpenCrsDiag.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CrsFileName = OpenCrsDiag.FileName
            LbCrsFileName.Text = CrsFileName

            ' Names ending in "crsx" go to the XML loader LoadDatumX; ".crs" files and any others
            ' go to LoadDatum. The labels are refreshed only when loading succeeds.
            Select Case Strings.Right(CrsFileName, 4)
                Case "crsx"
                    If GeoLibrary.CrsFiles.LoadDatumX(CrsFileName, ActEllipsoid, ActProjection, ActConvParam) Then
                        FormatCrs(ActEllipsoid, ActProjection, ActConvParam, LbEllipsoid.Text, LbProjection.Text, LbConversionParameters.Text)
                    Else
                        MessageBox.Show("ERROR!!!!!!", "Load Source Coordinate Reference System Parameters", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Case Else
                    If GeoLibrary.CrsFiles.LoadDatum(CrsFileName, ActEllipsoid, ActProjection, ActConvParam) Then
                        FormatCrs(ActEllipsoid, ActProjection, ActConvParam, LbEllipsoid.Text, LbProjection.Text, LbConversionParameters.Text)
                    Else
                        MessageBox.Show("ERROR!!!!!!", "Load Source Coordinate Reference System Parameters", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
            End Select
        End If
    End Sub
    'Button: Ellipsoid Click
    Private Sub BtSelEllipsoid_Click(sender As System.Object, e As System.EventArgs) Handles BtSelEllipsoid.Click
        Dim Ellipsoids(0) As GeoLibrary.Ellipsoid
        Dim ToWgs84Ellipsoids As Integer
        ' The dialog opens on the current ellipsoid, and ActEllipsoid is replaced only when the
        ' user confirms with OK.
        Dim EllipsoidDiag As New GeoLibrary.frmEllipsoid(ActEllipsoid)

        ToWgs84Ellipsoids = GeoLibrary.EPSGellipsoids.PopulateArray(Ellipsoids)
        If EllipsoidDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            ActEllipsoid = EllipsoidDiag.SelectedEllipsoid
            FormatCrs(ActEllipsoid, ActProjection, ActConvParam, LbEllipsoid.Text, LbProjection.Text, LbConversionParameters.Text)
        End If
    End Sub
    'Button: Projection Click
    Private Sub BtSelProjection_Click(sender As System.Object, e As System.EventArgs) Handles BtSelProjection.Click
        ' ActProjection changes only on OK, and the labels are reformatted with the other two
        ' parts unchanged.
        Dim ProjectionDiag As New GeoLibrary.frmProjection(ActProjection)
        If ProjectionDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            ActProjection = ProjectionDiag.SelectedProjection
            FormatCrs(ActEllipsoid, ActProjection, ActConvParam, LbEllipsoid.Text, LbProjection.Text, LbConversionParameters.Text)
        End If
    End Sub
    'Button: Convertion Parameters Click
    Private Sub BtConvParam_Click(sender As System.Object, e As System.EventArgs) Handles BtConvParam.Click
        ' The dialog starts from the current conversion, and its SelectedToWgs84 result becomes
        ' ActConvParam only on OK.
        Dim ConvParamDiag As New GeoLibrary.frmConvParam(ActConvParam)
        If ConvParamDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            ActConvParam = ConvParamDiag.SelectedToWgs84
            FormatCrs(ActEllipsoid, ActProjection, ActConvParam, LbEllipsoid.Text, LbProjection.Text, LbConversionParameters.Text)
        End If
    End Sub

#End Region

End Class

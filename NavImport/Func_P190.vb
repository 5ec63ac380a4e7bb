' Converts between dates given as a year, a day of the year and a six-digit time and .NET dates,
' and saves a p190 header description to an XML file and reads it back. SaveP190Header builds the
' document in a fixed order: H-fields, vessels, offsets, the surveyed and processed datums through
' SaveDatumXElement, then the surveyed-to-processed conversion. LoadP190Header looks up the same
' element names and calls LoadDatumXElement for each datum section. Inside single elements, "|"
' separates record fields and "," separates coordinate values, so writer and reader must keep the
' same separators and field order. Conversion and projection sections are written per method and
' read back by switching on the method name, with rotations written in seconds.
Imports System.Math
Imports System.Xml.Linq

Imports GeoLibrary.EMath
Imports GeoLibrary
Imports NavImport.Structures
Imports System.Globalization

Module Func_P190


    ''' <summary>
    ''' Turns a day of the year into month and day, joins them with the year and a six-character
    ''' hhmmss time into "yyyy-MM-dd HH:mm:ss", and parses that text. The return value tells whether
    ''' the parse worked, and ResultDate holds the result.
    ''' </summary>
    Public Function ConvJulDay(Year As Integer, DayOfTheYear As Integer, HHmmss As String, ByRef ResultDate As Date) As Boolean

        Dim tmpDOY As Integer = DayOfTheYear
        ' February's length depends on the year. In 2020 day 60 is February 29, but in 2019 the
        ' same day 60 becomes March 1.
        Dim MthDays As Integer = If(Date.IsLeapYear(Year), 29, 28)
        Dim Months As Integer

        ' Each level subtracts the length of the month before it until the rest fits. For 2019 and
        ' day 100: 100 > 31 gives 69, 69 > 28 gives 41, 41 > 31 gives 10, and 10 <= 30 lands on
        ' April 10.
        If tmpDOY <= 31 Then
            Months = 1
        Else
            tmpDOY -= 31
            If tmpDOY <= MthDays Then
                Months = 2
            Else
                tmpDOY -= MthDays
                If tmpDOY <= 31 Then
                    Months = 3
                Else
                    tmpDOY -= 31
                    If tmpDOY <= 30 Then
                        Months = 4
                    Else
                        tmpDOY -= 30
                        If tmpDOY <= 31 Then
                            Months = 5
                        Else
                            tmpDOY -= 31
                            If tmpDOY <= 30 Then
                                Months = 6
                            Else
                                tmpDOY -= 30
                                If tmpDOY <= 31 Then
                                    Months = 7
                                Else
                                    tmpDOY -= 31
                                    If tmpDOY <= 31 Then
                                        Months = 8
                                    Else
                                        tmpDOY -= 31
                                        If tmpDOY <= 30 Then
                                            Months = 9
                                        Else
                                            tmpDOY -= 30
                                            If tmpDOY <= 31 Then
                                                Months = 10
                                            Else
                                                tmpDOY -= 31
                                                If tmpDOY <= 30 Then
                                                    Months = 11
                                                Else
                                                    tmpDOY -= 30
                                                    ' Whatever is left after November falls into
                                                    ' December without a bound check. A day number past
                                                    ' the end of the year gives a day above 31, which
                                                    ' the parse below rejects. Day 0 or a negative day
                                                    ' stays in month 1 with day 0 or a negative day,
                                                    ' which is also rejected.
                                                    Months = 12
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' HHmmss is cut by position: characters 1–2 are hours, 3–4 are minutes and the last two
        ' are seconds. With "143005", year 2019 and day 100, the text is "2019-04-10 14:30:05".
        Dim DateString As String = Format(Year, "0000") & "-" &
                                   Format(Months, "00") & "-" &
                                   Format(tmpDOY, "00") & " " &
                                   Left(HHmmss, 2) & ":" &
                                   Right(Left(HHmmss, 4), 2) & ":" &
                                   Right(HHmmss, 2)

        ' The exact format with the invariant culture makes the parse independent of regional
        ' settings. AssumeLocal marks the parsed value as local time, because the text carries no
        ' zone.
        If Date.TryParseExact(DateString, "yyyy-MM-dd HH:mm:ss",
                              CultureInfo.InvariantCulture,
                              System.Globalization.DateTimeStyles.AssumeLocal,
                              ResultDate) Then
            Return True
        Else
            ' On failure ResultDate is still overwritten with the current time. Callers must check
            ' the Boolean result and must not rely on ResultDate alone.
            ResultDate = Date.Now
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds the reverse form of ConvJulDay's inputs without the year: a three-digit day of the
    ''' year followed by HHmmss. 2019-04-10 14:30:05 gives "100143005".
    ''' </summary>
    Public Function FormatJulianDate(FixDate As Date) As String

        FormatJulianDate = Format(FixDate.DayOfYear, "000") & Format(FixDate, "HHmmss")

    End Function

    ''' <summary>
    ''' Writes the whole header as an XML document to FileName, replacing the file if it exists. The
    ''' only return value is True, so any failure, such as a missing list or an unwritable path,
    ''' reaches the caller as an exception.
    ''' </summary>
    Public Function SaveP190Header(HeaderDefinition As p190header, FileName As String) As Boolean

        Dim NewP190 As New XDocument

        ' <?xml version="1.0" encoding="UTF-8" standalone="yes"?>
        '
        NewP190.Declaration = New XDeclaration("1.0", "UTF-8", "yes")

        ' <p190header>
        '     <H0100>...</H0100>
        '     <H0101>...</H0101>
        '     <H0200>2019-05-09</H0200>
        '     <H0201>2019-05-10</H0201>
        '     <H0202>v1.0</H0202>
        '     <H0203>W125</H0203>
        '     <H0300>Absolute</H0300>
        '     <H0400>0.9</H0400>
        '     <H0500>GPS</H0500>
        '     <H0600>Post Processed</H0600>
        '     <H0700>            P7111 (N:GK-Zone 4 / NL RD) WGS84</H0700>
        '     <H1000> 0.5</H1000>
        '     <H1700>MAT|m</H1700>
        '     <Vessels>
        '       <Vessel>
        '          <Name>...</Name>
        '          <Source>Seg GPS Ant2</Source>
        '          <Streamer>Strm1</Streamer>
        '       </Vessel>
        '    </Vessels>
        '    <Offsets>
        '       <Node>CRP|0|False|0|0</Node>
        '       <Node>GunStb|5|False|7|0</Node>
        '       <Node>Ant2|0|True|2|0</Node>
        '    </Offsets>
        '    <SurveyedDatum version="0.1">
        '        <ellipsoid>
        '            <code>7005</code>
        '            <name>WGS84</name>
        '            <semimajoraxis>6378137.0</semimajoraxis>
        '            <inverseflattening>298.257223563</inverseflattening>
        '        </ellipsoid>
        '        <projection method="UTM">
        '            <zone>31</zone>
        '            <hemisphere>North</hemisphere>
        '        </projection>
        '        <conversion method="GC3p">
        '            <datum>WGS84</datum>
        '            <shift>          0.000,           0.000,          0.000</shift>
        '        </conversion>
        '    </SurveyedDatum>
        '    <ProcessedDatum version="0.1">
        '        <ellipsoid>
        '           <code>7002</code>
        '           <name>Bessel1841</name>
        '           <semimajoraxis>6377397.155</semimajoraxis>
        '           <inverseflattening>299.152812799967</inverseflattening>
        '        </ellipsoid>
        '        <projection method="TMerc">
        '            <origin unit="deg">5.38720621,52.15616056</origin>
        '            <scalefactor>0.9999079</scalefactor>
        '            <falsecoords>155000.0,463000.0</falsecoords>
        '        </projection>
        '        <conversion method="GC3p">
        '           <datum>ED50</datum>
        '           <shift>       -116.784,         -79.614,        -152.041</shift>
        '        </conversion>
        '    </ProcessedDatum>
        '    <SurveyedProcessedConversion>
        '        <datum>ED50</datum>
        '        <shift>       -116.784,         -79.614,        -152.041</shift>
        '    </SurveyedProcessedConversion>
        ' </p190header>

        Dim HeaderXML As New XElement("p190header")

        ' The H-element names are the keys LoadP190Header looks up, so renaming one here breaks
        ' reading. The two dates use the fixed "yyyy-MM-dd" pattern that the loader parses
        ' exactly.
        HeaderXML.Add(New XElement("H0100", HeaderDefinition.SrvArea))
        HeaderXML.Add(New XElement("H0101", HeaderDefinition.SrvDetail))
        HeaderXML.Add(New XElement("H0200", Format(HeaderDefinition.SrvDate, "yyyy-MM-dd")))
        HeaderXML.Add(New XElement("H0201", Format(HeaderDefinition.TapeDate, "yyyy-MM-dd")))
        HeaderXML.Add(New XElement("H0202", HeaderDefinition.TapeVrs))
        HeaderXML.Add(New XElement("H0203", HeaderDefinition.LinePrfx))
        HeaderXML.Add(New XElement("H0300", HeaderDefinition.DetClt))
        HeaderXML.Add(New XElement("H0400", HeaderDefinition.DetGeo))
        HeaderXML.Add(New XElement("H0500", HeaderDefinition.DetPos))
        HeaderXML.Add(New XElement("H0600", HeaderDefinition.DetPrc))
        HeaderXML.Add(New XElement("H0700", HeaderDefinition.DscrPosSys))
        ' The loader parses H1000 as a Decimal with the invariant culture, so whatever this writes
        ' must use "." as the decimal mark.
        HeaderXML.Add(New XElement("H1000", HeaderDefinition.GmtSft))
        ' VertDat must have at least two entries, and only the first two are written. The loader
        ' splits the text back on "|", so neither entry may contain "|".
        HeaderXML.Add(New XElement("H1700", HeaderDefinition.VertDat(0) & "|" & HeaderDefinition.VertDat(1)))

        '<Vessels>
        '   <Vessel>
        '      <Name>...</Name>
        '      <Source>Seg GPS Ant 1</Source>
        '      <Source>Seg GPS Ant 2</Source>
        '      <Streamer>Strm1</Streamer>
        '    </Vessel>
        '</Vessels>

        Dim VslXML As New XElement("Vessels")
        ' Each vessel becomes one Vessel element with one Name, then one Source element per source
        ' and one Streamer element per streamer, in list order. Vsls, Sources and Streamers must
        ' not be Nothing.
        For i As Integer = 0 To HeaderDefinition.Vsls.Count - 1

            Dim VslNodeXML As New XElement("Vessel")

            VslNodeXML.Add(New XElement("Name", HeaderDefinition.Vsls(i).VesselName))
            For j As Integer = 0 To HeaderDefinition.Vsls(i).Sources.Count - 1
                VslNodeXML.Add(New XElement("Source", HeaderDefinition.Vsls(i).Sources(j)))
            Next
            For j As Integer = 0 To HeaderDefinition.Vsls(i).Streamers.Count - 1
                VslNodeXML.Add(New XElement("Streamer", HeaderDefinition.Vsls(i).Streamers(j)))
            Next

            VslXML.Add(VslNodeXML)

        Next

        HeaderXML.Add(VslXML)

        '    <Offsets>
        '       <Node>CRP|0|False|0|0</Node>
        '       <Node>GunStb|5|False|7|0</Node>
        '       <Node>Ant2|0|True|2|0</Node>
        '    </Offsets>

        Dim OffXML As New XElement("Offsets")

        For i As Integer = 0 To HeaderDefinition.Ofts.Count - 1

            ' An offset is stored as name|vessel|polar flag|x or range|y or angle, the field order
            ' the loader expects. "GunStb|5|False|7|0" reads back as name GunStb, vessel 5, not
            ' polar, X_Range 7 and Y_Angle 0. CStr follows the current culture, so a decimal
            ' X_Range may be written with a comma on some systems.
            Dim tmpString As String = HeaderDefinition.Ofts(i).OffsetName & "|"
            tmpString &= CStr(HeaderDefinition.Ofts(i).VesselID) & "|"
            tmpString &= CStr(HeaderDefinition.Ofts(i).IsPolar) & "|"
            tmpString &= CStr(HeaderDefinition.Ofts(i).X_Range) & "|"
            tmpString &= CStr(HeaderDefinition.Ofts(i).Y_Angle)
            OffXML.Add(New XElement("Node", tmpString))
        Next

        HeaderXML.Add(OffXML)

        '    <SurveyedDatum version="0.1">
        '        <ellipsoid>
        '            <code>7005</code>
        '            <name>WGS84</name>
        '            <semimajoraxis>6378137.0</semimajoraxis>
        '            <inverseflattening>298.257223563</inverseflattening>
        '        </ellipsoid>
        '        <projection method="UTM">
        '            <zone>31</zone>
        '            <hemisphere>North</hemisphere>
        '        </projection>
        '        <conversion method="GC3p">
        '            <datum>WGS84</datum>
        '            <shift>          0.000,           0.000,          0.000</shift>
        '        </conversion>
        '    </SurveyedDatum>

        HeaderXML.Add(SaveDatumXElement("SurveyedDatum", HeaderDefinition.SrvEll,
                                        HeaderDefinition.SrvPrj, HeaderDefinition.SrvSft))
        ' Both datum sections go through the same helper, so they share one layout and differ only
        ' in element name and source fields.
        HeaderXML.Add(SaveDatumXElement("ProcessedDatum", HeaderDefinition.PrcEll,
                                        HeaderDefinition.PrcPrj, HeaderDefinition.PrcSft))

        '    <SurveyedProcessedConversion>
        '        <datum method="GC3p">ED50</datum>
        '        <shift>       -116.784,         -79.614,        -152.041</shift>
        '    </SurveyedProcessedConversion>

        Dim ConvXML As New XElement("SurveyedProcessedConversion")

        ' Here the method attribute sits on the SurveyedProcessedConversion element itself. The
        ' loader reads this section only when the element has attributes, so the method attribute
        ' is what makes it load.
        ConvXML.Add(New XElement("datum", HeaderDefinition.SrvPrctSft.DatumName))
        ConvXML.SetAttributeValue("method", HeaderDefinition.SrvPrctSft.ShortMethod)

        ' The rotation element is built for every method but added only in the seven- and
        ' ten-parameter branches below. Its unit is "sec", which the loader divides by 3600 before
        ' DegRad.
        Dim tmpConver As New XElement("rotation")
        tmpConver.SetAttributeValue("unit", "sec")
        tmpConver.Value = JoinInvariant(HeaderDefinition.SrvPrctSft.RotationXsec, HeaderDefinition.SrvPrctSft.RotationYsec, HeaderDefinition.SrvPrctSft.RotationZsec)

        ' The branches match the exact ShortMethod strings, case included. The loader, by
        ' contrast, switches on the first letter only (G, P, C or M), so a method must keep that
        ' first letter to read back into the same branch.
        Select Case HeaderDefinition.SrvPrctSft.ShortMethod

            Case "GC3p"
                ConvXML.Add(New XElement("shift", JoinInvariant(HeaderDefinition.SrvPrctSft.DeltaX, HeaderDefinition.SrvPrctSft.DeltaY, HeaderDefinition.SrvPrctSft.DeltaZ)))

            Case "PV7p", "CF7p"
                ConvXML.Add(New XElement("shift", JoinInvariant(HeaderDefinition.SrvPrctSft.DeltaX, HeaderDefinition.SrvPrctSft.DeltaY, HeaderDefinition.SrvPrctSft.DeltaZ)))
                ConvXML.Add(tmpConver)
                ' CStr writes the scale factor in the current culture, and the loader reads it
                ' with CDbl, also in the current culture. Unlike the comma-joined values, this one
                ' round-trips only under matching regional settings.
                ConvXML.Add(New XElement("scalefactor", CStr(HeaderDefinition.SrvPrctSft.ScaleFactorPPM)))

            Case "MB10p"

                ConvXML.Add(New XElement("shift", JoinInvariant(HeaderDefinition.SrvPrctSft.DeltaX, HeaderDefinition.SrvPrctSft.DeltaY, HeaderDefinition.SrvPrctSft.DeltaZ)))
                ConvXML.Add(tmpConver)
                ConvXML.Add(New XElement("scalefactor", CStr(HeaderDefinition.SrvPrctSft.ScaleFactorPPM)))
                ' Only the ten-parameter method adds the point the rotation is applied about, as
                ' three comma-joined values in X, Y, Z order.
                ConvXML.Add(New XElement("referencepoint", JoinInvariant(HeaderDefinition.SrvPrctSft.RotationPointX, HeaderDefinition.SrvPrctSft.RotationPointY, HeaderDefinition.SrvPrctSft.RotationPointZ)))
            Case Else
                ' Any other method writes only the shift. The loader's fallback rebuilds such a
                ' conversion with a zero shift, so these values are not restored.
                ConvXML.Add(New XElement("shift", JoinInvariant(HeaderDefinition.SrvPrctSft.DeltaX, HeaderDefinition.SrvPrctSft.DeltaY, HeaderDefinition.SrvPrctSft.DeltaZ)))

        End Select

        HeaderXML.Add(ConvXML)

        NewP190.Add(HeaderXML)

        ' Save overwrites FileName. The XML declaration set above makes the file start with a
        ' UTF-8, standalone declaration.
        NewP190.Save(FileName)

        Return True

    End Function

    ''' <summary>
    ''' Reads a header written by SaveP190Header. HeaderDefinition is replaced only at the very end,
    ''' so on a False return the caller's header is left untouched. The reads of the H-fields sit
    ''' outside any Try, so a missing or badly formatted value there throws to the caller instead of
    ''' returning False; a datum section that does not load returns False. Numbers joined by commas
    ''' are written and read with "." as the decimal mark.
    ''' </summary>
    Public Function LoadP190Header(ByRef HeaderDefinition As p190header, FileName As String) As Boolean

        ' All values go into this staging copy. Any early return False leaves the caller's
        ' HeaderDefinition as it was.
        Dim tmpHeader As p190header = New p190header
        Dim P190 As XDocument

        Dim ConversionParam As String
        Dim ConversionMethod As String
        Dim p190line(0) As String

        Try
            ' A missing file or malformed XML ends the load with False before any field is read.
            P190 = XDocument.Load(FileName)
        Catch ex As Exception
            Return False
        End Try

        ' Each H-field takes the value of the first element with that name anywhere in the
        ' document. A missing element gives Nothing rather than an exception for the plain string
        ' fields.
        tmpHeader.SrvArea = P190.Descendants("H0100").Value
        tmpHeader.SrvDetail = P190.Descendants("H0101").Value
        ' ParseExact with "yyyy-MM-dd" accepts only the form SaveP190Header writes. Any other
        ' layout throws here, outside a Try.
        tmpHeader.SrvDate = Date.ParseExact(P190.Descendants("H0200").Value,
                                            "yyyy-MM-dd", CultureInfo.InvariantCulture)
        tmpHeader.TapeDate = Date.ParseExact(P190.Descendants("H0201").Value,
                                             "yyyy-MM-dd", CultureInfo.InvariantCulture)
        tmpHeader.TapeVrs = P190.Descendants("H0202").Value
        tmpHeader.LinePrfx = P190.Descendants("H0203").Value
        tmpHeader.DetClt = P190.Descendants("H0300").Value
        tmpHeader.DetGeo = P190.Descendants("H0400").Value
        tmpHeader.DetPos = P190.Descendants("H0500").Value
        tmpHeader.DetPrc = P190.Descendants("H0600").Value
        tmpHeader.DscrPosSys = P190.Descendants("H0700").Value
        tmpHeader.GmtSft = Decimal.Parse(P190.Descendants("H1000").Value, CultureInfo.InvariantCulture)
        ' Split on "|" undoes the join in SaveP190Header. The result has as many entries as there
        ' are separators plus one, so "MAT|m" gives two entries.
        tmpHeader.VertDat = Split(P190.Descendants("H1700").Value, "|")

        ' <Vessels>
        '    <Vessel>
        '       <Name>...</Name>
        '       <Source>Seg GPS Ant2</Source>
        '       <Streamer>Strm1</Streamer>
        '    </Vessel>
        ' </Vessels>

        Try
            ' With no Vessel elements, the count is 0 and both arrays are declared with upper
            ' bound -1, which makes them empty. Vsls then ends up as an empty array.
            Dim vslCount As Integer = P190.Descendants("Vessel").Count
            Dim vslNodes(vslCount - 1) As XElement
            Dim NodeValue As XElement

            ' ToArray replaces the array declared just above, so its size only has to match
            ' vslCount.
            vslNodes = P190.Descendants("Vessel").ToArray

            ReDim tmpHeader.Vsls(vslCount - 1)

            For i As Integer = 0 To vslCount - 1

                NodeValue = vslNodes(i).Element("Name")

                ' A vessel without a Name element makes NodeValue Nothing. Reading its Value then
                ' throws, and the catch below turns that into False.
                tmpHeader.Vsls(i) = New p190header.p190vessel(NodeValue.Value)

                ' Index 0 is treated as an entry that exists from construction. With exactly one
                ' Source, that entry is renamed. Otherwise every Source is appended and index 0 is
                ' removed afterwards, so the list ends up holding only the file's sources in file
                ' order.
                If vslNodes(i).Elements("Source").Count = 1 Then
                    tmpHeader.Vsls(i).RenameSource(0, vslNodes(i).Element("Source").Value)
                Else
                    For Each NodeValue In vslNodes(i).Elements("Source")
                        tmpHeader.Vsls(i).AddSource(NodeValue.Value)
                    Next
                    tmpHeader.Vsls(i).DeleteSource(0)
                End If

                ' Streamers follow the same rename-or-append-then-delete pattern as sources, keyed
                ' on the count of Streamer elements.
                If vslNodes(i).Elements("Streamer").Count = 1 Then
                    tmpHeader.Vsls(i).RenameStreamer(0, vslNodes(i).Element("Streamer").Value)
                Else
                    For Each NodeValue In vslNodes(i).Elements("Streamer")
                        tmpHeader.Vsls(i).AddStreamer(NodeValue.Value)
                    Next
                    tmpHeader.Vsls(i).DeleteStreamer(0)
                End If

            Next

        Catch ex As Exception
            ' A failure in any vessel abandons the whole load, even when the vessels before it
            ' were read.
            Return False
        End Try

        ' Offsets
        ' <Offsets>
        '   <Node>CRP|0|False|0|0</Node>
        '   <Node>GunStb|5|False|7|0</Node>
        '   <Node>Ant2|0|True|2|0</Node>
        ' </Offsets>

        Try
            ' Only Node elements that sit directly under an Offsets element are counted. With
            ' none, Ofts becomes an empty array.
            Dim tmpOffCount As Integer = P190.Descendants("Offsets").Elements("Node").Count
            Dim tmpONodes(tmpOffCount - 1) As XElement
            Dim tmpONode(4) As String

            tmpONodes = P190.Descendants("Offsets").Elements("Node").ToArray

            ReDim tmpHeader.Ofts(tmpOffCount - 1)

            For i As Integer = 0 To tmpOffCount - 1
                ' A node needs at least five "|"-separated fields; fewer makes the index lookup
                ' throw, which returns False. CInt, CBool and CDbl convert in the current culture,
                ' so "True" or "False" and numbers written by CStr on the same system read back.
                ' "Ant2|0|True|2|0" gives a polar offset with range 2 and angle 0.
                tmpONode = Split(tmpONodes(i).Value, "|")
                tmpHeader.Ofts(i) = New p190header.p190offset(tmpONode(0), CInt(tmpONode(1)),
                                                             CBool(tmpONode(2)), CDbl(tmpONode(3)),
                                                             CDbl(tmpONode(4)))
            Next

        Catch ex As Exception
            Return False
        End Try

        ' Surveyed datum
        If Not LoadDatumXElement(P190.Descendants("SurveyedDatum").First, tmpHeader.SrvEll, tmpHeader.SrvPrj, tmpHeader.SrvSft) Then Return False

        ' Processed datum
        If Not LoadDatumXElement(P190.Descendants("ProcessedDatum").First, tmpHeader.PrcEll, tmpHeader.PrcPrj, tmpHeader.PrcSft) Then Return False

        ' Surveyed to processed conversion

        ' <SurveyedProcessedConversion>
        '   <datum method="GC3p">ED50</datum>
        '   <shift>-116.784, -79.614, -152.041</shift>
        ' </SurveyedProcessedConversion>

        Try

            ' Both datum sections have loaded by this point. First throws when either one is
            ' absent, and that exception leaves the method rather than returning False. Each
            ' SurveyedProcessedConversion element that has attributes overwrites SrvPrctSft, so
            ' the last one wins. With none, SrvPrctSft keeps the value from the New p190header.
            For Each ConvNode In P190.Descendants("SurveyedProcessedConversion")

                If ConvNode.HasAttributes Then

                    ' Only the first letter of the method decides the branch, upper-cased, so
                    ' "GC3p" and "gc3p" both become "G". An element with some other attribute but
                    ' no method attribute throws here and ends the load with False.
                    ConversionMethod = UCase(Left(ConvNode.Attribute("method").Value, 1))
                    ConversionParam = ConvNode.Element("datum").Value

                    Dim TransX As Double
                    Dim TransY As Double
                    Dim TransZ As Double
                    Dim RotX As Double
                    Dim RotY As Double
                    Dim RotZ As Double
                    Dim ScaleFac As Double
                    Dim RotationPointX As Double
                    Dim RotationPointY As Double
                    Dim RotationPointZ As Double
                    Dim Readparam() As String

                    Select Case UCase(Left(ConversionMethod, 1))

                        Case "G"
                            Readparam = Split(ConvNode.Element("shift").Value, ",")
                            ' Each coordinate list must hold at least three comma-separated
                            ' values, parsed with "." as the decimal mark. "-116.784, -79.614,
                            ' -152.041" gives the three shifts, with the spaces after the commas
                            ' accepted by Double.Parse.
                            TransX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            TransY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            TransZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)
                            tmpHeader.SrvPrctSft = ConversionParameters.SetConversion(TransX, TransY, TransZ, ConversionParam)

                        Case "P", "C"
                            Readparam = Split(ConvNode.Element("shift").Value, ",")
                            TransX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            TransY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            TransZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)
                            Readparam = Split(ConvNode.Element("rotation").Value, ",")
                            RotX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            RotY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            RotZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)
                            ' The first three letters of the unit choose the scaling. DEG goes
                            ' straight to DegRad. SEC is divided by 3600 first, so 36 seconds
                            ' become 0.01 degrees before DegRad. Any other unit leaves the three
                            ' numbers as read.
                            Select Case UCase(Left(ConvNode.Element("rotation").Attribute("unit").Value, 3))
                                Case "DEG"
                                    RotX = DegRad(RotX)
                                    RotY = DegRad(RotY)
                                    RotZ = DegRad(RotZ)
                                Case "SEC"
                                    ' Convert to radians first
                                    RotX = DegRad(RotX / 3600)
                                    RotY = DegRad(RotY / 3600)
                                    RotZ = DegRad(RotZ / 3600)
                            End Select
                            ScaleFac = CDbl(ConvNode.Element("scalefactor").Value)
                            ' P and C share one parsing path and differ only in the Boolean passed
                            ' to SetConversion: True for a method starting with P, False for one
                            ' starting with C.
                            If ConversionMethod = "P" Then
                                tmpHeader.SrvPrctSft = ConversionParameters.SetConversion(TransX, TransY, TransZ,
                                                                               RotX, RotY, RotZ, ScaleFac,
                                                                               True, ConversionParam)
                            Else
                                tmpHeader.SrvPrctSft = ConversionParameters.SetConversion(TransX, TransY, TransZ,
                                                                               RotX, RotY, RotZ, ScaleFac,
                                                                               False, ConversionParam)
                            End If

                        ' The M branch reads everything the P and C branch reads, plus a
                        ' referencepoint list of three values, and passes all ten numbers to the
                        ' ten-value SetConversion overload.
                        Case "M"
                            Readparam = Split(ConvNode.Element("shift").Value, ",")
                            TransX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            TransY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            TransZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)
                            Readparam = Split(ConvNode.Element("rotation").Value, ",")
                            RotX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            RotY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            RotZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)
                            Select Case UCase(Left(ConvNode.Element("rotation").Attribute("unit").Value, 3))
                                Case "DEG"
                                    RotX = DegRad(RotX)
                                    RotY = DegRad(RotY)
                                    RotZ = DegRad(RotZ)
                                Case "SEC"
                                    ' Convert to radians first
                                    RotX = DegRad(RotX / 3600)
                                    RotY = DegRad(RotY / 3600)
                                    RotZ = DegRad(RotZ / 3600)
                            End Select
                            ScaleFac = CDbl(ConvNode.Element("scalefactor").Value)
                            Readparam = Split(ConvNode.Element("referencepoint").Value, ",")
                            RotationPointX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            RotationPointY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            RotationPointZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)
                            tmpHeader.SrvPrctSft = ConversionParameters.SetConversion(TransX, TransY, TransZ,
                                                                           RotX, RotY, RotZ, ScaleFac,
                                                                           RotationPointX, RotationPointY, RotationPointZ,
                                                                           ConversionParam)

                        Case Else
                            ' An unknown first letter still produces a conversion, with a zero
                            ' shift and the datum name from the file.
                            tmpHeader.SrvPrctSft = ConversionParameters.SetConversion(0, 0, 0, ConversionParam)

                    End Select

                End If

            Next

        Catch ex As Exception
            ' A missing child element or a value that cannot be parsed in any conversion element
            ' makes the whole load return False.
            Return False
        End Try

        ' Only here does the caller's header change, and it is replaced as a whole by the staging
        ' copy.
        HeaderDefinition = tmpHeader

        Return True

    End Function

    ''' <summary>
    ''' Builds one datum section named NodeName, holding ellipsoid, projection and conversion child
    ''' elements in that order. LoadDatumXElement reads them back, and it finds them by name, so
    ''' their order does not matter to it.
    ''' </summary>
    Private Function SaveDatumXElement(NodeName As String, Ellipsoid As Ellipsoid,
                                       Projection As ProjectionParam, ConversionParam As ConversionParameters) As XElement

        ' <SurveyedDatum version="0.1">
        '     <ellipsoid>
        '         <code>7005</code>
        '         <name>WGS84</name>
        '         <semimajoraxis>6378137.0</semimajoraxis>
        '         <inverseflattening>298.257223563</inverseflattening>
        '     </ellipsoid>
        '     <projection method="UTM">
        '         <zone>31</zone>
        '         <hemisphere>North</hemisphere>
        '     </projection>
        '     <conversion method="GC3p">
        '         <datum>WGS84</datum>
        '         <shift>          0.000,           0.000,          0.000</shift>
        '     </conversion>
        ' </SurveyedDatum>

        Dim DatumXElement As New XElement("ellipsoid")
        Dim ProjXElement As New XElement("projection")
        Dim ConvertXelement As New XElement("conversion")
        Dim MainNode As New XElement(NodeName)

        ' The version attribute is written but not read by the loaders in this module.
        MainNode.SetAttributeValue("version", "0.2")

        Dim ElliCode As New XElement("code")
        Dim ElliName As New XElement("name")
        Dim ElliA As New XElement("semimajoraxis")
        Dim ElliInvf As New XElement("inverseflattening")

        ' CStr follows the current culture, and LoadDatumXElement reads these four values back
        ' with CInt and CDbl in the same culture.
        ElliCode.Value = CStr(Ellipsoid.ID)
        ElliName.Value = Ellipsoid.Name
        ElliA.Value = CStr(Ellipsoid.SemiMayorAxis)
        ElliInvf.Value = CStr(Ellipsoid.InvFlattening)

        DatumXElement.Add(ElliCode)
        DatumXElement.Add(ElliName)
        DatumXElement.Add(ElliA)
        DatumXElement.Add(ElliInvf)

        MainNode.Add(DatumXElement)

        '     <projection method="UTM">
        '       <projcs>ED50 / UTM zone 31N</projcs>
        '       <zone>31</zone>
        '       <hemisphere>North</hemisphere>
        '    </projection>

        ProjXElement.Add(New XElement("projcs", Projection.Name))

        ' The method is matched after UCase, so "TMerc" and "TMERC" both reach the same branch,
        ' and the attribute is written in a fixed spelling the loader also matches
        ' case-insensitively. The angles are passed through RadDeg and labelled unit="deg", which
        ' makes the loader send them back through DegRad.
        Select Case UCase(Projection.Method)
            Case "UTM"
                ProjXElement.SetAttributeValue("method", "UTM")
                ProjXElement.Add(New XElement("zone", CStr(Projection.UTMzone)))
                ProjXElement.Add(New XElement("hemisphere", If(Projection.IsNorthHemisphere, "North", "South")))
            Case "TMERC"
                ProjXElement.SetAttributeValue("method", "TMerc")
                ' The origin is written longitude first, then latitude, which is the order the
                ' loader splits them in. For example, "5.38720621,52.15616056" is read as
                ' longitude 5.387… and latitude 52.156….
                Dim OriginNode As New XElement("origin", JoinInvariant(RadDeg(Projection.LongOrigin), RadDeg(Projection.LatOrigin)))
                OriginNode.SetAttributeValue("unit", "deg")
                ProjXElement.Add(OriginNode)
                ProjXElement.Add(New XElement("scalefactor", CStr(Projection.OriginScale)))
                ProjXElement.Add(New XElement("falsecoords", JoinInvariant(Projection.FalseEasting, Projection.FalseNorthing)))
            ' Mercator writes the same origin, scale factor and false coordinates as the
            ' transverse form. The loader, however, passes only the longitude from the origin to
            ' SetMerc.
            Case "MERC"
                ProjXElement.SetAttributeValue("method", "Merc")
                Dim OriginNode As New XElement("origin")
                OriginNode.SetAttributeValue("unit", "deg")
                OriginNode.Value = JoinInvariant(RadDeg(Projection.LongOrigin), RadDeg(Projection.LatOrigin))
                Dim ScaleNode As New XElement("scalefactor")
                ScaleNode.Value = CStr(Projection.OriginScale)
                Dim FalseNode As New XElement("falsecoords")
                FalseNode.Value = JoinInvariant(Projection.FalseEasting, Projection.FalseNorthing)
                ProjXElement.Add(OriginNode)
                ProjXElement.Add(ScaleNode)
                ProjXElement.Add(FalseNode)
            Case "LCC1"
                ProjXElement.SetAttributeValue("method", "LCC1")
                Dim OriginNode As New XElement("origin", JoinInvariant(RadDeg(Projection.LongOrigin), RadDeg(Projection.LatOrigin)))
                OriginNode.SetAttributeValue("unit", "deg")
                ProjXElement.Add(OriginNode)
                ProjXElement.Add(New XElement("scalefactor", CStr(Projection.OriginScale)))
                ProjXElement.Add(New XElement("falsecoords", JoinInvariant(Projection.FalseEasting, Projection.FalseNorthing)))
            ' The two-parallel conic form writes standard parallels instead of a scale factor. Its
            ' loader branch likewise reads stdparallel and skips scalefactor.
            Case "LCC2"
                ProjXElement.SetAttributeValue("method", "LCC2")
                Dim OriginNode As New XElement("origin", JoinInvariant(RadDeg(Projection.LongOrigin), RadDeg(Projection.LatOrigin)))
                OriginNode.SetAttributeValue("unit", "deg")
                ProjXElement.Add(OriginNode)
                Dim StdParNode As New XElement("stdparallel", JoinInvariant(RadDeg(Projection.FirstParallel), RadDeg(Projection.SecondParallel)))
                StdParNode.SetAttributeValue("unit", "deg")
                ProjXElement.Add(StdParNode)
                ProjXElement.Add(New XElement("falsecoords", JoinInvariant(Projection.FalseEasting, Projection.FalseNorthing)))
            ' Any unrecognised method is written as UTM zone 31 North, whatever values Projection
            ' holds. Reading the file back therefore gives that projection.
            Case Else
                ProjXElement.SetAttributeValue("method", "UTM")
                ProjXElement.Add(New XElement("zone", "31"))
                ProjXElement.Add(New XElement("hemisphere", "North"))
        End Select

        MainNode.Add(ProjXElement)

        ' <conversion method="GC3p">
        '   <datum>WGS84</datum>
        '   <shift>          0.000,           0.000,          0.000</shift>
        ' </conversion>
        '
        ConvertXelement.Add(New XElement("datum", ConversionParam.DatumName))
        ' Unlike the SurveyedProcessedConversion section, this one keeps the method attribute on
        ' the conversion child element. The method must be present there for LoadDatumXElement to
        ' read the section.
        ConvertXelement.SetAttributeValue("method", ConversionParam.ShortMethod)

        Dim RotationNode As New XElement("rotation")
        RotationNode.SetAttributeValue("unit", "sec")
        RotationNode.Value = JoinInvariant(ConversionParam.RotationXsec, ConversionParam.RotationYsec, ConversionParam.RotationZsec)
        ' Same per-method layout as in SaveP190Header: shift only for GC3p, shift with rotation
        ' and scale factor for PV7p and CF7p, and those plus a reference point for MB10p.
        Select Case ConversionParam.ShortMethod

            Case "GC3p"
                ConvertXelement.Add(New XElement("shift", JoinInvariant(ConversionParam.DeltaX, ConversionParam.DeltaY, ConversionParam.DeltaZ)))

            Case "PV7p", "CF7p"
                ConvertXelement.Add(New XElement("shift", JoinInvariant(ConversionParam.DeltaX, ConversionParam.DeltaY, ConversionParam.DeltaZ)))
                ConvertXelement.Add(RotationNode)
                ConvertXelement.Add(New XElement("scalefactor", CStr(ConversionParam.ScaleFactorPPM)))
            Case "MB10p"
                ConvertXelement.Add(New XElement("shift", JoinInvariant(ConversionParam.DeltaX, ConversionParam.DeltaY, ConversionParam.DeltaZ)))
                ConvertXelement.Add(RotationNode)
                ConvertXelement.Add(New XElement("scalefactor", CStr(ConversionParam.ScaleFactorPPM)))
                ConvertXelement.Add(New XElement("referencepoint", JoinInvariant(ConversionParam.RotationPointX, ConversionParam.RotationPointY, ConversionParam.RotationPointZ)))
            Case Else
                ConvertXelement.Add(New XElement("shift", JoinInvariant(ConversionParam.DeltaX, ConversionParam.DeltaY, ConversionParam.DeltaZ)))

        End Select

        MainNode.Add(ConvertXelement)

        Return MainNode

    End Function

    ''' <summary>
    ''' Reads an ellipsoid, a projection and a conversion from DatumNode into the three ByRef
    ''' arguments. It returns False as soon as any one of the three sections throws while being
    ''' read.
    ''' </summary>
    Private Function LoadDatumXElement(DatumNode As XElement, ByRef Ellipsoid As Ellipsoid,
                                       ByRef Projection As ProjectionParam, ByRef ConversionParam As ConversionParameters) As Boolean

        Dim projLine() As String

        Dim ElliCode As Integer = 9999
        Dim ElliName As String = "WGS 84"
        Dim ElliA As Double = 6378137
        Dim ElliInvFlat As Double = 298.25722356
        Dim ProjMethod As String = "UTM"
        Dim ProjZone As Integer = 31
        Dim ProjIsNorth As Boolean = True
        Dim ConversionName As String = "G"
        Dim Lat As Double
        Dim Lng As Double
        Dim Az As Double
        Dim FalseEasting As Double
        Dim FalseNorthing As Double
        Dim FirstParallel As Double
        Dim SecondParallel As Double
        Dim TransX As Double = 0
        Dim TransY As Double = 0
        Dim TransZ As Double = 0
        Dim DatumName As String = "nd"
        Dim ProjName As String = "nd"
        Dim RotX As Double
        Dim RotY As Double
        Dim RotZ As Double
        Dim ScaleFac As Double
        Dim RotationPointX As Double
        Dim RotationPointY As Double
        Dim RotationPointZ As Double
        Dim Readparam() As String

        Dim unitString As String

        ' An output is assigned only when its section is present and parsed. With no ellipsoid, no
        ' projection with attributes or elements, or no conversion with attributes, the caller's
        ' value stays as it was.
        Try

            ' Descendants finds ellipsoid elements at any depth under DatumNode. Each one with
            ' child elements replaces Ellipsoid, so the last one wins, and it needs all four
            ' children.
            For Each EllipNode In DatumNode.Descendants("ellipsoid")
                If EllipNode.HasElements Then
                    ElliCode = CInt(EllipNode.Element("code").Value)
                    ElliName = EllipNode.Element("name").Value
                    ElliA = CDbl(EllipNode.Element("semimajoraxis").Value)
                    ElliInvFlat = CDbl(EllipNode.Element("inverseflattening").Value)
                    Ellipsoid = New jaktools.Ellipsoid(ElliCode, ElliName, ElliA, ElliInvFlat)
                End If
            Next

        Catch ex As Exception
            Return False
        End Try

        Try

            For Each ProjNode In DatumNode.Descendants("projection")

                If ProjNode.HasAttributes Then
                    ProjMethod = ProjNode.Attribute("method").Value
                    If ProjNode.HasElements Then
                        ' Any projection that has child elements must include projcs. Without it,
                        ' Element returns Nothing, reading Value throws, and the method returns
                        ' False.
                        ProjName = ProjNode.Element("projcs").Value
                        Select Case UCase(ProjMethod)
                            Case "UTM"
                                ProjZone = CInt(ProjNode.Element("zone").Value)
                                ' Only the first letter of the hemisphere counts,
                                ' case-insensitive: "North" or "n" give the north hemisphere, and
                                ' anything else, including an empty value, gives the south.
                                If UCase(Left(ProjNode.Element("hemisphere").Value, 1)) = "N" Then
                                    ProjIsNorth = True
                                Else
                                    ProjIsNorth = False
                                End If
                                ' For UTM only the zone and hemisphere are passed, and the projcs
                                ' name read above is not.
                                Projection = ProjectionParam.SetUTM(ProjZone, ProjIsNorth)
                            Case "TMERC"
                                Dim originNode As XElement = ProjNode.Element("origin")

                                ' An origin unit starting with D, such as "deg", sends both values
                                ' through DegRad. Any other unit passes the numbers on as read.
                                unitString = originNode.Attribute("unit").Value
                                projLine = Split(originNode.Value, ",")
                                Lng = Double.Parse(projLine(0), CultureInfo.InvariantCulture)
                                Lat = Double.Parse(projLine(1), CultureInfo.InvariantCulture)
                                If UCase(Left(unitString, 1)) = "D" Then
                                    Lng = DegRad(Lng)
                                    Lat = DegRad(Lat)
                                End If

                                ' Az holds the scale factor read from the file here. CDbl parses
                                ' it in the current culture, while the false coordinates below use
                                ' "." whatever the culture.
                                Az = CDbl(ProjNode.Element("scalefactor").Value)
                                projLine = Split(ProjNode.Element("falsecoords").Value, ",")
                                FalseEasting = Double.Parse(projLine(0), CultureInfo.InvariantCulture)
                                FalseNorthing = Double.Parse(projLine(1), CultureInfo.InvariantCulture)

                                Projection = ProjectionParam.SetTMerc(Lat, Lng, Az, FalseEasting, FalseNorthing, ProjName)
                            Case "MERC"
                                Dim originNode As XElement = ProjNode.Element("origin")

                                unitString = originNode.Attribute("unit").Value
                                projLine = Split(originNode.Value, ",")
                                Lng = Double.Parse(projLine(0), CultureInfo.InvariantCulture)
                                Lat = Double.Parse(projLine(1), CultureInfo.InvariantCulture)
                                If UCase(Left(unitString, 1)) = "D" Then
                                    Lng = DegRad(Lng)
                                    Lat = DegRad(Lat)
                                End If

                                Az = CDbl(ProjNode.Element("scalefactor").Value)
                                projLine = Split(ProjNode.Element("falsecoords").Value, ",")
                                FalseEasting = Double.Parse(projLine(0), CultureInfo.InvariantCulture)
                                FalseNorthing = Double.Parse(projLine(1), CultureInfo.InvariantCulture)

                                ' Only the origin longitude, the scale factor and the false
                                ' coordinates reach SetMerc. The latitude read above is not
                                ' passed.
                                Projection = ProjectionParam.SetMerc(Lng, Az, FalseEasting, FalseNorthing, ProjName)
                            Case "LCC1"
                                Dim originNode As XElement = ProjNode.Element("origin")
                                unitString = originNode.Attribute("unit").Value
                                projLine = Split(originNode.Value, ",")
                                Lng = Double.Parse(projLine(0), CultureInfo.InvariantCulture)
                                Lat = Double.Parse(projLine(1), CultureInfo.InvariantCulture)
                                If UCase(Left(unitString, 1)) = "D" Then
                                    Lng = DegRad(Lng)
                                    Lat = DegRad(Lat)
                                End If

                                Az = CDbl(ProjNode.Element("scalefactor").Value)
                                projLine = Split(ProjNode.Element("falsecoords").Value, ",")
                                FalseEasting = Double.Parse(projLine(0), CultureInfo.InvariantCulture)
                                FalseNorthing = Double.Parse(projLine(1), CultureInfo.InvariantCulture)

                                ' The one-parallel conic case reads exactly the same elements as
                                ' TMerc and hands them to its own setter in the same argument
                                ' order.
                                Projection = ProjectionParam.SetLambertConical1parallel(Lat, Lng, Az, FalseEasting, FalseNorthing, ProjName)
                            Case "LCC2"
                                Dim originNode As XElement = ProjNode.Element("origin")
                                unitString = originNode.Attribute("unit").Value
                                projLine = Split(originNode.Value, ",")
                                Lng = Double.Parse(projLine(0), CultureInfo.InvariantCulture)
                                Lat = Double.Parse(projLine(1), CultureInfo.InvariantCulture)
                                If UCase(Left(unitString, 1)) = "D" Then
                                    Lng = DegRad(Lng)
                                    Lat = DegRad(Lat)
                                End If

                                ' The standard parallels carry their own unit attribute, checked
                                ' separately from the origin's unit.
                                Dim stdParNode As XElement = ProjNode.Element("stdparallel")
                                unitString = stdParNode.Attribute("unit").Value
                                projLine = Split(stdParNode.Value, ",")
                                FirstParallel = Double.Parse(projLine(0), CultureInfo.InvariantCulture)
                                SecondParallel = Double.Parse(projLine(1), CultureInfo.InvariantCulture)
                                If UCase(Left(unitString, 1)) = "D" Then
                                    FirstParallel = DegRad(FirstParallel)
                                    SecondParallel = DegRad(SecondParallel)
                                End If

                                projLine = Split(ProjNode.Element("falsecoords").Value, ",")
                                FalseEasting = Double.Parse(projLine(0), CultureInfo.InvariantCulture)
                                FalseNorthing = Double.Parse(projLine(1), CultureInfo.InvariantCulture)

                                Projection = ProjectionParam.SetLambertConical2parallels(Lat, Lng, FirstParallel, SecondParallel,
                                                                                    FalseEasting, FalseNorthing, ProjName)
                        End Select

                    End If
                End If

            Next

        Catch ex As Exception
            Return False
        End Try

        Try

            ' Each conversion element with attributes overwrites ConversionParam, as in
            ' LoadP190Header, and the method is reduced to its upper-cased first letter.
            For Each ConvNode In DatumNode.Descendants("conversion")

                If ConvNode.HasAttributes Then

                    ConversionName = UCase(Left(ConvNode.Attribute("method").Value, 1))
                    DatumName = ConvNode.Element("datum").Value

                    Select Case UCase(Left(ConversionName, 1))

                        Case "G"
                            Readparam = Split(ConvNode.Element("shift").Value, ",")
                            TransX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            TransY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            TransZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)
                            ConversionParam = ConversionParameters.SetConversion(TransX, TransY, TransZ, DatumName)

                        Case "P", "C"
                            Readparam = Split(ConvNode.Element("shift").Value, ",")
                            TransX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            TransY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            TransZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)
                            Readparam = Split(ConvNode.Element("rotation").Value, ",")
                            RotX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            RotY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            RotZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)

                            unitString = ConvNode.Element("rotation").Attribute("unit").Value
                            ' The same unit rule applies as in LoadP190Header. A value written
                            ' with unit "sec" is 1.5, for example, and becomes 1.5 / 3600 ≈
                            ' 0.000417 degrees before DegRad.
                            Select Case UCase(Left(unitString, 3))
                                Case "DEG"
                                    RotX = DegRad(RotX)
                                    RotY = DegRad(RotY)
                                    RotZ = DegRad(RotZ)
                                Case "SEC"
                                    ' Convert to radians first
                                    RotX = DegRad(RotX / 3600)
                                    RotY = DegRad(RotY / 3600)
                                    RotZ = DegRad(RotZ / 3600)
                            End Select
                            ScaleFac = CDbl(ConvNode.Element("scalefactor").Value)
                            ' Only the flag differs between P and C: True for P, False for C.
                            If ConversionName = "P" Then
                                ConversionParam = ConversionParameters.SetConversion(TransX, TransY, TransZ,
                                                                               RotX, RotY, RotZ, ScaleFac,
                                                                               True, DatumName)
                            Else
                                ConversionParam = ConversionParameters.SetConversion(TransX, TransY, TransZ,
                                                                               RotX, RotY, RotZ, ScaleFac,
                                                                               False, DatumName)
                            End If

                        Case "M"
                            Readparam = Split(ConvNode.Element("shift").Value, ",")
                            TransX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            TransY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            TransZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)
                            Readparam = Split(ConvNode.Element("rotation").Value, ",")
                            RotX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            RotY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            RotZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)

                            unitString = ConvNode.Element("rotation").Attribute("unit").Value
                            Select Case UCase(Left(unitString, 3))
                                Case "DEG"
                                    RotX = DegRad(RotX)
                                    RotY = DegRad(RotY)
                                    RotZ = DegRad(RotZ)
                                Case "SEC"
                                    ' Convert to radians first
                                    RotX = DegRad(RotX / 3600)
                                    RotY = DegRad(RotY / 3600)
                                    RotZ = DegRad(RotZ / 3600)
                            End Select

                            ' The ten-value form also needs referencepoint, with three
                            ' comma-separated values. A missing element throws and returns False.
                            ScaleFac = CDbl(ConvNode.Element("scalefactor").Value)
                            Readparam = Split(ConvNode.Element("referencepoint").Value, ",")
                            RotationPointX = Double.Parse(Readparam(0), CultureInfo.InvariantCulture)
                            RotationPointY = Double.Parse(Readparam(1), CultureInfo.InvariantCulture)
                            RotationPointZ = Double.Parse(Readparam(2), CultureInfo.InvariantCulture)
                            ConversionParam = ConversionParameters.SetConversion(TransX, TransY, TransZ,
                                                                           RotX, RotY, RotZ, ScaleFac,
                                                                           RotationPointX, RotationPointY,
                                                                           RotationPointZ, DatumName)

                        Case Else
                            ' A method letter other than G, P, C or M yields a zero shift under
                            ' the datum name from the file.
                            ConversionParam = ConversionParameters.SetConversion(0, 0, 0, DatumName)

                    End Select

                End If

            Next

        Catch ex As Exception
            Return False
        End Try

        ' True only means nothing threw. A DatumNode with none of the three sections also returns
        ' True, with all outputs left unchanged.
        Return True

    End Function

End Module

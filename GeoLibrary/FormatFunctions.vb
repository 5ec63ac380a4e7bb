''' <summary>
''' Converts angles between text and numbers, and stores or loads a datum (an Ellipsoid, a
''' ProjectionParam and a ConversionParameters) in files. ParseDMS splits angle text by an integer
''' format code, rebuilds it in a fixed layout and hands the degree value to DegRad. FormatDMS runs
''' the other way for the same codes 0 to 6, turning a radian value through RadDeg into text. The
''' datum functions come in two pairs: SaveDatum and LoadDatum use a plain "Label: value" line file,
''' while SaveDatumX and LoadDatumX use XML under a CRS root. The labels and element names each save
''' function writes are the ones its matching loader looks for, and each loader reports success as a
''' Boolean while filling its ByRef arguments.
''' </summary>
Public Module CrsFiles

    ''' <summary>Parses a string of angle in DMS format to degree radians</summary>
    ''' <param name="text">The string of angle</param>
    ''' <param name="DMSFormat">The DMS format of the string of angle</param>
    ''' <param name="Angle">Return value of angle in degree radians</param>
    ''' <returns>Formatted string in DMS format</returns>
    ''' <remarks></remarks>
    Public Function ParseDMS(ByVal text As String, ByVal DMSformat As Integer, ByRef Angle As Double) As String
        ' Format codes: 0 is "d:m:s", 1 is "d:m", 2 is plain decimal degrees, 3 is d°m's, 4 is
        ' d°m, and 5 and 6 are a bare number; any other code sets Angle to 999 and returns an
        ' empty string. The return value is the input rebuilt in a fixed layout, not the angle. An
        ' empty result marks a failed parse; on a missing separator Angle keeps whatever value the
        ' caller passed in. Non-numeric parts are not caught here, because CInt and CDbl throw on
        ' them.
        Dim txtDeg As String
        Dim txtMin As String
        Dim txtSec As String
        Dim txtDMS As String
        Dim p As Integer
        Dim aux As String

        Select Case DMSformat
            Case 0 'dms
                ' InStr gives the 1-based position of the first colon, or 0 when there is none.
                ' Left(text, p - 1) is then everything before it and Mid(text, p + 1) everything
                ' after, so "12:30:36" splits into "12" and "30:36".
                p = InStr(text, ":", CompareMethod.Text)
                If p <> 0 Then
                    txtDeg = Left(text, p - 1)
                    aux = Mid(text, p + 1)
                    ' The second colon is searched for only in the remainder, so any third colon
                    ' stays inside txtSec and reaches CDbl.
                    p = InStr(aux, ":", CompareMethod.Text)
                    If p <> 0 Then
                        txtMin = Left(aux, p - 1)
                        txtSec = Mid(aux, p + 1)
                    Else
                        ' Early return with Angle left untouched.
                        Return ""
                    End If
                Else
                    Return ""
                End If

                ' Degrees and minutes pass through CInt and are padded to two digits, while
                ' seconds keep four decimals: "5:3:7.25" becomes "05:03:07.2500".
                txtDMS = Format(CInt(txtDeg), "00") + ":" + Format(CInt(txtMin), "00") + ":" + Format(CDbl(txtSec), "00.0000")
                ' Worked example: "12:30:36" gives 12 + 30/60 + 36/3600 = 12.51° before
                ' DegRad, and returns "12:30:36.0000". Minutes and seconds take the sign of
                ' the degrees, so "-12:30:36" gives -12.51°.
                Angle = DegRad(CInt(txtDeg) + If(Trim(txtDeg).StartsWith("-"), -1, 1) * (CInt(txtMin) / 60 + CDbl(txtSec) / 3600))

                Return txtDMS

            Case 1 'dm
                ' Only one colon is looked for; everything after it, including any further colon,
                ' is taken as minutes.
                p = InStr(text, ":", CompareMethod.Text)
                If p <> 0 Then
                    txtDeg = Left(text, p - 1)
                    txtMin = Mid(text, p + 1)
                Else
                    Return ""
                End If

                ' Minutes keep their fraction here: "12:30.5" returns "12:30.5000".
                txtDMS = Format(CInt(txtDeg), "00") + ":" + Format(CDbl(txtMin), "00.0000")
                ' The code tests the degree text for a leading minus rather than the sign of
                ' CInt(txtDeg). This keeps "-0:30" at -0.5°, because CInt("-0") is 0 and would
                ' lose the sign.
                Angle = DegRad(CInt(txtDeg) + If(Trim(txtDeg).StartsWith("-"), -1, 1) * CDbl(txtMin) / 60)

                Return txtDMS

            Case 2 'd
                txtDeg = text
                ' The whole text is one decimal number: "5.5" returns "05.5000". DegRad receives
                ' the string itself, converted implicitly.
                txtDMS = Format(CDbl(txtDeg), "00.0000")
                Angle = DegRad(txtDeg)

                Return txtDMS

            Case 3 'DMS
                ' In this layout the separators are the degree sign and an apostrophe, and the
                ' seconds are everything after the apostrophe.
                p = InStr(text, "°", CompareMethod.Text)
                If p <> 0 Then
                    txtDeg = Left(text, p - 1)
                    aux = Mid(text, p + 1)
                    p = InStr(aux, "'", CompareMethod.Text)
                    If p <> 0 Then
                        txtMin = Left(aux, p - 1)
                        txtSec = Mid(aux, p + 1)
                    Else
                        Return ""
                    End If
                Else
                    Return ""
                End If

                ' txtSec is still a string here, so the comparison converts it to a number.
                ' Seconds below 10 get a literal "0" ahead of a one-digit format so the field
                ' stays two digits wide: "12°30'5.5" gives 12°30'05.5000 followed by Chr(34), a
                ' double quote.
                If txtSec < 10 Then
                    txtDMS = Format(CInt(txtDeg), "00") + "°" + Format(CInt(txtMin), "00") + "'0" + Format(CDbl(txtSec), "0.0000") + Chr(34)
                Else 'txtSec >= 10
                    txtDMS = Format(CInt(txtDeg), "00") + "°" + Format(CInt(txtMin), "00") + "'" + Format(CDbl(txtSec), "00.0000") + Chr(34)
                End If

                Angle = DegRad(CInt(txtDeg) + If(Trim(txtDeg).StartsWith("-"), -1, 1) * (CInt(txtMin) / 60 + CDbl(txtSec) / 3600))

                Return txtDMS

            Case 4 'DM
                ' Only the degree sign is required; all text after it is minutes.
                p = InStr(text, "°", CompareMethod.Text)
                If p <> 0 Then
                    txtDeg = Left(text, p - 1)
                    txtMin = Mid(text, p + 1)
                Else
                    Return ""
                End If

                ' Minutes below 10 get "°0" ahead of the six-decimal format, so the field has two
                ' integer digits: "7.25" minutes end as °07.250000'. Minutes of 10 or more use the
                ' same format without the extra zero.
                If txtMin < 10 Then
                    txtDMS = Format(txtDeg, "00") + "°0" + Format(CDbl(txtMin), "0.000000") + "'"
                Else
                    txtDMS = Format(txtDeg, "00") + "°" + Format(CDbl(txtMin), "0.000000") + "'"
                End If

                ' Minutes take the sign of the degree text here too: "-12°30" gives -12.5°.
                Angle = DegRad(CInt(txtDeg) + If(Trim(txtDeg).StartsWith("-"), -1, 1) * CDbl(txtMin) / 60)

                Return txtDMS

            Case 5 'D
                ' FormatNumber is called with TriState.True for the leading digit and
                ' TriState.False for parentheses and digit grouping. So "0.5" gives "0.500000°"
                ' and "1234.5" gives "1234.500000°" with no group separator.
                txtDMS = FormatNumber(CDbl(text), 6, TriState.True, TriState.False, TriState.False) + "°"
                Angle = DegRad(text)

                Return txtDMS

            Case 6 'R
                ' Both the returned string and Angle come from DegRad(text), so the input is read
                ' the same way as in code 5. Only the shown text differs: nine decimals and no
                ' degree sign.
                txtDMS = FormatNumber(DegRad(text), 9, TriState.True, TriState.False, TriState.False)
                Angle = DegRad(text)

                Return txtDMS

            Case Else
                ' 999 together with an empty return marks an unrecognised format code.
                Angle = 999
                Return ""
        End Select
    End Function

    ''' <summary>Format radian angle to a specific DMS format</summary>
    ''' <param name="angleR">Radian angle to format</param>
    ''' <param name="DMSfmt">The DMS format</param>
    ''' <param name="angleDec">Number of decimal places</param>
    ''' <param name="IsLat">True if angle is latitude (N/S), False if angle is longitude (E/W)</param>
    ''' <param name="AddSuffix">True to add the sign, False to do not add</param>
    ''' <returns>Formatted string in DMS format</returns>
    ''' <remarks></remarks>
    Public Function FormatDMS(ByVal angleR As Double, _
                              ByVal DMSfmt As Integer, _
                              ByVal angleDec As Integer, _
                              ByVal IsLat As Boolean, _
                              ByVal AddSuffix As Boolean) _
                              As String

        ' The input is converted once through RadDeg, and every later step treats the result as
        ' degrees. Codes 6 and the default branch are the only ones that print angleR instead.
        Dim angle As Double = RadDeg(angleR)
        Dim d As Double
        Dim m As Double
        Dim s As Double
        Dim suffix As String

        'get suffix
        If IsLat Then
            ' The suffix letter comes from the sign before Math.Abs removes it, so a negative
            ' latitude gets "S" and a negative longitude "W". Zero counts as positive and gets "N"
            ' or "E".
            If angle < 0 Then
                suffix = "S"
            Else
                suffix = "N"
            End If
        Else
            If angle < 0 Then
                suffix = "W"
            Else
                suffix = "E"
            End If
        End If

        ' With AddSuffix False the suffix is empty. Because the value is made positive below,
        ' codes 0 to 5 then print -12.5° and 12.5° identically.
        If AddSuffix = False Then
            suffix = ""
        End If

        ' From here on d, m and s are all non-negative, which the truncations and the "< 10"
        ' padding tests below rely on.
        angle = Math.Abs(angle)

        Select Case DMSfmt
            Case 0 'dms
                ' Math.Truncate takes whole degrees, then whole minutes, and leaves seconds with
                ' their fraction. For 12.51° this gives d = 12, m = 30 and s of about 36, shown
                ' with angleDec = 2 as "12:30:36.00" plus the suffix.
                d = Math.Truncate(angle)
                m = Math.Truncate((angle - d) * 60)
                s = ((angle - d) * 60 - m) * 60

                ' Rounding can push seconds to exactly 60 at the requested precision, which would
                ' print as ":60". The carry moves that into the next minute and, if minutes reach
                ' 60, into the next degree. For example, 12.9999999° with angleDec = 2 gives m =
                ' 59 and s ≈ 59.9996, which rounds to 60.00, so the output becomes "13:00:00.00".
                If Math.Round(s, angleDec) = 60 Then
                    s = 0
                    m = m + 1
                    If m = 60 Then
                        m = 0
                        d = d + 1
                    End If
                End If

                ' FormatNumber with a leading digit would give "5.25" for 5.25 s. The extra
                ' "0" keeps seconds at two integer digits, giving "05.25", unless they round
                ' up to 10.
                If Math.Round(s, angleDec) < 10 Then
                    ' The "00" format pads to at least two digits but never cuts digits off, so
                    ' 123 degrees prints as "123".
                    Return Format(d, "00") + ":" + _
                                  Format(m, "00") + ":0" + _
                                  FormatNumber(s, angleDec, TriState.True, TriState.False, TriState.False) + suffix
                Else
                    Return Format(d, "00") + ":" + _
                          Format(m, "00") + ":" + _
                          FormatNumber(s, angleDec, TriState.True, TriState.False, TriState.False) + suffix
                End If
            ' Decimal minutes: d holds whole degrees and m keeps its fraction, so 12.51° with
            ' angleDec = 1 gives "12:30.6".
            Case 1 'dm
                d = Math.Truncate(angle)
                m = (angle - d) * 60

                ' Only the degree can take a carry here. For example, 12.99999° with angleDec = 2
                ' has m ≈ 59.9994, which rounds to 60.00 and prints as "13:00.00".
                If Math.Round(m, angleDec) = 60 Then
                    m = 0
                    d = d + 1
                End If

                ' The padding test uses the rounded value. m = 9.9996 with angleDec = 3 rounds to
                ' 10.000, so it takes the branch without the extra zero and prints "10.000" rather
                ' than "010.000".
                If Math.Round(m, angleDec) < 10 Then
                    Return Format(d, "00") + ":0" + FormatNumber(m, angleDec, TriState.True, TriState.False, TriState.False) + suffix
                Else
                    Return Format(d, "00") + ":" + FormatNumber(m, angleDec, TriState.True, TriState.False, TriState.False) + suffix
                End If
            Case 2 'd
                ' Plain decimal degrees, unsigned and unpadded: 5.25° with angleDec = 3 gives
                ' "5.250".
                Return FormatNumber(angle, angleDec, TriState.True, TriState.False, TriState.False) + suffix
            Case 3 'DMS
                ' Same split, carry and padding as code 0, with the separators changed to °, ' and
                ' a Chr(34) double quote placed before the suffix. For example, 12.51° latitude
                ' with a suffix gives 12°30'36.00, the quote, then "N".
                d = Math.Truncate(angle)
                m = Math.Truncate((angle - d) * 60)
                s = ((angle - d) * 60 - m) * 60

                If Math.Round(s, angleDec) = 60 Then
                    s = 0
                    m = m + 1
                    If m = 60 Then
                        m = 0
                        d = d + 1
                    End If
                End If

                If Math.Round(s, angleDec) < 10 Then
                    Return Format(d, "00") + "°" + _
                                  Format(m, "00") + "'0" + _
                                  FormatNumber(s, angleDec, TriState.True, TriState.False, TriState.False) + Chr(34) + suffix
                Else
                    Return Format(d, "00") + "°" + _
                          Format(m, "00") + "'" + _
                          FormatNumber(s, angleDec, TriState.True, TriState.False, TriState.False) + Chr(34) + suffix
                End If
            Case 4 'DM
                ' Same as code 1 with a degree sign and a trailing apostrophe: 12.51° with
                ' angleDec = 1 gives 12°30.6'.
                d = Math.Truncate(angle)
                m = (angle - d) * 60

                If Math.Round(m, angleDec) = 60 Then
                    m = 0
                    d = d + 1
                End If

                If Math.Round(m, angleDec) < 10 Then
                    Return Format(d, "00") + "°0" + FormatNumber(m, angleDec, TriState.True, TriState.False, TriState.False) + "'" + suffix
                Else
                    Return Format(d, "00") + "°" + FormatNumber(m, angleDec, TriState.True, TriState.False, TriState.False) + "'" + suffix
                End If
            Case 5 'D
                ' Decimal degrees, with the degree sign written before the suffix.
                Return FormatNumber(angle, angleDec, TriState.True, TriState.False, TriState.False) + "°" + suffix
            Case 6 'R
                ' angleR is printed as given, without Math.Abs. A negative input therefore shows a
                ' minus sign and, with AddSuffix True, also "S" or "W".
                Return FormatNumber(angleR, angleDec, TriState.True, TriState.False, TriState.False) + suffix
            Case Else
                ' Unknown codes fall back to the same radian output as code 6.
                Return FormatNumber(angleR, angleDec, TriState.True, TriState.False, TriState.False) + suffix
        End Select
    End Function

#Region "Datum Functions"

    ''' <summary>Save current datum to a file (old version)</summary>
    ''' <param name="filename">Name of the file where the datum will be saved</param>
    ''' <param name="Ellipsoid">Ellipsoid of the datum</param>
    ''' <param name="Projection">Projection parameters of the datum</param>
    ''' <param name="ConversionParam">Conversion parameters of the datum</param>
    ''' <returns>True if function is successful, false otherwise</returns>
    ''' <remarks></remarks>
    Public Function SaveDatum(ByVal FileName As String, ByVal Ellipsoid As GeoLibrary.Ellipsoid, ByVal Projection As ProjectionParam, ByVal ConversionParam As ConversionParameters) As Boolean
        ' One "Label: value" line is written per field, and the text before the first colon is the
        ' key LoadDatum matches after uppercasing. Values go through VB's string conversion of
        ' each property, so Booleans become "True" or "False" and numbers follow the current
        ' culture. LoadDatum's implicit conversions read them back under that same culture.
        Dim result As Boolean = False

        ' StreamWriter creates or overwrites the file, and the Using block flushes and closes it
        ' even when a write throws.
        Using myFile As New System.IO.StreamWriter(FileName)

            'save here
            myFile.WriteLine("Ellipsoid Code: " & Ellipsoid.ID)
            myFile.WriteLine("Ellipsoid Name: " & Ellipsoid.Name)
            myFile.WriteLine("Ellipsoid Semi Major Axis: " & Ellipsoid.SemiMayorAxis)
            myFile.WriteLine("Ellipsoid Inverse Flattening: " & Ellipsoid.InvFlattening)
            myFile.WriteLine("Ellipsoid Unit: " & Ellipsoid.Unit)
            myFile.WriteLine("Projection Method: " & Projection.Method)
            myFile.WriteLine("Projection UTM Zone: " & Projection.UTMzone)
            myFile.WriteLine("Projection Hemisphere: " & Projection.IsNorthHemisphere)
            myFile.WriteLine("Projection Origin Latitude: " & Projection.LatOrigin)
            myFile.WriteLine("Projection Origin Longitude: " & Projection.LongOrigin)
            myFile.WriteLine("Projection First Parallel: " & Projection.FirstParallel)
            myFile.WriteLine("Projection Second Parallel: " & Projection.SecondParallel)
            myFile.WriteLine("Projection Scale Factor: " & Projection.OriginScale)
            myFile.WriteLine("Projection False East: " & Projection.FalseEasting)
            myFile.WriteLine("Projection False North: " & Projection.FalseNorthing)
            myFile.WriteLine("Conversion Method: " & ConversionParam.Method)
            myFile.WriteLine("Conversion Delta X: " & ConversionParam.DeltaX)
            myFile.WriteLine("Conversion Delta Y: " & ConversionParam.DeltaY)
            myFile.WriteLine("Conversion Delta Z: " & ConversionParam.DeltaZ)
            ' Rotations are written from the radian properties; LoadDatum hands the numbers it
            ' reads straight to SetConversion with no unit change.
            myFile.WriteLine("Conversion Rotation X: " & ConversionParam.RotationXrad)
            myFile.WriteLine("Conversion Rotation Y: " & ConversionParam.RotationYrad)
            myFile.WriteLine("Conversion Rotation Z: " & ConversionParam.RotationZrad)
            myFile.WriteLine("Conversion Scale Factor: " & ConversionParam.ScaleFactorPPM)
            myFile.WriteLine("Conversion Ref.Point X: " & ConversionParam.RotationPointX)
            myFile.WriteLine("Conversion Ref.Point Y: " & ConversionParam.RotationPointY)
            myFile.WriteLine("Conversion Ref.Point Z: " & ConversionParam.RotationPointZ)


        End Using

        ' The result is True whenever the method returns; I/O errors leave as exceptions instead
        ' of a False result.
        result = True

        Return result
    End Function

    ''' <summary>Load datum parameters from a file (old version)</summary>
    ''' <param name="filename">Name of the file to find datum parameters</param>
    ''' <param name="Ellipsoid">Ellipsoid of the datum</param>
    ''' <param name="Projection">Projection parameters of the datum</param>
    ''' <param name="ConversionParam">Conversion parameters of the datum</param>
    ''' <returns>True if function is successful, false otherwise</returns>
    ''' <remarks></remarks>
    Public Function LoadDatum(ByVal FileName As String, ByRef Ellipsoid As GeoLibrary.Ellipsoid, ByRef Projection As ProjectionParam, ByRef ConversionParam As ConversionParameters) As Boolean

        ' Every key missing from the file keeps the local default set below. The three ByRef
        ' results are assigned only after the whole file has been read, so a False return leaves
        ' the caller's objects untouched.
        Dim line As String
        Dim p As Integer

        ' The projection fields without initialisers start at 0 when the file has no matching
        ' line.
        Dim ellCode As Integer = 9999
        Dim ellName As String = "WGS 84"
        Dim ellSMa As Double = 6378137
        Dim ellIf As Double = 298.25722356
        Dim ellUnit As String = "metre"

        Dim prjMeth As String = "UTM"
        Dim prjZone As Integer = 31
        Dim prjHemi As Boolean = True
        Dim prjLato As Double
        Dim prjLongo As Double
        Dim prjFPar As Double
        Dim prjSPar As Double
        Dim prjScal As Double
        Dim prjFaEa As Double
        Dim prjFaNo As Double

        Dim convMet As String = "G"
        Dim convDx As Double = 0
        Dim convDy As Double = 0
        Dim convDz As Double = 0
        Dim convRxs As Double
        Dim convRys As Double
        Dim convRzs As Double
        Dim convScP As Double
        Dim convRpX As Double
        Dim convRpY As Double
        Dim convRpZ As Double

        Dim loadedValue As String

        Using myFile As New System.IO.StreamReader(FileName)

            ' Keys may come in any order, and a repeated key overwrites the earlier value.
            Do While Not myFile.EndOfStream
                line = myFile.ReadLine

                ' Every line must contain a colon: with p = 0, Left is given a length of -1 and
                ' throws. The key is the text before the first colon, so a value may itself
                ' contain colons.
                p = InStr(line, ":", CompareMethod.Text)
                loadedValue = Left(line, p - 1)
                ' Trimming and uppercasing let a key match regardless of case or surrounding
                ' spaces, so "  ellipsoid code :9" is accepted as code 9.
                loadedValue = UCase(Trim(loadedValue))
                Select Case loadedValue
                    Case "ELLIPSOID CODE"
                        ' Each value is trimmed and converted implicitly to its variable's type.
                        ' Non-numeric text in a numeric field therefore throws
                        ' InvalidCastException.
                        ellCode = Trim(Mid(line, p + 1))
                    Case "ELLIPSOID NAME"
                        ellName = Trim(Mid(line, p + 1))
                    Case "ELLIPSOID SEMI MAJOR AXIS"
                        ellSMa = Trim(Mid(line, p + 1))
                    Case "ELLIPSOID INVERSE FLATTENING"
                        ellIf = Trim(Mid(line, p + 1))
                    Case "ELLIPSOID UNIT"
                        ellUnit = Trim(Mid(line, p + 1))
                    Case "PROJECTION METHOD"
                        prjMeth = Trim(Mid(line, p + 1))
                    Case "PROJECTION UTM ZONE"
                        prjZone = Trim(Mid(line, p + 1))
                    Case "PROJECTION HEMISPHERE"
                        ' The words "True" and "False", as SaveDatum writes them, convert to
                        ' Boolean.
                        prjHemi = Trim(Mid(line, p + 1))
                    Case "PROJECTION ORIGIN LATITUDE"
                        prjLato = Trim(Mid(line, p + 1))
                    Case "PROJECTION ORIGIN LONGITUDE"
                        prjLongo = Trim(Mid(line, p + 1))
                    Case "PROJECTION FIRST PARALLEL"
                        prjFPar = Trim(Mid(line, p + 1))
                    Case "PROJECTION SECOND PARALLEL"
                        prjSPar = Trim(Mid(line, p + 1))
                    Case "PROJECTION SCALE FACTOR"
                        prjScal = Trim(Mid(line, p + 1))
                    Case "PROJECTION FALSE EAST"
                        prjFaEa = Trim(Mid(line, p + 1))
                    Case "PROJECTION FALSE NORTH"
                        prjFaNo = Trim(Mid(line, p + 1))
                    Case "CONVERSION METHOD"
                        convMet = Trim(Mid(line, p + 1))
                    Case "CONVERSION DELTA X"
                        convDx = Trim(Mid(line, p + 1))
                    Case "CONVERSION DELTA Y"
                        convDy = Trim(Mid(line, p + 1))
                    Case "CONVERSION DELTA Z"
                        convDz = Trim(Mid(line, p + 1))
                    Case "CONVERSION ROTATION X"
                        convRxs = Trim(Mid(line, p + 1))
                    Case "CONVERSION ROTATION Y"
                        convRys = Trim(Mid(line, p + 1))
                    Case "CONVERSION ROTATION Z"
                        convRzs = Trim(Mid(line, p + 1))
                    Case "CONVERSION SCALE FACTOR"
                        convScP = Trim(Mid(line, p + 1))
                    Case "CONVERSION REF.POINT X"
                        convRpX = Trim(Mid(line, p + 1))
                    Case "CONVERSION REF.POINT Y"
                        convRpY = Trim(Mid(line, p + 1))
                    Case "CONVERSION REF.POINT Z"
                        convRpZ = Trim(Mid(line, p + 1))
                    ' Any unrecognised key, such as a misspelled label, ends the load with False
                    ' before any ByRef argument is assigned; the Using block still closes the
                    ' file.
                    Case Else
                        Return False
                End Select
            Loop

        End Using

        'load ellipsoid
        Ellipsoid = New GeoLibrary.Ellipsoid(ellCode, ellName, ellSMa, ellIf)

        'load projection
        Select Case prjMeth
            ' The method name must match exactly, case included, so "utm" falls to the default
            ' branch.
            Case "UTM"
                Projection = GeoLibrary.ProjectionParam.SetUTM(prjZone, prjHemi)
            Case "TMerc"
                ' Origin, scale and false coordinates are passed exactly as read, with no unit
                ' conversion here.
                Projection = GeoLibrary.ProjectionParam.SetTMerc(prjLato, prjLongo, prjScal, prjFaEa, prjFaNo)
            Case "Merc"
                Projection = GeoLibrary.ProjectionParam.SetMerc(prjLongo, prjScal, prjFaEa, prjFaNo)
            Case "LCC1"
                Projection = GeoLibrary.ProjectionParam.SetLambertConical1parallel(prjLato, prjLongo, prjScal, prjFaEa, prjFaNo)
            Case "LCC2"
                Projection = GeoLibrary.ProjectionParam.SetLambertConical2parallels(prjLato, prjLongo, prjFPar, prjSPar, prjFaEa, prjFaNo)
            Case Else
                ' An unrecognised method yields UTM zone 32 north, whatever zone value the file
                ' holds.
                Projection = GeoLibrary.ProjectionParam.SetUTM(32, True)
        End Select

        'load datum
        Select Case Left(convMet, 1)
            ' Only the first character of the conversion method decides the form,
            ' case-sensitively. Any method text starting with "G" selects the three-shift form.
            Case "G"
                ConversionParam = GeoLibrary.ConversionParameters.SetConversion(convDx, convDy, convDz)
            Case "P"
                ' The P and C branches differ only in the final Boolean flag given to
                ' SetConversion.
                ConversionParam = GeoLibrary.ConversionParameters.SetConversion(convDx, convDy, convDz, convRxs, convRys, convRzs, convScP, True)
            Case "C"
                ConversionParam = GeoLibrary.ConversionParameters.SetConversion(convDx, convDy, convDz, convRxs, convRys, convRzs, convScP, False)
            Case "M"
                ' Only the M form uses the three reference-point values.
                ConversionParam = GeoLibrary.ConversionParameters.SetConversion(convDx, convDy, convDz, convRxs, convRys, convRzs, convScP, convRpX, convRpY, convRpZ)
            Case Else
                ' An unknown method letter gives a zero shift.
                ConversionParam = GeoLibrary.ConversionParameters.SetConversion(0, 0, 0)
        End Select

        Return True

    End Function

    ''' <summary>Load datum parameters from a file (xml format)</summary>
    ''' <param name="filename">Name of the file to find datum parameters</param>
    ''' <param name="Ellipsoid">Ellipsoid of the datum</param>
    ''' <param name="Projection">Projection parameters of the datum</param>
    ''' <param name="ConversionParam">Conversion parameters of the datum</param>
    ''' <returns>True if function is successful, false otherwise</returns>
    ''' <remarks></remarks>
    Function LoadDatumX(ByVal FileName As String, ByRef Ellipsoid As Ellipsoid, ByRef Projection As ProjectionParam, ByRef ConversionParam As ConversionParameters) As Boolean
        ' The first failure in the reading, ellipsoid, projection or conversion stage returns
        ' False, but results assigned in an earlier stage stay assigned. A file with a valid
        ' ellipsoid and a broken projection still replaces the caller's Ellipsoid before False
        ' comes back. A section absent from the file leaves its ByRef argument as the caller
        ' passed it.
        Dim myXmlDoc As XDocument
        Dim result As Boolean

        Dim ellCode As Integer = 9999
        Dim ellName As String = "WGS 84"
        Dim ellSMa As Double = 6378137
        Dim ellIf As Double = 298.25722356
        Dim ellUnit As String = "metre"

        Dim prjMeth As String = "UTM"
        Dim prjZone As Integer = 31
        Dim prjHemi As Boolean = True
        Dim prjLato As Double
        Dim prjLongo As Double
        Dim prjFPar As Double
        Dim prjSPar As Double
        Dim prjScal As Double
        Dim prjFaEa As Double
        Dim prjFaNo As Double
        Dim prjValue As String

        Dim convMet As String = "G"
        Dim convDx As Double = 0
        Dim convDy As Double = 0
        Dim convDz As Double = 0
        Dim convRxs As Double
        Dim convRys As Double
        Dim convRzs As Double
        Dim convScP As Double
        Dim convRpX As Double
        Dim convRpY As Double
        Dim convRpZ As Double

        Dim xOrigin As XElement
        Dim strValue As String
        Dim comma As Integer


        ' Read XML file
        Try
            ' The reader refuses documents that contain a DTD and has no resolver, so a file with
            ' a DOCTYPE fails here and the method returns False.
            Using reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(FileName, New System.Xml.XmlReaderSettings With {.DtdProcessing = System.Xml.DtdProcessing.Prohibit, .XmlResolver = Nothing})
                myXmlDoc = XDocument.Load(reader)
            End Using
        Catch e As Exception
            Return False
        End Try

        ' Load ellipsoid
        Try
            ' Descendants finds ellipsoid elements at any depth. Each one with child elements
            ' rebuilds Ellipsoid, so the last one wins. A missing child makes Element return
            ' Nothing and .Value throw, which the Catch turns into False.
            For Each xElem In myXmlDoc.Descendants("ellipsoid")
                If xElem.HasElements Then
                    ' Element text is converted implicitly to the variable's type, using the
                    ' current culture for numbers, the same way SaveDatumX writes these single
                    ' values.
                    ellCode = xElem.Element("code").Value
                    ellName = xElem.Element("name").Value
                    ellSMa = xElem.Element("semimajoraxis").Value
                    ellIf = xElem.Element("inverseflattening").Value
                    Ellipsoid = New GeoLibrary.Ellipsoid(ellCode, ellName, ellSMa, ellIf)
                End If
            Next
        Catch e As Exception
            Return False
        End Try

        ' Load projection
        Try
            ' Only projection elements that carry attributes are read, and their method-specific
            ' children are read only when child elements are present.
            For Each xElem In myXmlDoc.Descendants("projection")
                If xElem.HasAttributes Then
                    ' A projection element that has attributes but no "method" attribute makes
                    ' Attribute return Nothing and this line throw, giving False.
                    prjMeth = xElem.Attribute("method").Value
                    If xElem.HasElements Then
                        ' The method is compared after UCase, so "tmerc" and "TMerc" both work. A
                        ' method that matches no branch leaves Projection as the caller passed it.
                        Select Case UCase(prjMeth)
                            Case "UTM"
                                prjZone = xElem.Element("zone").Value
                                prjValue = xElem.Element("hemisphere").Value
                                ' Any hemisphere text starting with "n" or "N" means north;
                                ' everything else, including an empty value, means south.
                                If UCase(Left(prjValue, 1)) = "N" Then
                                    prjHemi = True
                                Else
                                    prjHemi = False
                                End If
                                Projection = ProjectionParam.SetUTM(prjZone, prjHemi)
                            Case "TMERC"
                                ' get origin
                                xOrigin = xElem.Element("origin")
                                ' The origin must carry a "unit" attribute; without one, .Value
                                ' throws and the load returns False.
                                strValue = xOrigin.Attribute("unit").Value
                                prjValue = xOrigin.Value
                                ' Each pair is split at the first comma, and both halves are
                                ' parsed with the invariant culture, so "2.5,41.5" reads as 2.5
                                ' and 41.5 whatever the machine's locale. A pair with no comma
                                ' gives Left a length of -1, which throws and returns False.
                                comma = InStr(prjValue, ",", CompareMethod.Text)
                                prjLato = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                                prjLongo = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                                ' Only a unit whose first letter is "D" is passed through DegRad;
                                ' any other unit leaves the numbers as stored.
                                If UCase(Left(strValue, 1)) = "D" Then
                                    'value is in decimal degrees
                                    prjLato = DegRad(prjLato)
                                    prjLongo = DegRad(prjLongo)
                                End If
                                ' The single scale factor is converted implicitly with the current
                                ' culture, unlike the comma-separated pairs.
                                prjScal = xElem.Element("scalefactor").Value
                                prjValue = xElem.Element("falsecoords").Value
                                comma = InStr(prjValue, ",", CompareMethod.Text)
                                prjFaEa = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                                prjFaNo = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                                ' The first number of the origin, which SaveDatumX writes from
                                ' LongOrigin, lands in prjLato, and the second, from LatOrigin,
                                ' lands in prjLongo. Passing prjLongo first therefore hands
                                ' SetTMerc the LatOrigin value and then the LongOrigin value, the
                                ' same order LoadDatum uses.
                                Projection = GeoLibrary.ProjectionParam.SetTMerc(prjLongo, prjLato, prjScal, prjFaEa, prjFaNo)
                            Case "MERC"
                                ' get origin
                                xOrigin = xElem.Element("origin")
                                strValue = xOrigin.Attribute("unit").Value
                                prjValue = xOrigin.Value
                                comma = InStr(prjValue, ",", CompareMethod.Text)
                                prjLato = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                                prjLongo = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                                If UCase(Left(strValue, 1)) = "D" Then
                                    'value is in decimal degrees
                                    prjLato = DegRad(prjLato)
                                    prjLongo = DegRad(prjLongo)
                                End If
                                prjScal = xElem.Element("scalefactor").Value
                                prjValue = xElem.Element("falsecoords").Value
                                comma = InStr(prjValue, ",", CompareMethod.Text)
                                prjFaEa = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                                prjFaNo = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                                ' SetMerc takes one origin value. prjLato holds the first number
                                ' of the pair, written from LongOrigin, which matches LoadDatum's
                                ' SetMerc(prjLongo, ...).
                                Projection = GeoLibrary.ProjectionParam.SetMerc(prjLato, prjScal, prjFaEa, prjFaNo)
                            Case "LCC1"
                                ' get origin
                                xOrigin = xElem.Element("origin")
                                strValue = xOrigin.Attribute("unit").Value
                                prjValue = xOrigin.Value
                                comma = InStr(prjValue, ",", CompareMethod.Text)
                                prjLato = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                                prjLongo = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                                If UCase(Left(strValue, 1)) = "D" Then
                                    'value is in decimal degrees
                                    prjLato = DegRad(prjLato)
                                    prjLongo = DegRad(prjLongo)
                                End If
                                prjScal = xElem.Element("scalefactor").Value
                                prjValue = xElem.Element("falsecoords").Value
                                comma = InStr(prjValue, ",", CompareMethod.Text)
                                prjFaEa = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                                prjFaNo = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                                ' As in the TMerc branch, the swapped argument order puts the
                                ' LatOrigin value first, as LoadDatum does.
                                Projection = GeoLibrary.ProjectionParam.SetLambertConical1parallel(prjLongo, prjLato, prjScal, prjFaEa, prjFaNo)
                            Case "LCC2"
                                ' get origin
                                xOrigin = xElem.Element("origin")
                                strValue = xOrigin.Attribute("unit").Value
                                prjValue = xOrigin.Value
                                comma = InStr(prjValue, ",", CompareMethod.Text)
                                prjLato = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                                prjLongo = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                                If UCase(Left(strValue, 1)) = "D" Then
                                    'value is in decimal degrees
                                    prjLato = DegRad(prjLato)
                                    prjLongo = DegRad(prjLongo)
                                End If

                                ' get standard parallel
                                xOrigin = xElem.Element("stdparallel")
                                ' The standard-parallel pair has its own "unit" attribute and is
                                ' converted independently of the origin's unit.
                                strValue = xOrigin.Attribute("unit").Value
                                prjValue = xOrigin.Value
                                comma = InStr(prjValue, ",", CompareMethod.Text)
                                prjFPar = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                                prjSPar = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                                If UCase(Left(strValue, 1)) = "D" Then
                                    'value is in decimal degrees
                                    prjFPar = DegRad(prjFPar)
                                    prjSPar = DegRad(prjSPar)
                                End If

                                prjValue = xElem.Element("falsecoords").Value
                                comma = InStr(prjValue, ",", CompareMethod.Text)
                                prjFaEa = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                                prjFaNo = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                                ' No scale factor is read for this method, and the argument order
                                ' again puts the LatOrigin value before the LongOrigin value.
                                Projection = GeoLibrary.ProjectionParam.SetLambertConical2parallels(prjLongo, prjLato, prjFPar, prjSPar, prjFaEa, prjFaNo)
                        End Select
                    End If
                End If
            Next
        Catch e As Exception
            Return False
        End Try

        ' Load datum
        Try
            ' Every conversion element that carries attributes overwrites ConversionParam, so the
            ' last one in the document wins.
            For Each xElem In myXmlDoc.Descendants("conversion")
                If xElem.HasAttributes Then
                    ' Only the first letter of the method attribute counts, uppercased, so any
                    ' text starting with "p" or "P" chooses the P branch.
                    convMet = UCase(Left(xElem.Attribute("method").Value, 1))

                    Select Case convMet
                        Case "G"
                            ' The shift holds three numbers split in two passes: "1.5,-2,3" gives
                            ' 1.5, then the rest, "-2,3", gives -2 and 3.
                            prjValue = xElem.Element("shift").Value
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convDx = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            prjValue = Mid(prjValue, comma + 1)
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convDy = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            convDz = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                            ConversionParam = GeoLibrary.ConversionParameters.SetConversion(convDx, convDy, convDz)
                        Case "P"
                            Dim convCase As String

                            prjValue = xElem.Element("shift").Value
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convDx = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            prjValue = Mid(prjValue, comma + 1)
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convDy = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            convDz = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                            xOrigin = xElem.Element("rotation")
                            ' The rotation's "unit" attribute is required, and its first letter
                            ' picks how the three rotations are converted below.
                            strValue = xOrigin.Attribute("unit").Value
                            prjValue = xOrigin.Value
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convRxs = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            prjValue = Mid(prjValue, comma + 1)
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convRys = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            convRzs = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                            ' With "S", each value is divided by 3600 before DegRad, so 3600
                            ' seconds become 1 degree. A unit starting with neither "D" nor "S"
                            ' leaves the three numbers unchanged.
                            convCase = UCase(Left(strValue, 1))
                            Select Case convCase
                                Case "D"
                                    'value is in decimal degrees
                                    convRxs = DegRad(convRxs)
                                    convRys = DegRad(convRys)
                                    convRzs = DegRad(convRzs)
                                Case "S"
                                    'value is in arc second
                                    convRxs = DegRad(convRxs / 3600)
                                    convRys = DegRad(convRys / 3600)
                                    convRzs = DegRad(convRzs / 3600)
                            End Select
                            ' The scale factor goes through implicit, culture-dependent
                            ' conversion, unlike the comma-separated lists.
                            convScP = xElem.Element("scalefactor").Value

                            ConversionParam = GeoLibrary.ConversionParameters.SetConversion(convDx, _
                                                                                            convDy, _
                                                                                            convDz, _
                                                                                            convRxs, _
                                                                                            convRys, _
                                                                                            convRzs, _
                                                                                            convScP, _
                                                                                            True)
                        ' This branch parses exactly as P; only the final False flag passed to
                        ' SetConversion differs.
                        Case "C"
                            Dim convCase As String

                            prjValue = xElem.Element("shift").Value
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convDx = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            prjValue = Mid(prjValue, comma + 1)
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convDy = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            convDz = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                            xOrigin = xElem.Element("rotation")
                            strValue = xOrigin.Attribute("unit").Value
                            prjValue = xOrigin.Value
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convRxs = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            prjValue = Mid(prjValue, comma + 1)
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convRys = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            convRzs = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                            convCase = UCase(Left(strValue, 1))
                            Select Case convCase
                                Case "D"
                                    'value is in decimal degrees
                                    convRxs = DegRad(convRxs)
                                    convRys = DegRad(convRys)
                                    convRzs = DegRad(convRzs)
                                Case "S"
                                    'value is in arc second
                                    convRxs = DegRad(convRxs / 3600)
                                    convRys = DegRad(convRys / 3600)
                                    convRzs = DegRad(convRzs / 3600)
                            End Select
                            convScP = xElem.Element("scalefactor").Value

                            ConversionParam = GeoLibrary.ConversionParameters.SetConversion(convDx, _
                                                                                            convDy, _
                                                                                            convDz, _
                                                                                            convRxs, _
                                                                                            convRys, _
                                                                                            convRzs, _
                                                                                            convScP, _
                                                                                            False)
                        ' This form adds a fourth list, the reference point, parsed the same
                        ' three-number way as the shift.
                        Case "M"
                            Dim convCase As String

                            prjValue = xElem.Element("shift").Value
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convDx = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            prjValue = Mid(prjValue, comma + 1)
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convDy = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            convDz = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                            xOrigin = xElem.Element("rotation")
                            strValue = xOrigin.Attribute("unit").Value
                            prjValue = xOrigin.Value
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convRxs = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            prjValue = Mid(prjValue, comma + 1)
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convRys = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            convRzs = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                            convCase = UCase(Left(strValue, 1))
                            Select Case convCase
                                Case "D"
                                    'value is in decimal degrees
                                    convRxs = DegRad(convRxs)
                                    convRys = DegRad(convRys)
                                    convRzs = DegRad(convRzs)
                                Case "S"
                                    'value is in arc second
                                    convRxs = DegRad(convRxs / 3600)
                                    convRys = DegRad(convRys / 3600)
                                    convRzs = DegRad(convRzs / 3600)
                            End Select
                            convScP = xElem.Element("scalefactor").Value
                            ' The reference point must be present for this method; a missing
                            ' element throws on .Value and returns False.
                            prjValue = xElem.Element("referencepoint").Value
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convRpX = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            prjValue = Mid(prjValue, comma + 1)
                            comma = InStr(prjValue, ",", CompareMethod.Text)
                            convRpY = Double.Parse(Left(prjValue, comma - 1), Globalization.CultureInfo.InvariantCulture)
                            convRpZ = Double.Parse(Mid(prjValue, comma + 1), Globalization.CultureInfo.InvariantCulture)

                            ConversionParam = GeoLibrary.ConversionParameters.SetConversion(convDx, _
                                                                                            convDy, _
                                                                                            convDz, _
                                                                                            convRxs, _
                                                                                            convRys, _
                                                                                            convRzs, _
                                                                                            convScP, _
                                                                                            convRpX, _
                                                                                            convRpY, _
                                                                                            convRpZ)
                        Case Else
                            ' Unknown letters give a zero shift, as in LoadDatum.
                            ConversionParam = GeoLibrary.ConversionParameters.SetConversion(0, 0, 0)
                    End Select
                End If
            Next
        Catch e As Exception
            Return False
        End Try

        ' Reaching this point means every present section parsed; sections absent from the file
        ' left their arguments unchanged.
        result = True

        Return result
    End Function

    ''' <summary>Save current datum to a file (xml format)</summary>
    ''' <param name="filename">Name of the file where the datum will be saved</param>
    ''' <param name="Ellipsoid">Ellipsoid of the datum</param>
    ''' <param name="Projection">Projection parameters of the datum</param>
    ''' <param name="ConversionParam">Conversion parameters of the datum</param>
    ''' <returns>True if function is successful, false otherwise</returns>
    ''' <remarks>Numbers joined by commas are written with "." as the decimal mark, as LoadDatumX reads them.</remarks>
    Function SaveDatumX(ByVal FileName As String, ByRef Ellipsoid As Ellipsoid, ByRef Projection As ProjectionParam, ByRef ConversionParam As ConversionParameters) As Boolean
        ' The tree is built in memory under a CRS root with ellipsoid, projection and conversion
        ' children and written to disk only by the final Save call. The ByRef parameters are only
        ' read, never assigned.
        Dim myXmlDoc As New XDocument
        Dim aux1 As XElement
        ' ellipsoid
        Dim xEllip As New XElement("ellipsoid")
        Dim xElip1, xElip2, xElip3, xElip4 As XElement
        ' projection
        Dim xProje As New XElement("projection")
        Dim xProj1, xProj2, xProj3, xProj4, xProj5, XProj6, xProj7, xProj8, xProj9, xProj10, xProj11, xProj12, xProj13, xProj14, xProj15, xProj16 As XElement
        ' conversion
        Dim xConve As New XElement("conversion")
        Dim xConv1, xConv2, xConv3, xConv4 As XElement


        ' create auxiliar variable of CRS
        aux1 = New XElement("CRS")
        ' The version attribute is written, but LoadDatumX never reads it.
        aux1.SetAttributeValue("version", "0.1")

        'create ellipsoid
        xElip1 = New XElement("code")
        ' These single values are set through VB's implicit conversion to String, so numbers
        ' follow the current culture, matching LoadDatumX's implicit reads of the same elements.
        xElip1.Value = Ellipsoid.ID
        xElip2 = New XElement("name")
        xElip2.Value = Ellipsoid.Name
        xElip3 = New XElement("semimajoraxis")
        xElip3.Value = Ellipsoid.SemiMayorAxis
        xElip4 = New XElement("inverseflattening")
        xElip4.Value = Ellipsoid.InvFlattening
        xEllip.Add(xElip1)
        xEllip.Add(xElip2)
        xEllip.Add(xElip3)
        xEllip.Add(xElip4)
        aux1.Add(xEllip)

        'create projection
        Select Case UCase(Projection.Method)
            ' The method comparison is case-insensitive here, and the attribute is written in the
            ' fixed spelling that both LoadDatumX and LoadDatum's exact match accept.
            Case Is = "UTM"
                'set attribute of projection (UTM)
                xProje.SetAttributeValue("method", "UTM")
                'set element of projection (UTM)
                xProj3 = New XElement("zone")
                xProj3.Value = Projection.UTMzone
                xProj4 = New XElement("hemisphere")
                ' The hemisphere is written as a word; LoadDatumX looks only at its first letter.
                If Projection.IsNorthHemisphere Then
                    xProj4.Value = "North"
                Else
                    xProj4.Value = "South"
                End If
                'add projection elements (UTM)
                xProje.Add(xProj3)
                xProje.Add(xProj4)
            Case Is = "TMERC"
                'set attribute of projection (TMerc)
                xProje.SetAttributeValue("method", "TMerc")
                'set element of projection (TMerc)
                xProj10 = New XElement("origin")
                xProj10.SetAttributeValue("unit", "degree")
                ' The origin is written longitude first, then latitude, in degrees. Its "degree"
                ' unit makes LoadDatumX pass both values through DegRad when reading.
                xProj10.Value = JoinInvariant(RadDeg(Projection.LongOrigin), RadDeg(Projection.LatOrigin))
                xProj12 = New XElement("scalefactor")
                xProj12.Value = Projection.OriginScale
                xProj11 = New XElement("falsecoords")
                xProj11.Value = JoinInvariant(Projection.FalseEasting, Projection.FalseNorthing)
                'add projection elements (TMerc)
                xProje.Add(xProj10)
                ' Children are added in this order, but LoadDatumX looks each one up by name, so
                ' the order does not matter.
                xProje.Add(xProj12)
                xProje.Add(xProj11)
            Case Is = "MERC"
                'set attribute of projection (Merc)
                xProje.SetAttributeValue("method", "Merc")
                'set element of projection (Merc)
                xProj7 = New XElement("origin")
                xProj7.SetAttributeValue("unit", "degree")
                xProj7.Value = JoinInvariant(RadDeg(Projection.LongOrigin), RadDeg(Projection.LatOrigin))
                xProj9 = New XElement("scalefactor")
                xProj9.Value = Projection.OriginScale
                xProj8 = New XElement("falsecoords")
                xProj8.Value = JoinInvariant(Projection.FalseEasting, Projection.FalseNorthing)
                'add projection elements (Merc)
                xProje.Add(xProj7)
                xProje.Add(xProj9)
                xProje.Add(xProj8)
            Case Is = "LCC1"
                'set attribute of projection (LCC1)
                xProje.SetAttributeValue("method", "LCC1")
                'set element of projection (LCC1)
                xProj2 = New XElement("origin")
                xProj2.SetAttributeValue("unit", "degree")
                xProj2.Value = JoinInvariant(RadDeg(Projection.LongOrigin), RadDeg(Projection.LatOrigin))
                XProj6 = New XElement("scalefactor")
                XProj6.Value = Projection.OriginScale
                xProj5 = New XElement("falsecoords")
                xProj5.Value = JoinInvariant(Projection.FalseEasting, Projection.FalseNorthing)
                'add projection elements (LCC1)
                xProje.Add(xProj2)
                xProje.Add(XProj6)
                xProje.Add(xProj5)
            Case Is = "LCC2"
                'set attribute of projection (LCC2)
                xProje.SetAttributeValue("method", "LCC2")
                'set element of projection (LCC2)
                xProj13 = New XElement("origin")
                xProj13.SetAttributeValue("unit", "degree")
                xProj13.Value = JoinInvariant(RadDeg(Projection.LongOrigin), RadDeg(Projection.LatOrigin))
                xProj14 = New XElement("stdparallel")
                xProj14.SetAttributeValue("unit", "degree")
                ' Both standard parallels share one "degree" unit attribute and are converted from
                ' radians like the origin.
                xProj14.Value = JoinInvariant(RadDeg(Projection.FirstParallel), RadDeg(Projection.SecondParallel))
                xProj15 = New XElement("falsecoords")
                xProj15.Value = JoinInvariant(Projection.FalseEasting, Projection.FalseNorthing)
                'add projection elements (LCC2)
                xProje.Add(xProj13)
                xProje.Add(xProj14)
                xProje.Add(xProj15)
            ' An unknown method is written as UTM zone 31 north with fixed values, so the saved
            ' file describes that projection instead.
            Case Else
                'set attribute of projection (UTM)
                xProje.SetAttributeValue("method", "UTM")
                'set element of projection (UTM)
                xProj1 = New XElement("zone")
                xProj1.Value = "31"
                xProj16 = New XElement("hemisphere")
                xProj16.Value = "North"
                'add projection elements (UTM)
                xProje.Add(xProj1)
                xProje.Add(xProj16)
        End Select
        aux1.Add(xProje)


        'create conversion
        xConve.SetAttributeValue("method", ConversionParam.Method)
        'set elements
        xConv1 = New XElement("shift")
        ' All four child elements are built for every method. The Select below attaches only the
        ' ones the matching LoadDatumX branch reads.
        xConv1.Value = JoinInvariant(ConversionParam.DeltaX, ConversionParam.DeltaY, ConversionParam.DeltaZ)
        xConv2 = New XElement("rotation")
        ' Rotations are written from the second-based properties with unit "second", which
        ' LoadDatumX divides by 3600 before DegRad.
        xConv2.SetAttributeValue("unit", "second")
        xConv2.Value = JoinInvariant(ConversionParam.RotationXsec, ConversionParam.RotationYsec, ConversionParam.RotationZsec)
        xConv3 = New XElement("scalefactor")
        xConv3.Value = ConversionParam.ScaleFactorPPM
        xConv4 = New XElement("referencepoint")
        xConv4.Value = JoinInvariant(ConversionParam.RotationPointX, ConversionParam.RotationPointY, ConversionParam.RotationPointZ)
        ' Only the first letter of Method, uppercased, decides which children are added, the same
        ' test LoadDatumX applies to the attribute.
        Select Case UCase(Left(ConversionParam.Method, 1))
            Case Is = "G"
                xConve.Add(xConv1)
            Case Is = "P"
                'add conversion elements (Position Vector)
                xConve.Add(xConv1)
                xConve.Add(xConv2)
                xConve.Add(xConv3)
            Case Is = "C"
                'add conversion elements (Coordinate Frame)
                xConve.Add(xConv1)
                xConve.Add(xConv2)
                xConve.Add(xConv3)
            Case Is = "M"
                'add conversion elements (Molodensky-Badekas)
                xConve.Add(xConv1)
                xConve.Add(xConv2)
                xConve.Add(xConv3)
                xConve.Add(xConv4)
            ' Unknown letters get a shift only; LoadDatumX, seeing the same letter, falls to its
            ' zero-shift branch and ignores that shift.
            Case Else
                'add conversion elements (Geocentric)
                xConve.Add(xConv1)
        End Select

        ' save datum to crs string
        aux1.Add(xConve)

        ' The declaration states XML 1.0, UTF-8 and standalone, and Save writes it ahead of the
        ' root.
        myXmlDoc.Declaration = New XDeclaration("1.0", "UTF-8", "yes")
        ' save datum
        myXmlDoc.Add(aux1)
        ' Save overwrites any existing file. Failures propagate as exceptions, so a True return
        ' means the write finished.
        myXmlDoc.Save(FileName)

        Return True
    End Function

#End Region

End Module

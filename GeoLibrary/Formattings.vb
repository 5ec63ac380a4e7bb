Imports System.Globalization

''' <summary>
''' Text forms of angles and times used by the exports.
''' </summary>
Public Module Formattings

    Public Enum DmsFormat
        ''' <summary>Degrees, minutes and seconds with their symbols: 52°09'22.1780"N.</summary>
        DmsSepSym
        ''' <summary>P1/90 packed and zero-padded: DDMMSS.ssN (latitude), DDDMMSS.ssE (longitude).</summary>
        Extended
    End Enum

    Public Enum DmsSign
        ''' <summary>Hemisphere letter after the value: N or S, E or W.</summary>
        NE_Sign
        ''' <summary>Hemisphere letter after the value, as the P1/90 records place it.</summary>
        Letter
    End Enum

    ''' <summary>Formats an angle in radians; seconds carry the given number of decimals.</summary>
    Public Function FormatDMS(angleRad As Double, fmt As DmsFormat, sign As DmsSign, decimals As Integer, isLatitude As Boolean) As String
        Dim letter As String = If(isLatitude, If(angleRad < 0, "S", "N"), If(angleRad < 0, "W", "E"))
        Dim totalSec As Double = Math.Round(Math.Abs(RadDeg(angleRad)) * 3600, decimals)
        Dim d As Integer = CInt(Math.Floor(totalSec / 3600))
        Dim m As Integer = CInt(Math.Floor((totalSec - d * 3600) / 60))
        Dim s As Double = totalSec - d * 3600 - m * 60
        Dim secText As String = s.ToString("00." & New String("0"c, decimals), CultureInfo.InvariantCulture).TrimEnd("."c)
        Dim degText As String = d.ToString(If(isLatitude, "00", "000"), CultureInfo.InvariantCulture)
        If fmt = DmsFormat.Extended Then
            Return degText & m.ToString("00") & secText & letter
        End If
        Return degText & "°" & m.ToString("00") & "'" & secText & Chr(34) & letter
    End Function

    ''' <summary>The values joined by commas, each with "." as the decimal mark: the form of the number
    ''' pairs and triples in the datum, header and KML files.</summary>
    Public Function JoinInvariant(ParamArray values() As Double) As String
        Return String.Join(",", values.Select(Function(v) v.ToString(CultureInfo.InvariantCulture)))
    End Function

    ''' <summary>Seconds, with fractions, from 1970-01-01 00:00:00 to the given time.</summary>
    Public Function FormatPosixTime(time As Date) As Double
        Return (time - New Date(1970, 1, 1)).TotalSeconds
    End Function

End Module

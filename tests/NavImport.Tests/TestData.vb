Imports System.Globalization

''' <summary>
''' Input files for the tests, written to a fresh temporary folder: survey lines of points 10 m
''' apart eastwards from E 500000, N 5761038.213 (WGS 84 / UTM 31N: longitude 3°, latitude 52°),
''' one line 100 m north of the other.
''' </summary>
Friend Module TestData

    Public Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "navimport-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Public ReadOnly Start As New Date(2024, 3, 1, 10, 0, 0)

    ''' <summary>CSV rows: line name, fix, easting, northing, depth, date and time.</summary>
    Public Function WriteCsv(file As String, lines As Integer, pointsPerLine As Integer, Optional firstFix As Integer = 1) As String
        Using w As New StreamWriter(file)
            For k As Integer = 0 To lines - 1
                For i As Integer = 0 To pointsPerLine - 1
                    Dim n As Integer = k * pointsPerLine + i
                    w.WriteLine(String.Format(CultureInfo.InvariantCulture, "L{0},{1},{2:0.000},{3:0.000},{4:0.0},{5:yyyy-MM-dd HH:mm:ss}",
                                              k + 1, firstFix + n, 500000 + i * 10, 5761038.213 + k * 100, 10 + k, Start.AddSeconds(n)))
                Next
            Next
        End Using
        Return file
    End Function

    ''' <summary>One line of 20 points with a 50 m spike northwards at point 10, parsed by the program.</summary>
    Public Sub ParseSpikedLine()
        Dim file As String = WriteCsv(Path.Combine(NewFolder(), "one.csv"), 1, 20)
        Dim rows As String() = IO.File.ReadAllLines(file)
        rows(10) = rows(10).Replace(",5761038.213,", ",5761088.213,")
        IO.File.WriteAllLines(file, rows)
        ParseTests.ParseCsv(file)
    End Sub

    ''' <summary>CSV rows where line L1 is fix 1 alone, then fixes 6 to 10 on L2 and 11 to 15 on L3.</summary>
    Public Function WriteCsvWithALoneFirstRecord() As String
        Dim file As String = WriteCsv(Path.Combine(NewFolder(), "first.csv"), 3, 5)
        IO.File.WriteAllLines(file, IO.File.ReadAllLines(file).Where(Function(r, i) i = 0 OrElse i >= 5))
        Return file
    End Function

    ''' <summary>A UKOOA P1/90 record of 80 columns.</summary>
    Public Function P190Record(name As String, fix As Integer, e As Double, n As Double, depth As Double, time As Date) As String
        Return "S" & name.PadRight(12) & "   " & "1  " & fix.ToString().PadLeft(6) & "520000.00N" & "0030000.00E" &
               e.ToString("0.0", CultureInfo.InvariantCulture).PadLeft(9) & n.ToString("0.0", CultureInfo.InvariantCulture).PadLeft(9) &
               depth.ToString("0.0", CultureInfo.InvariantCulture).PadLeft(6) & time.DayOfYear.ToString("000") & time.ToString("HHmmss") & " "
    End Function

End Module

Imports System.Globalization

''' <summary>The DXF export screen, opened as the program's other exports are, on a parsed track.</summary>
Public Class DxfTests

    ''' <summary>One entity of the written file: its type and its group codes (first value of each).</summary>
    Private Class Entity
        ''' <summary>
        ''' Only the first value of each group code is kept, so for a TEXT entity code 10 gives the
        ''' insertion point rather than the alignment point 11, and the second 100 subclass marker
        ''' is dropped.
        ''' </summary>
        Public Type As String
        Public Codes As New Dictionary(Of Integer, String)
        ''' <summary>
        ''' Parsed in the invariant culture because the writer puts numbers with a dot, whatever the
        ''' machine's culture.
        ''' </summary>
        Public Function Num(code As Integer) As Double
            Return Double.Parse(Codes(code), CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>
    ''' The written file is left in its own new folder and its path is returned for the caller to
    ''' read.
    ''' </summary>
    Friend Shared Function Export(plot As String, symbols As String, write3D As Boolean) As String
        Dim x As frmExportDXF = Open(plot, symbols)
        Dim file As String = Path.Combine(TestData.NewFolder(), "track.dxf")
        Write(x, file, write3D)
        Ui.Run(Sub() x.Close())
        Return file
    End Function

    ''' <summary>Parses the track and opens the DXF export on it, as the other exports are opened.</summary>
    Private Shared Function Open(plot As String, symbols As String, Optional csv As String = Nothing) As frmExportDXF
        ParseTests.ParseCsv(If(csv, TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "x.csv"), 2, 10)))
        PlotAndSmoothTests.SetPlotPreferences(Sub(p)
                                                  p.CBTplot.Text = plot
                                                  p.NTcolor.Value = 3
                                                  p.CBLenable.Checked = True
                                                  p.NLstep.Value = 5
                                                  p.CBSenable.Checked = True
                                                  p.CBSplot.Text = symbols
                                                  p.NSstep.Value = 4
                                                  p.NScolor.Value = 2
                                                  p.RBOauto.Checked = True
                                              End Sub)
        Dim f As frmMain = Ui.Main()
        Return Ui.Run(Function()
                          Dim form As New frmExportDXF()
                          form.navData = f.navsmooth
                          form.navparam = f.navparam
                          form.npoints = f.npoints
                          form.UserColorTable = f.arrRGB
                          form.Show()
                          Return form
                      End Function)
    End Function

    ''' <summary>Presses a write button for the given file and, unless the save is to fail, waits for the end.</summary>
    Private Shared Sub Write(x As frmExportDXF, file As String, write3D As Boolean, Optional failing As Boolean = False)
        Ui.Run(Sub()
                   x.LbDgnFileName.Text = file
                   ' PerformClick does nothing on a disabled button, so both write buttons are
                   ' enabled first.
                   x.BtWrite2D.Enabled = True
                   x.BtWrite3D.Enabled = True
                   If write3D Then x.BtWrite3D.PerformClick() Else x.BtWrite2D.PerformClick()
               End Sub)
        ' OK and Write3D both enabled again is taken as the end of a write. A failing save skips
        ' this wait, because the error message box must be answered first.
        If Not failing Then Ui.WaitFor(Function() x.BtOK.Enabled AndAlso x.BtWrite3D.Enabled)
    End Sub

    ''' <summary>
    ''' Reads the file two lines at a time as code and value, trimming the code because the writer
    ''' pads it to three characters. Within the ENTITIES section each code 0 starts a new entity, so
    ''' VERTEX and SEQEND records appear as entities of their own. A lone last line is never read.
    ''' </summary>
    Private Shared Function Entities(file As String) As List(Of Entity)
        Dim lines As String() = IO.File.ReadAllLines(file)
        Dim result As New List(Of Entity)
        Dim inEntities As Boolean
        For i As Integer = 0 To lines.Length - 2 Step 2
            Dim code As Integer = CInt(lines(i).Trim())
            Dim value As String = lines(i + 1)
            ' The section is entered on its name pair (2, ENTITIES), so the "0 SECTION" pair
            ' before it never becomes an entity. ENDSEC turns collecting off before it would be
            ' added.
            If code = 2 AndAlso value = "ENTITIES" Then inEntities = True
            If code = 0 AndAlso value = "ENDSEC" Then inEntities = False
            If Not inEntities Then Continue For
            If code = 0 Then
                result.Add(New Entity With {.Type = value})
            ElseIf result.Count > 0 AndAlso Not result.Last().Codes.ContainsKey(code) Then
                result.Last().Codes(code) = value
            End If
        Next
        Return result
    End Function

    <Fact>
    Public Sub LineStyleIn3DWritesAPolylinePerLineWithNamesLabelsAndCrosses()
        Dim file As String = Export("Line", "Cross", True)
        Dim all As List(Of Entity) = Entities(file)
        Assert.Contains("  2" & vbCrLf & "LAYER" & vbCrLf, IO.File.ReadAllText(file))
        Dim text As String = IO.File.ReadAllText(file)
        For Each layer As String In {"L1", "L2"}
            ' A name followed by code 70 is a layer table record, not a layer reference (code 8)
            ' on an entity.
            Assert.Contains(vbCrLf & "  2" & vbCrLf & layer & vbCrLf & " 70", text)
        Next
        ' One POLYLINE per survey line, each with ten vertices, gives 20 VERTEX records. Vertex 9
        ' is the last fix of the first line, 500000 + 9 * 10 east. Vertex 19 carries the second
        ' line's Z of 11, because this is a 3D write.
        Assert.Equal(2, all.Where(Function(e) e.Type = "POLYLINE").Count())
        Dim vertexes As Entity() = all.Where(Function(e) e.Type = "VERTEX").ToArray()
        Assert.Equal(20, vertexes.Length)
        Assert.Equal(500090, vertexes(9).Num(10), 6)
        Assert.Equal(5761038.213, vertexes(9).Num(20), 6)
        Assert.Equal(11, vertexes(19).Num(30), 6)
        Assert.Equal("L2", vertexes(19).Codes(8))
        ' Track colour preference 3 is written as the vertices' true colour &HFF0000.
        Assert.Equal(CStr(&HFF0000), vertexes(0).Codes(420))
        Dim texts As Entity() = all.Where(Function(e) e.Type = "TEXT").ToArray()
        ' The layer names are written as texts before the fix labels.
        Assert.Equal({"L1", "L2", "5", "10", "15", "20"}, texts.Select(Function(e) e.Codes(1)))
        ' Symbols at fixes 4, 8, 12, 16 and 20, two strokes each, in colour 2 (green).
        Dim strokes As Entity() = all.Where(Function(e) e.Type = "LINE").ToArray()
        Assert.Equal(10, strokes.Length)
        Assert.All(strokes, Sub(e) Assert.Equal(CStr(&HFF00), e.Codes(420)))
        ' In 3D the strokes keep Z, here 10, for the first symbol.
        Assert.Equal(10, strokes(0).Num(30), 6)
    End Sub

    <Fact>
    Public Sub AFirstRecordOnItsOwnLineIsLabelledAndEachWriteHoldsOneDrawing()
        Dim csv As String = TestData.WriteCsvWithALoneFirstRecord()
        Dim x As frmExportDXF = Open("Line", "Cross", csv)
        Dim first As String = Path.Combine(TestData.NewFolder(), "first.dxf")
        Write(x, first, True)
        Dim texts As String() = Entities(first).Where(Function(e) e.Type = "TEXT").Select(Function(e) e.Codes(1)).ToArray()
        Assert.Equal({"10", "15"}, texts.Where(Function(t) IsNumeric(t)))
        ' A second write from the same dialog holds the same drawing, not both.
        Dim second As String = Path.Combine(TestData.NewFolder(), "second.dxf")
        Write(x, second, True)
        ' Comparing only the sequence of entity types is enough to show that the second file does
        ' not also hold the first drawing.
        Assert.Equal(Entities(first).Select(Function(e) e.Type), Entities(second).Select(Function(e) e.Type))
        ' A save that fails is reported, and the dialog can write and close again.
        Write(x, Path.Combine(TestData.NewFolder(), "missing", "track.dxf"), True, failing:=True)
        Assert.Equal("Export to DXF", Ui.AnswerMessageBox(DialogResult.OK))
        Ui.WaitFor(Function() x.BtWrite3D.Enabled)
        Ui.Run(Sub() x.Close())
        Ui.WaitFor(Function() Not x.Visible)
    End Sub

    <Fact>
    Public Sub DepthsStyleIn2DWritesDepthTextAndCircleSymbolsAtZeroHeight()
        Dim all As List(Of Entity) = Entities(Export("Depths", "Circle", False))
        ' Depth texts are picked out by the TrackStyle style and a value starting with "1". Twenty
        ' of them, ten for each line, read 10 or 11.
        Dim depths As Entity() = all.Where(Function(e) e.Type = "TEXT" AndAlso e.Codes(1).StartsWith("1") AndAlso e.Codes(7) = "TrackStyle").ToArray()
        Assert.Equal(20, depths.Count(Function(e) e.Codes(1) = "10" OrElse e.Codes(1) = "11"))
        Assert.All(depths, Sub(e) Assert.Equal(0, e.Num(30)))
        Dim circles As Entity() = all.Where(Function(e) e.Type = "CIRCLE").ToArray()
        Assert.Equal(5, circles.Length)
        ' The first circle is at fix 4, which lies 3 * 10 east of 500000. In 2D its Z is written
        ' as 0.
        Assert.Equal(500030, circles(0).Num(10), 6)
        Assert.Equal(0, circles(0).Num(30))
    End Sub

End Class

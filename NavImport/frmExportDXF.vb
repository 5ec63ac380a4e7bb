' Exports navigation records to a DXF drawing in up to three background stages: the track, Fix
' labels and position symbols, each switched on by the plot style. A write button first adds
' run-line layers, then starts the first enabled stage. Each stage's completion handler starts the
' next enabled one, so only one worker at a time adds entities to the shared document. Stage
' percentages are summed against 100 per enabled stage to drive the bar and a time estimate. After
' the last stage, or the first failure, the document is saved to the chosen path and replaced by
' an empty one with the same header settings, and the form is unlocked.
Imports netDxf.Entities
Imports netDxf.Tables
Imports netDxf
Imports GeoLibrary

''' <summary>
''' Callers fill navparam, navData, npoints and UserColorTable before the form is shown, since Load
''' already reads navparam to size the progress total.
''' </summary>
Public Class frmExportDXF
    ''' <summary>
    ''' Plot settings read by every stage: which stages run, how the track and symbols are drawn,
    ''' fonts, sizes, label and symbol steps, and the manual angle.
    ''' </summary>
    Public navparam As Structures.plotstyle
    ''' <summary>
    ''' Records are read at indices 0 through npoints, so the array must hold at least npoints + 1
    ''' entries.
    ''' </summary>
    Public navData() As Structures.navevent
    ''' <summary>
    ''' Index of the last record, not a count; per-segment loops run to npoints - 1 and pair each
    ''' record with the next one.
    ''' </summary>
    Public npoints As Integer = 0
    ''' <summary>
    ''' Every worker adds its entities to this one document. It is written to file only after the
    ''' last stage ends, and then replaced by an empty one for the next write.
    ''' </summary>
    Public dxf As New DxfDocument(netDxf.Header.DxfVersion.AutoCad2007)
    ''' <summary>
    ''' Set when a write starts; the remaining-time estimate scales the time elapsed since then.
    ''' </summary>
    Private StartTime As DateTime
    ''' <summary>
    ''' Per-stage percent done, 0 to 100, taken from each worker's reports on the UI thread and
    ''' forced to 100 when that stage completes.
    ''' </summary>
    Private ProgressLines As Integer
    Private ProgressLabels As Integer
    Private ProgressMarks As Integer
    ''' <summary>
    ''' Indexed by the color field of the track, label and symbol styles; each entry goes through
    ''' Func_Main.ToRgb and then becomes a true-color ACI color.
    ''' </summary>
    Public UserColorTable() As Color
    ''' <summary>
    ''' Cleared while an export runs so FormClosing cancels any close, and set again once the end
    ''' step has run.
    ''' </summary>
    Private IsClosable As Boolean
    ''' <summary>
    ''' Set by whichever write button was used; when false, every point and text is written with Z =
    ''' 0.
    ''' </summary>
    Private Write3D As Boolean
    ''' <summary>
    ''' Load adds 100 for each enabled stage. With tracks and labels enabled it is 200, so each
    ''' finished stage fills half of the bar.
    ''' </summary>
    Private TotalProgress As Integer = 0
    ''' <summary>The error of a stage or of the save; the export then ends without a file.</summary>
    Private ExportError As Exception

    ''' <summary>
    ''' Keeps the form open while workers or the save run, because they write to this form's
    ''' document and controls.
    ''' </summary>
    Private Sub frmExportDXF_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If IsClosable Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Write and OK stay disabled until a path is chosen and an export ends. The header settings
    ''' set here are copied onto each fresh document after a save.
    ''' </summary>
    Private Sub frmExportDXF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BtWrite2D.Enabled = False
        Me.BtWrite3D.Enabled = False
        Me.BtOK.Enabled = False
        IsClosable = True

        Me.dxf.DrawingVariables.InsUnits = DrawingUnits.Meters
        Me.dxf.DrawingVariables.LastSavedBy = "NavImport"
        Me.dxf.DrawingVariables.TdCreate = DateTime.Now
        Me.dxf.DrawingVariables.AUprec = 4
        Me.dxf.DrawingVariables.LUprec = 4

        ' The stage percentages start at zero so the first progress sum counts only work done in
        ' this export.
        ProgressLabels = 0
        ProgressLines = 0
        ProgressMarks = 0

        ' Each enabled stage weighs 100 in the total that UpdateProgressBar divides by.
        If navparam.trackenabled = True Then TotalProgress += 100
        If navparam.labelenabled = True Then TotalProgress += 100
        If navparam.simbenabled = True Then TotalProgress += 100
    End Sub

    ''' <summary>
    ''' Only a confirmed dialog stores the path in LbDgnFileName, which the save step reads later,
    ''' and enables the write buttons. Cancelling keeps the earlier path and button state.
    ''' </summary>
    Private Sub BtBrowseDxf_Click(sender As Object, e As EventArgs) Handles BtBrowseDxf.Click
        Dim saveDxfFileDialog As New SaveFileDialog()

        saveDxfFileDialog.Title = "Save Dxf File"
        saveDxfFileDialog.CheckFileExists = False
        saveDxfFileDialog.CheckPathExists = True
        saveDxfFileDialog.CreatePrompt = False
        saveDxfFileDialog.DefaultExt = ".dxf"
        saveDxfFileDialog.FileName = "export.dxf"
        saveDxfFileDialog.Filter = "AutoCAD DXF file (*.dxf)|*.dxf"
        saveDxfFileDialog.FilterIndex = 1
        saveDxfFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        saveDxfFileDialog.OverwritePrompt = True
        saveDxfFileDialog.RestoreDirectory = True
        saveDxfFileDialog.ValidateNames = True

        If saveDxfFileDialog.ShowDialog = DialogResult.OK Then
            Me.LbDgnFileName.Text = saveDxfFileDialog.FileName

            Me.PicDxfOk.Image = My.Resources.Resources.statustrue
            Me.BtWrite2D.Enabled = True
            Me.BtWrite3D.Enabled = True
        End If
        IsClosable = True
    End Sub

    ''' <summary>
    ''' Locks the form, resets the stage percentages and starts the chain with Write3D cleared, so
    ''' each worker writes Z as 0.
    ''' </summary>
    Private Sub BtWrite2D_Click(sender As Object, e As EventArgs) Handles BtWrite2D.Click
        Write3D = False
        Me.StartTime = Now
        Me.BtBrowseDxf.Enabled = False
        Me.BtWrite2D.Enabled = False
        Me.BtWrite3D.Enabled = False
        Me.ProgressLabels = 0
        Me.ProgressLines = 0
        Me.ProgressMarks = 0
        IsClosable = False


        ' Records 0 and 1 always add a layer named after their run line. From record 2 on, a layer
        ' is added only where the name differs from the previous record's name and is not empty.
        For i = 0 To Me.npoints
            If i > 1 Then
                If Not (navData(i).RunlineName = navData(i - 1).RunlineName Or navData(i).RunlineName = "") Then
                    Dim o As New Layer(navData(i).RunlineName)
                    Me.dxf.Layers.Add(o)
                End If
            Else
                Dim o As New Layer(navData(i).RunlineName)
                Me.dxf.Layers.Add(o)
            End If
        Next


        ' Starts only the first enabled stage; later stages are started from the completion
        ' handlers. With neither tracks nor labels enabled, the marks stage is started.
        If navparam.trackenabled Then
            Me.BgwExpDxfLines.RunWorkerAsync()
        ElseIf navparam.labelenabled Then
            Me.BgwExpDxfLabels.RunWorkerAsync()
        Else
            Me.BgwExpDxfMarks.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Matches the 2D write except that Write3D is set, so the workers take Z from each record.
    ''' </summary>
    Private Sub BtWrite3D_Click(sender As Object, e As EventArgs) Handles BtWrite3D.Click
        Write3D = True
        Me.StartTime = Now
        Me.BtBrowseDxf.Enabled = False
        Me.BtWrite2D.Enabled = False
        Me.BtWrite3D.Enabled = False
        Me.ProgressLabels = 0
        Me.ProgressLines = 0
        Me.ProgressMarks = 0
        IsClosable = False


        ' Adds layers by the same rule as the 2D write.
        For i = 0 To Me.npoints
            If i > 1 Then
                If Not (navData(i).RunlineName = navData(i - 1).RunlineName Or navData(i).RunlineName = "") Then
                    Dim o As New Layer(navData(i).RunlineName)
                    Me.dxf.Layers.Add(o)
                End If
            Else
                Dim o As New Layer(navData(i).RunlineName)
                Me.dxf.Layers.Add(o)
            End If
        Next
        If navparam.trackenabled Then
            Me.BgwExpDxfLines.RunWorkerAsync()
        ElseIf navparam.labelenabled Then
            Me.BgwExpDxfLabels.RunWorkerAsync()
        Else
            Me.BgwExpDxfMarks.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Runs on a worker thread and adds the track to the shared document: first a name text at the
    ''' start of each run line, then the track in the form chosen by trackplot. Progress is reported
    ''' only during the second part. The Line case reports up to 100; the others stop at (npoints -
    ''' 1) / npoints, and the completion handler then sets 100.
    ''' </summary>
    Private Sub BgwExpDxfLines_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgwExpDxfLines.DoWork
        Dim heading As Double
        Dim bearing As Double
        Dim A As Point3D
        Dim B As Point3D
        Dim PstepLine As Integer = 0
        Dim PstepPerc As Integer = 0

        ' Add textstyle to dxf
        Dim trackStyle As New TextStyle("TrackStyle", navparam.trackfont.font & ".ttf")
        dxf.TextStyles.Add(trackStyle)


        ' Plot Track
        For n = 0 To npoints - 1

            ' from point
            A.X = navData(n).X
            A.Y = navData(n).Y
            ' to point (if needed)
            B.X = navData(n + 1).X
            B.Y = navData(n + 1).Y

            ' Z value
            If Write3D Then
                A.Z = navData(n).Z
                B.Z = navData(n + 1).Z
            Else
                A.Z = 0
                B.Z = 0
            End If

            ' calc points
            If navparam.manual = True Then
                heading = EMath.BearingToAngle(EMath.DegRad(navparam.angle))
                bearing = EMath.RadDeg(heading)
            Else
                heading = EMath.CalcHeading(A.X, A.Y, B.X, B.Y)
                bearing = EMath.RadDeg(heading)
            End If


            ' A name goes at record 0 and at each record whose run-line name differs from the
            ' previous one, placed at that record and rotated by the segment angle.
            If n = 0 Then

                'first point sets the first text
                Dim firstname As New Text
                ' Maps the style's alignment text to a DXF alignment; any other text falls back to
                ' bottom left.
                Select Case navparam.trackfont.align
                Case "Left Top"
                    firstname.Alignment = TextAlignment.TopLeft
                Case "Left Center"
                    firstname.Alignment = TextAlignment.MiddleLeft
                Case "Left Bottom"
                    firstname.Alignment = TextAlignment.BottomLeft
                Case "Center Top"
                    firstname.Alignment = TextAlignment.TopCenter
                Case "Center Center"
                    firstname.Alignment = TextAlignment.MiddleCenter
                Case "Center Bottom"
                    firstname.Alignment = TextAlignment.BottomCenter
                Case "Right Top"
                    firstname.Alignment = TextAlignment.TopRight
                Case "Right Center"
                    firstname.Alignment = TextAlignment.MiddleRight
                Case "Right Bottom"
                    firstname.Alignment = TextAlignment.BottomRight
                Case Else
                    firstname.Alignment = TextAlignment.BottomLeft
                End Select
                firstname.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.trackStyle.color)))
                firstname.Height = navparam.trackfont.height
                ' WidthFactor is width over height, so a font 2 wide and 4 high gives 0.5.
                firstname.WidthFactor = navparam.trackfont.width / navparam.trackfont.height
                firstname.Value = navData(n).RunlineName
                firstname.Rotation = bearing
                firstname.Style = trackStyle
                firstname.Layer = New Layer(navData(n).RunlineName)
                firstname.Position = New Vector3(A.X, A.Y, A.Z)
                dxf.AddEntity(firstname)
            Else
                ' This block repeats the record 0 text setup; a change to one must be made in both
                ' to keep all run-line names alike.
                If navData(n).RunlineName <> navData(n - 1).RunlineName Then
                    'changing line name sets the name for the next line
                    Dim firstname As New Text
                    Select Case navparam.trackfont.align
                    Case "Left Top"
                        firstname.Alignment = TextAlignment.TopLeft
                    Case "Left Center"
                        firstname.Alignment = TextAlignment.MiddleLeft
                    Case "Left Bottom"
                        firstname.Alignment = TextAlignment.BottomLeft
                    Case "Center Top"
                        firstname.Alignment = TextAlignment.TopCenter
                    Case "Center Center"
                        firstname.Alignment = TextAlignment.MiddleCenter
                    Case "Center Bottom"
                        firstname.Alignment = TextAlignment.BottomCenter
                    Case "Right Top"
                        firstname.Alignment = TextAlignment.TopRight
                    Case "Right Center"
                        firstname.Alignment = TextAlignment.MiddleRight
                    Case "Right Bottom"
                        firstname.Alignment = TextAlignment.BottomRight
                    Case Else
                        firstname.Alignment = TextAlignment.BottomLeft
                    End Select
                    firstname.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.trackStyle.color)))
                    firstname.Height = navparam.trackfont.height
                    firstname.WidthFactor = navparam.trackfont.width / navparam.trackfont.height
                    firstname.Value = navData(n).RunlineName
                    firstname.Rotation = bearing
                    firstname.Style = trackStyle
                    firstname.Layer = New Layer(navData(n).RunlineName)
                    firstname.Position = New Vector3(A.X, A.Y, A.Z)
                    dxf.AddEntity(firstname)

                End If
            End If

        Next

        ' A trackplot value matching none of the cases adds no track, leaving only the run-line
        ' names.
        Select Case navparam.trackplot
        Case "Line"
            ' Vertices gather until the next record's run-line name differs, then become one open
            ' polyline on that name's layer. For names L1, L1, L2, record 1 flushes a two-vertex
            ' polyline on L1 and record 2 a one-vertex polyline on L2.
            Dim vertexes As New List(Of netDxf.Entities.PolylineVertex)
            For i = 0 To Me.npoints
                A.X = navData(i).X
                A.Y = navData(i).Y
                If Write3D Then
                    A.Z = navData(i).Z
                Else
                    A.Z = 0
                End If

                vertexes.Add(New netDxf.Entities.PolylineVertex(A.X, A.Y, A.Z))

                Dim nextname As String
                ' The last record is compared with an empty name, so the final run line is flushed
                ' unless its own name is empty.
                If Not i = Me.npoints Then
                    nextname = navData(i + 1).RunlineName
                Else
                    nextname = ""
                End If

                If Not navData(i).RunlineName = nextname Then
                    Dim plinea As New netDxf.Entities.Polyline()
                    plinea.Vertexes.AddRange(vertexes)
                    plinea.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.trackStyle.color)))
                    plinea.Layer = New Layer(navData(i).RunlineName)
                    plinea.IsClosed = False
                    dxf.AddEntity(plinea)

                    ' Clearing starts the next run line with no vertices; AddRange has already put
                    ' these vertices into the polyline's own collection.
                    vertexes.Clear()

                End If

                ' Progress is this record's share of npoints, rounded to a whole percent. A report
                ' goes out only after a rise of at least 1, so with 400 points record 4 sends the
                ' first report, of 1.
                PstepLine = ((i / Me.npoints) * 100)
                If PstepLine - PstepPerc >= 1 Then
                    PstepPerc = PstepLine
                    Me.BgwExpDxfLines.ReportProgress(PstepLine)
                End If

            Next
        ' Draws one X per record for records 0 to npoints - 1, each with the angle of the segment
        ' ahead. A last X after the loop covers the final record.
        Case "Cross"

            For n As Integer = 0 To npoints - 1

                ' from point
                A.X = navData(n).X
                A.Y = navData(n).Y
                ' to point (if needed)
                B.X = navData(n + 1).X
                B.Y = navData(n + 1).Y

                ' Z value
                If Write3D Then
                    A.Z = navData(n).Z
                    B.Z = navData(n + 1).Z
                Else
                    A.Z = 0
                    B.Z = 0
                End If

                ' calc points
                If navparam.manual = True Then
                    heading = EMath.BearingToAngle(EMath.DegRad(navparam.angle))
                    bearing = EMath.RadDeg(heading)
                Else
                    heading = EMath.CalcHeading(A.X, A.Y, B.X, B.Y)
                    bearing = EMath.RadDeg(heading)
                End If

                Dim lineaorto As New Line
                Dim lineaorto2 As New Line

                Dim simSize As Double
                Dim c As Point3D
                Dim d As Point3D
                Dim f As Point3D
                Dim g As Point3D
                ' Each of the four end points is requested at half of tracksize from the record,
                ' so a tracksize of 10 puts them 5 units out.
                simSize = navparam.tracksize / 2

                ' c and d are taken at angles half a turn apart, as are f and g, and each pair is
                ' a quarter turn from the other. Joining each pair gives two crossing lines at 45
                ' degrees either side of the heading.
                c = EMath.RangeBearing(A.X, A.Y, simSize, EMath.AngleFit2pi(heading - (Math.PI / 4), True), True)
                g = EMath.RangeBearing(A.X, A.Y, simSize, EMath.AngleFit2pi(heading + (Math.PI / 4), True), True)
                f = EMath.RangeBearing(A.X, A.Y, simSize, EMath.AngleFit2pi(heading - (Math.PI * (3 / 4)), True), True)
                d = EMath.RangeBearing(A.X, A.Y, simSize, EMath.AngleFit2pi(heading + (Math.PI * (3 / 4)), True), True)

                lineaorto.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.trackStyle.color)))
                lineaorto.Layer = New Layer(navData(n).RunlineName)
                lineaorto.StartPoint = New netDxf.Vector3(c.X, c.Y, c.Z)
                lineaorto.EndPoint = New netDxf.Vector3(d.X, d.Y, d.Z)
                lineaorto2.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.trackStyle.color)))
                lineaorto2.Layer = New Layer(navData(n).RunlineName)
                lineaorto2.StartPoint = New netDxf.Vector3(f.X, f.Y, f.Z)
                lineaorto2.EndPoint = New netDxf.Vector3(g.X, g.Y, g.Z)

                dxf.AddEntity(lineaorto)
                dxf.AddEntity(lineaorto2)

                ' Reports stop at (npoints - 1) / npoints here; the completion handler sets 100.
                PstepLine = ((n / Me.npoints) * 100)
                If PstepLine - PstepPerc >= 1 Then
                    PstepPerc = PstepLine
                    Me.BgwExpDxfLines.ReportProgress(PstepLine)
                End If
            Next


            ' from point
            A.X = navData(npoints - 1).X
            A.Y = navData(npoints - 1).Y
            ' to point (if needed)
            B.X = navData(npoints).X
            B.Y = navData(npoints).Y

            ' Z value
            If Write3D Then
                A.Z = navData(npoints - 1).Z
                B.Z = navData(npoints).Z
            Else
                A.Z = 0
                B.Z = 0
            End If

            ' calc points
            If navparam.manual = True Then
                heading = EMath.BearingToAngle(EMath.DegRad(navparam.angle))
                bearing = EMath.RadDeg(heading)
            Else
                heading = EMath.CalcHeading(A.X, A.Y, B.X, B.Y)
                bearing = EMath.RadDeg(heading)

            End If

            Dim lastlineaorto As New Line
            Dim lastlineaorto2 As New Line

            Dim lastsimSize As Double
            Dim lastc As Point3D
            Dim lastd As Point3D
            Dim lastf As Point3D
            Dim lastg As Point3D
            lastsimSize = navparam.tracksize / 2

            ' These crosses are centred on B, the last record, while the loop's crosses are
            ' centred on A.
            lastc = EMath.RangeBearing(B.X, B.Y, lastsimSize, EMath.AngleFit2pi(heading - (Math.PI / 4), True), True)
            lastg = EMath.RangeBearing(B.X, B.Y, lastsimSize, EMath.AngleFit2pi(heading + (Math.PI / 4), True), True)
            lastf = EMath.RangeBearing(B.X, B.Y, lastsimSize, EMath.AngleFit2pi(heading - (Math.PI * (3 / 4)), True), True)
            lastd = EMath.RangeBearing(B.X, B.Y, lastsimSize, EMath.AngleFit2pi(heading + (Math.PI * (3 / 4)), True), True)

            lastlineaorto.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.trackStyle.color)))
            lastlineaorto.Layer = New Layer(navData(npoints).RunlineName)
            lastlineaorto.StartPoint = New netDxf.Vector3(lastc.X, lastc.Y, lastc.Z)
            lastlineaorto.EndPoint = New netDxf.Vector3(lastd.X, lastd.Y, lastd.Z)
            lastlineaorto2.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.trackStyle.color)))
            lastlineaorto2.Layer = New Layer(navData(npoints).RunlineName)
            lastlineaorto2.StartPoint = New netDxf.Vector3(lastf.X, lastf.Y, lastf.Z)
            lastlineaorto2.EndPoint = New netDxf.Vector3(lastg.X, lastg.Y, lastg.Z)

            dxf.AddEntity(lastlineaorto)
            dxf.AddEntity(lastlineaorto2)

        ' Draws one circle per record, centred on it; no angle is needed. A last circle after the
        ' loop covers record npoints.
        Case "Circle"

            For n As Integer = 0 To npoints - 1
                ' from point
                A.X = navData(n).X
                A.Y = navData(n).Y
                ' to point (if needed)
                B.X = navData(n + 1).X
                B.Y = navData(n + 1).Y

                ' Z value
                If Write3D Then
                    A.Z = navData(n).Z
                    B.Z = navData(n + 1).Z
                Else
                    A.Z = 0
                    B.Z = 0
                End If


                Dim circlea As New Circle

                circlea.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.trackStyle.color)))
                circlea.Layer = New Layer(navData(n).RunlineName)
                circlea.Center = New netDxf.Vector3(A.X, A.Y, A.Z)
                ' Radius is half of tracksize, so the circle's diameter equals tracksize.
                circlea.Radius = navparam.tracksize / 2

                dxf.AddEntity(circlea)

                PstepLine = ((n / Me.npoints) * 100)
                If PstepLine - PstepPerc >= 1 Then
                    BgwExpDxfLines.ReportProgress(PstepLine)
                    PstepPerc = PstepLine
                End If
            Next


            'ultimo punto
            Dim lastcircle As New Circle

            lastcircle.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.trackStyle.color)))
            lastcircle.Layer = New Layer(navData(npoints).RunlineName)
            ' Z is chosen inline by Write3D because A and B are not set to the last record in this
            ' case.
            lastcircle.Center = New netDxf.Vector3(navData(npoints).X, navData(npoints).Y, If(Write3D, navData(npoints).Z, 0))
            lastcircle.Radius = navparam.tracksize / 2

            dxf.AddEntity(lastcircle)

        ' Writes each record's Z as text, centred on the record and turned a quarter turn from the
        ' segment angle. The value is written even in 2D, where the text itself sits at Z 0.
        Case "Depths"

            For n As Integer = 0 To npoints - 1

                ' from point
                A.X = navData(n).X
                A.Y = navData(n).Y
                ' to point (if needed)
                B.X = navData(n + 1).X
                B.Y = navData(n + 1).Y

                ' Z value
                If Write3D Then
                    A.Z = navData(n).Z
                    B.Z = navData(n + 1).Z
                Else
                    A.Z = 0
                    B.Z = 0
                End If

                ' calc points
                If navparam.manual = True Then
                    ' The manual angle gets 90 degrees added before the conversion, while the
                    ' computed angle gets pi / 2 added after CalcHeading; both are wrapped by
                    ' AngleFit2pi.
                    heading = EMath.BearingToAngle(EMath.AngleFit2pi(EMath.DegRad(navparam.angle + 90), True))
                    bearing = EMath.RadDeg(heading)
                Else
                    heading = EMath.AngleFit2pi(EMath.CalcHeading(A.X, A.Y, B.X, B.Y) + (Math.PI / 2), True)
                    bearing = EMath.RadDeg(heading)
                End If


                Dim depthtext As New Text

                depthtext.Alignment = TextAlignment.MiddleCenter
                depthtext.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.trackStyle.color)))
                depthtext.Height = navparam.trackfont.height
                depthtext.WidthFactor = navparam.trackfont.width / navparam.trackfont.height
                depthtext.Value = navData(n).Z.ToString
                depthtext.Rotation = bearing
                depthtext.Style = trackStyle
                depthtext.Layer = New Layer(navData(n).RunlineName)
                depthtext.Position = New Vector3(A.X, A.Y, A.Z)
                dxf.AddEntity(depthtext)

                PstepLine = ((n / Me.npoints) * 100)
                If PstepLine - PstepPerc >= 1 Then
                    PstepPerc = PstepLine
                    Me.BgwExpDxfLines.ReportProgress(PstepLine)
                End If

            Next

            ' from point
            A.X = navData(npoints - 1).X
            A.Y = navData(npoints - 1).Y
            ' to point (if needed)
            B.X = navData(npoints).X
            B.Y = navData(npoints).Y

            ' Z value
            If Write3D Then
                A.Z = navData(npoints - 1).Z
                B.Z = navData(npoints).Z
            Else
                A.Z = 0
                B.Z = 0
            End If

            ' calc points
            If navparam.manual = True Then
                heading = EMath.BearingToAngle(EMath.AngleFit2pi(EMath.DegRad(navparam.angle + 90), True))
                bearing = EMath.RadDeg(heading)
            Else
                heading = EMath.AngleFit2pi(EMath.CalcHeading(A.X, A.Y, B.X, B.Y) + (Math.PI / 2), True)
                bearing = EMath.RadDeg(heading)
            End If


            Dim lastdepth As New Text

            lastdepth.Alignment = TextAlignment.MiddleCenter
            lastdepth.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.trackStyle.color)))
            lastdepth.Height = navparam.trackfont.height
            lastdepth.WidthFactor = navparam.trackfont.width / navparam.trackfont.height
            lastdepth.Value = navData(npoints).Z.ToString
            lastdepth.Rotation = bearing
            lastdepth.Style = trackStyle
            lastdepth.Layer = New Layer(navData(npoints).RunlineName)
            lastdepth.Position = New Vector3(B.X, B.Y, B.Z)
            dxf.AddEntity(lastdepth)

        End Select
    End Sub

    ''' <summary>
    ''' Adds labels at records whose Fix is a multiple of labelstep and differs from the previous
    ''' record's Fix, then checks the last record after the loop. A label shows the record time in
    ''' labeltimefmt or the Fix value, and its anchor is moved from the point according to the
    ''' alignment.
    ''' </summary>
    Private Sub BgwExpDxfLabels_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgwExpDxfLabels.DoWork
        Dim pointno As Integer
        Dim textdata As String
        Dim heading As Double
        Dim bearing As Double
        Dim prefix As Integer
        Dim prevfix As Integer
        Dim queue As New Point3D
        Dim A As Point3D
        Dim B As Point3D
        Dim PstepLabels As Integer = 0
        Dim PstepPerc As Integer = 0


        ' Add textstyle to dxf
        Dim LabelStyle As New TextStyle("LabelStyle", navparam.labelfont.font & ".ttf")
        dxf.TextStyles.Add(LabelStyle)

        ' Calculate Symbol offset distance from labels
        Dim SimbOffest As Double
        If navparam.simbenabled Then
            SimbOffest = (((navparam.simbsize / 2) + (navparam.labelfont.width / 2)) / 2)
        Else
            SimbOffest = 0
        End If

        ' Plot Labels
        For i = 0 To npoints - 1
            ' from point
            A.X = navData(i).X
            A.Y = navData(i).Y
            ' to point (if needed)
            B.X = navData(i + 1).X
            B.Y = navData(i + 1).Y

            'z
            If Write3D Then
                A.Z = navData(i).Z
                B.Z = navData(i + 1).Z
            Else
                A.Z = 0
                B.Z = 0
            End If

            ' calc points

            If navparam.manual = True Then
                ' The manual angle adds 90 degrees before conversion, in the same way as the depth
                ' texts.
                heading = EMath.BearingToAngle(EMath.AngleFit2pi(EMath.DegRad(navparam.angle + 90), True))
                bearing = EMath.RadDeg(heading)
            Else
                ' At the last record of a survey line, the next record starts another line. So the
                ' heading is taken from the previous record to this one, keeping the label aligned
                ' with its own line. The first record has none before it and looks ahead.
                If i = 0 OrElse navData(i).RunlineName = navData(i + 1).RunlineName Then
                    heading = EMath.AngleFit2pi(EMath.CalcHeading(A.X, A.Y, B.X, B.Y) - (Math.PI / 2), True)
                    bearing = EMath.RadDeg(heading)
                Else
                    ' from point
                    queue.X = navData(i - 1).X
                    queue.Y = navData(i - 1).Y
                    heading = EMath.AngleFit2pi(EMath.CalcHeading(queue.X, queue.Y, A.X, A.Y) - (Math.PI / 2), True)
                    bearing = EMath.RadDeg(heading)
                End If

            End If
            ' prefix is this record's Fix and prevfix the previous one. At record 0, a Fix above 0
            ' is copied to both, and a Fix of 0 or less becomes 0. Since 0 leaves no remainder,
            ' record 0 is labelled in that case too.
            If i = 0 Then
                prefix = navData(i).Fix
                If prefix > 0 Then
                    prevfix = prefix
                Else
                    prevfix = 0
                    prefix = 0
                End If
            Else
                prefix = navData(i).Fix
                prevfix = navData(i - 1).Fix
            End If

            ' textdata holds either the formatted time or the Fix value as text; the second branch
            ' converts it to a string on assignment.
            If navparam.LabelTimeEnabled Then
                textdata = Format(navData(i).Time, navparam.labeltimefmt)
            Else
                textdata = navData(i).Fix

            End If

            ' if fix is in the step plot the label text
            If (prefix Mod navparam.labelstep = 0) And (i = 0 Or prefix <> prevfix) Then
                Dim position As Point3D
                position = New Point3D
                Dim textique As New Text

                ' Left alignments move the anchor SimbOffest along the heading and right
                ' alignments along the opposite direction. Centred alignments use the point
                ' itself, and unknown values are centred there too.
                Select Case navparam.labelfont.align
                Case "Left Top"
                    textique.Alignment = TextAlignment.TopLeft
                    position = EMath.RangeBearing(A.X, A.Y, SimbOffest, heading, True)
                Case "Left Center"
                    textique.Alignment = TextAlignment.MiddleLeft
                    position = EMath.RangeBearing(A.X, A.Y, SimbOffest, heading, True)
                Case "Left Bottom"
                    textique.Alignment = TextAlignment.BottomLeft
                    position = EMath.RangeBearing(A.X, A.Y, SimbOffest, heading, True)
                Case "Center Top"
                    textique.Alignment = TextAlignment.TopCenter
                    position = A
                Case "Center Center"
                    textique.Alignment = TextAlignment.MiddleCenter
                    position = A
                Case "Center Bottom"
                    textique.Alignment = TextAlignment.BottomCenter
                    position = A
                Case "Right Top"
                    textique.Alignment = TextAlignment.TopRight
                    position = EMath.RangeBearing(A.X, A.Y, SimbOffest, EMath.AngleFit2pi(heading + Math.PI, True), True)
                Case "Right Center"
                    textique.Alignment = TextAlignment.MiddleRight
                    position = EMath.RangeBearing(A.X, A.Y, SimbOffest, EMath.AngleFit2pi(heading + Math.PI, True), True)
                Case "Right Bottom"
                    textique.Alignment = TextAlignment.BottomRight
                    position = EMath.RangeBearing(A.X, A.Y, SimbOffest, EMath.AngleFit2pi(heading + Math.PI, True), True)
                Case Else
                    textique.Alignment = TextAlignment.MiddleCenter
                    position = A
                End Select

                textique.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.labelStyle.color)))
                textique.Height = navparam.labelfont.height
                textique.WidthFactor = navparam.labelfont.width / navparam.labelfont.height
                textique.Value = textdata
                textique.Rotation = bearing
                textique.Style = LabelStyle
                textique.Layer = New Layer(navData(i).RunlineName)
                ' RangeBearing is given only X and Y, so Z is taken from the record.
                textique.Position = New Vector3(position.X, position.Y, A.Z)
                dxf.AddEntity(textique)

            End If

            'calculo progress bar
            PstepLabels = ((i / Me.npoints) * 100)
            If PstepLabels - PstepPerc >= 1 Then
                PstepPerc = PstepLabels
                Me.BgwExpDxfLabels.ReportProgress(PstepLabels)
            End If
        Next

        ' last point , last text
        If navparam.LabelTimeEnabled Then
            textdata = Format(navData(npoints).Time, navparam.labeltimefmt)
        Else
            textdata = navData(npoints).Fix
        End If

        ' With npoints 0 the Fix is compared with itself, so no last label is drawn. Otherwise the
        ' loop's rule applies, without the record 0 exception.
        If Me.npoints = 0 Then
            prefix = navData(Me.npoints).Fix
            If prefix > 0 Then
                prevfix = prefix
            Else
                prevfix = 0
                prefix = 0
            End If

        Else
            prefix = navData(Me.npoints).Fix
            prevfix = navData(Me.npoints - 1).Fix
        End If

        If (prefix Mod navparam.labelstep = 0) And prefix <> prevfix Then
            Dim deltapoint As Point3D
            deltapoint = New Point3D
            deltapoint = EMath.RangeBearing(B.X, B.Y, SimbOffest, heading, True)

            Dim lastText As New Text

            ' Same anchor rule as in the loop, applied from B, the last record.
            Select Case navparam.labelfont.align
            Case "Left Top"
                lastText.Alignment = TextAlignment.TopLeft
                deltapoint = EMath.RangeBearing(B.X, B.Y, SimbOffest, heading, True)
            Case "Left Center"
                lastText.Alignment = TextAlignment.MiddleLeft
                deltapoint = EMath.RangeBearing(B.X, B.Y, SimbOffest, heading, True)
            Case "Left Bottom"
                lastText.Alignment = TextAlignment.BottomLeft
                deltapoint = EMath.RangeBearing(B.X, B.Y, SimbOffest, heading, True)
            Case "Center Top"
                lastText.Alignment = TextAlignment.TopCenter
                deltapoint = B
            Case "Center Center"
                lastText.Alignment = TextAlignment.MiddleCenter
                deltapoint = B
            Case "Center Bottom"
                lastText.Alignment = TextAlignment.BottomCenter
                deltapoint = B
            Case "Right Top"
                lastText.Alignment = TextAlignment.TopRight
                deltapoint = EMath.RangeBearing(B.X, B.Y, SimbOffest, EMath.AngleFit2pi(heading + Math.PI, True), True)
            Case "Right Center"
                lastText.Alignment = TextAlignment.MiddleRight
                deltapoint = EMath.RangeBearing(B.X, B.Y, SimbOffest, EMath.AngleFit2pi(heading + Math.PI, True), True)
            Case "Right Bottom"
                lastText.Alignment = TextAlignment.BottomRight
                deltapoint = EMath.RangeBearing(B.X, B.Y, SimbOffest, EMath.AngleFit2pi(heading + Math.PI, True), True)
            Case Else
                lastText.Alignment = TextAlignment.MiddleCenter
                deltapoint = B
            End Select

            lastText.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.labelStyle.color)))
            lastText.Height = navparam.labelfont.height
            lastText.WidthFactor = navparam.labelfont.width / navparam.labelfont.height
            lastText.Value = textdata
            lastText.Rotation = bearing
            lastText.Style = LabelStyle
            lastText.Layer = New Layer(navData(npoints).RunlineName)
            lastText.Position = New Vector3(deltapoint.X, deltapoint.Y, B.Z)
            dxf.AddEntity(lastText)
        End If

    End Sub

    ''' <summary>
    ''' Adds position symbols, crosses or circles as simbplot says, at records chosen by the labels'
    ''' Fix rule but using simbstep. Crosses turn with the segment angle; circles ignore it. A
    ''' simbplot value matching neither case adds nothing.
    ''' </summary>
    Private Sub BgwExpDxfMarks_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgwExpDxfMarks.DoWork
        Dim heading As Double
        Dim bearing As Double
        Dim A As Point3D
        Dim B As Point3D
        Dim PstepSimb As Integer = 0
        Dim PstepPerc As Integer = 0

        Select Case navparam.simbplot
        Case "Cross"
            ' Plot Simb
            For n As Integer = 0 To npoints - 1

                ' from point
                A.X = navData(n).X
                A.Y = navData(n).Y
                ' to point (if needed)
                B.X = navData(n + 1).X
                B.Y = navData(n + 1).Y

                ' Z value
                If Write3D Then
                    A.Z = navData(n).Z
                    B.Z = navData(n + 1).Z
                Else
                    A.Z = 0
                    B.Z = 0
                End If

                ' calc points
                If navparam.manual = True Then
                    heading = EMath.BearingToAngle(EMath.DegRad(navparam.angle))
                    bearing = EMath.RadDeg(heading)
                Else
                    heading = EMath.CalcHeading(A.X, A.Y, B.X, B.Y)
                    bearing = EMath.RadDeg(heading)
                End If

                ' Calc Prefix and prevfix
                Dim prefix As Integer
                Dim prevfix As Integer
                If n = 0 Then
                    prefix = navData(n).Fix
                    If prefix > 0 Then
                        prevfix = prefix
                    Else
                        prevfix = 0
                        prefix = 0
                    End If
                Else
                    prefix = navData(n).Fix
                    prevfix = navData(n - 1).Fix
                End If

                ' In VB, Mod binds tighter than = and And evaluates both sides, so this reads
                ' (prefix Mod simbstep = 0) And (n = 0 Or prefix <> prevfix).
                If prefix Mod navparam.simbstep = 0 And (n = 0 Or prefix <> prevfix) Then
                    Dim lineaorto As New Line
                    Dim lineaorto2 As New Line
                    Dim simSize As Double
                    Dim c As Point3D
                    Dim d As Point3D
                    Dim f As Point3D
                    Dim g As Point3D
                    ' Same cross construction as the track crosses, sized by simbsize instead of
                    ' tracksize; all four ends take the record's Z.
                    simSize = navparam.simbsize / 2

                    c = EMath.RangeBearing(A.X, A.Y, simSize, EMath.AngleFit2pi(heading - (Math.PI / 4), True), True)
                    g = EMath.RangeBearing(A.X, A.Y, simSize, EMath.AngleFit2pi(heading + (Math.PI / 4), True), True)
                    f = EMath.RangeBearing(A.X, A.Y, simSize, EMath.AngleFit2pi(heading - (Math.PI * (3 / 4)), True), True)
                    d = EMath.RangeBearing(A.X, A.Y, simSize, EMath.AngleFit2pi(heading + (Math.PI * (3 / 4)), True), True)

                    lineaorto.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.simbStyle.color)))
                    lineaorto.Layer = New Layer(navData(n).RunlineName)
                    lineaorto.StartPoint = New netDxf.Vector3(c.X, c.Y, A.Z)
                    lineaorto.EndPoint = New netDxf.Vector3(d.X, d.Y, A.Z)
                    lineaorto2.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.simbStyle.color)))
                    lineaorto2.Layer = New Layer(navData(n).RunlineName)
                    lineaorto2.StartPoint = New netDxf.Vector3(f.X, f.Y, A.Z)
                    lineaorto2.EndPoint = New netDxf.Vector3(g.X, g.Y, A.Z)

                    dxf.AddEntity(lineaorto)
                    dxf.AddEntity(lineaorto2)
                End If

                'calculo progress bar
                PstepSimb = ((n / Me.npoints) * 100)
                If PstepSimb - PstepPerc >= 1 Then
                    PstepPerc = PstepSimb
                    Me.BgwExpDxfMarks.ReportProgress(PstepSimb)
                End If
            Next


            ' from point
            A.X = navData(npoints - 1).X
            A.Y = navData(npoints - 1).Y
            ' to point (if needed)
            B.X = navData(npoints).X
            B.Y = navData(npoints).Y

            ' Z value
            If Write3D Then
                A.Z = navData(npoints - 1).Z
                B.Z = navData(npoints).Z
            Else
                A.Z = 0
                B.Z = 0
            End If

            ' calc points
            If navparam.manual = True Then
                heading = EMath.BearingToAngle(EMath.DegRad(navparam.angle))
                bearing = EMath.RadDeg(heading)
            Else
                heading = EMath.CalcHeading(A.X, A.Y, B.X, B.Y)
                bearing = EMath.RadDeg(heading)
            End If


            ' Calc Prefix and prevfix
            Dim prefix0 As Integer
            Dim prevfix0 As Integer
            ' A lone record is compared with itself and gets no symbol. Otherwise the last record
            ' needs a multiple of simbstep and a change of Fix.
            If Me.npoints = 0 Then
                prefix0 = navData(Me.npoints).Fix
                If prefix0 > 0 Then
                    prevfix0 = prefix0
                Else
                    prevfix0 = 0
                    prefix0 = 0
                End If
            Else
                prefix0 = navData(Me.npoints).Fix
                prevfix0 = navData(Me.npoints - 1).Fix
            End If

            If prefix0 Mod navparam.simbstep = 0 And prefix0 <> prevfix0 Then
                Dim lastlineaorto As New Line
                Dim lastlineaorto2 As New Line

                Dim lastsimSize As Double
                Dim lastc As Point3D
                Dim lastd As Point3D
                Dim lastf As Point3D
                Dim lastg As Point3D
                lastsimSize = navparam.simbsize / 2
                lastc = EMath.RangeBearing(B.X, B.Y, lastsimSize, EMath.AngleFit2pi(heading - (Math.PI / 4), True), True)
                lastg = EMath.RangeBearing(B.X, B.Y, lastsimSize, EMath.AngleFit2pi(heading + (Math.PI / 4), True), True)
                lastf = EMath.RangeBearing(B.X, B.Y, lastsimSize, EMath.AngleFit2pi(heading - (Math.PI * (3 / 4)), True), True)
                lastd = EMath.RangeBearing(B.X, B.Y, lastsimSize, EMath.AngleFit2pi(heading + (Math.PI * (3 / 4)), True), True)

                lastlineaorto.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.simbStyle.color)))
                lastlineaorto.Layer = New Layer(navData(Me.npoints).RunlineName)
                lastlineaorto.StartPoint = New netDxf.Vector3(lastc.X, lastc.Y, B.Z)
                lastlineaorto.EndPoint = New netDxf.Vector3(lastd.X, lastd.Y, B.Z)
                lastlineaorto2.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.simbStyle.color)))
                lastlineaorto2.Layer = New Layer(navData(Me.npoints).RunlineName)
                lastlineaorto2.StartPoint = New netDxf.Vector3(lastf.X, lastf.Y, B.Z)
                lastlineaorto2.EndPoint = New netDxf.Vector3(lastg.X, lastg.Y, B.Z)

                dxf.AddEntity(lastlineaorto)
                dxf.AddEntity(lastlineaorto2)
            End If
        Case "Circle"
            ' Circles are centred on each chosen record, picked by the same Fix rule as the
            ' crosses.
            For i As Integer = 0 To npoints - 1

                ' from point
                A.X = navData(i).X
                A.Y = navData(i).Y
                ' to point (if needed)
                B.X = navData(i + 1).X
                B.Y = navData(i + 1).Y

                'z
                If Write3D Then
                    A.Z = navData(i).Z
                    B.Z = navData(i + 1).Z
                Else
                    A.Z = 0
                    B.Z = 0
                End If

                Dim prefix As Integer
                Dim prevfix As Integer

                If i = 0 Then
                    prefix = navData(i).Fix
                    If prefix > 0 Then
                        prevfix = prefix
                    Else
                        prevfix = 0
                        prefix = 0
                    End If
                Else
                    prefix = navData(i).Fix
                    prevfix = navData(i - 1).Fix
                End If

                If prefix Mod navparam.simbstep = 0 And (i = 0 Or prefix <> prevfix) Then
                    Dim simbCircle As New Circle
                    simbCircle.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.simbStyle.color)))
                    simbCircle.Layer = New Layer(navData(i).RunlineName)
                    simbCircle.Center = New Vector3(A.X, A.Y, A.Z)
                    simbCircle.Radius = navparam.simbsize / 2
                    dxf.AddEntity(simbCircle)
                End If

                'calculo progress bar
                PstepSimb = ((i / Me.npoints) * 100)
                If PstepSimb - PstepPerc >= 1 Then
                    PstepPerc = PstepSimb
                    Me.BgwExpDxfMarks.ReportProgress(PstepSimb)
                End If
            Next

            ' Calc Prefix and prevfix
            Dim prefix0 As Integer
            Dim prevfix0 As Integer
            ' Same last-record rule as the crosses.
            If Me.npoints = 0 Then
                prefix0 = navData(Me.npoints).Fix
                If prefix0 > 0 Then
                    prevfix0 = prefix0
                Else
                    prevfix0 = 0
                    prefix0 = 0
                End If
            Else
                prefix0 = navData(Me.npoints).Fix
                prevfix0 = navData(Me.npoints - 1).Fix
            End If

            If prefix0 Mod navparam.simbstep = 0 And prefix0 <> prevfix0 Then
                Dim lastCircle As New Circle
                lastCircle.Color = AciColor.FromTrueColor(Func_Main.ToRgb(Me.UserColorTable(navparam.simbStyle.color)))
                lastCircle.Layer = New Layer(navData(Me.npoints).RunlineName)
                ' Z is chosen inline by Write3D because A is not set to the last record in this
                ' case.
                lastCircle.Center = New Vector3(navData(npoints).X, navData(npoints).Y, If(Write3D, navData(npoints).Z, 0))
                lastCircle.Radius = navparam.simbsize / 2
                dxf.AddEntity(lastCircle)
            End If
        End Select
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises ProgressChanged on the UI thread in a WinForms form, so these
    ''' handlers can update the bar directly.
    ''' </summary>
    Private Sub BgwExpDxfLines_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BgwExpDxfLines.ProgressChanged
        ProgressLines = e.ProgressPercentage
        UpdateProgressBar(True)
    End Sub

    Private Sub BgwExpDxfLabels_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BgwExpDxfLabels.ProgressChanged
        Me.ProgressLabels = e.ProgressPercentage
        UpdateProgressBar(True)
    End Sub

    Private Sub BgwExpDxfMarks_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BgwExpDxfMarks.ProgressChanged
        Me.ProgressMarks = e.ProgressPercentage
        UpdateProgressBar(True)
    End Sub

    ''' <summary>
    ''' With InProgress true it shows the combined percentage and a time estimate. With false it
    ''' runs the end of the export: save unless a stage failed, report the result, swap in a fresh
    ''' document and unlock the form.
    ''' </summary>
    Private Sub UpdateProgressBar(InProgress As Boolean)
        Dim progress As Integer
        Dim Progresstext As String

        ' Sums the stage percentages over the total. With tracks and labels enabled (200), tracks
        ' done and labels at 50, this gives 150 / 200 * 100 = 75.
        progress = ((ProgressLines + ProgressLabels + ProgressMarks) / TotalProgress) * 100
        ' Raising 0 to 1 keeps the estimate below from dividing by zero.
        If progress = 0 Then progress = 1

        If InProgress Then
            Me.PgbDXF.Value = progress
            Progresstext = progress & "%"
            Dim span As TimeSpan = Now - Me.StartTime
            ' Assumes a steady rate: elapsed seconds per percent times the percent left. At 25%
            ' after 30 s that is 30 / 25 * 75 = 90 s, shown as 1 minute.
            Dim esttime As TimeSpan = TimeSpan.FromSeconds((span.TotalSeconds / progress) * (100 - progress))

            If esttime.TotalSeconds > 120 Then
                ' CInt rounds to the nearest whole minute, so 150 s shows as 2 minutes.
                Progresstext &= "   Estimated time remaining: " & CInt(esttime.TotalMinutes) & " minutes"
            ElseIf esttime.TotalSeconds > 60 Then
                Progresstext &= "   Estimated time remaining: 1 minute"
            Else
                Progresstext &= "   Estimated time remaining: less than 1 minute"
            End If
            Me.LbProgText.Text = Progresstext
        Else
            ' Reached from a completion handler once the last enabled stage ends or any stage
            ' fails.
            PgbDXF.Value = 100
            Me.LbProgText.Text = "100%   Estimated time remaining: Writing DXF..."


            ' The save runs on a task, but Wait blocks the UI thread until it ends, so the form
            ' does not repaint while the file is written. The path is read from the label set by
            ' the browse dialog. A stage that failed leaves nothing to save.
            Dim makedxftask As New System.Threading.Tasks.Task(Sub()
                                                                   Me.dxf.Save(Me.LbDgnFileName.Text, False)
                                                               End Sub)
            If ExportError Is Nothing Then
                makedxftask.Start()
                Try
                    makedxftask.Wait()
                Catch ex As AggregateException
                    ' Wait wraps a failure of Save in an AggregateException; the inner exception
                    ' is kept so the message box shows the save error itself.
                    ExportError = ex.InnerException
                End Try
            End If

            If ExportError Is Nothing Then
                PgbDXF.Value = 100
                Me.LbProgText.Text = "100%   Estimated time remaining: Completed"
                ' OK is enabled only after a successful save.
                Me.BtOK.Enabled = True
            Else
                Me.LbProgText.Text = "Export failed"
            End If

            ' The next write starts a new drawing with the same settings, so this export's
            ' entities are not written again.
            Dim settings As Header.HeaderVariables = Me.dxf.DrawingVariables
            Me.dxf = New DxfDocument(netDxf.Header.DxfVersion.AutoCad2007)
            Me.dxf.DrawingVariables.InsUnits = settings.InsUnits
            Me.dxf.DrawingVariables.LastSavedBy = settings.LastSavedBy
            Me.dxf.DrawingVariables.TdCreate = settings.TdCreate
            Me.dxf.DrawingVariables.AUprec = settings.AUprec
            Me.dxf.DrawingVariables.LUprec = settings.LUprec

            ' The form is unlocked whether the export succeeded or failed, so another write or a
            ' new path can follow.
            Me.BtBrowseDxf.Enabled = True
            Me.BtWrite2D.Enabled = True
            Me.BtWrite3D.Enabled = True
            IsClosable = True
            If ExportError IsNot Nothing Then
                MessageBox.Show(ExportError.Message, "Export to DXF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Cleared after it is shown so the next export's checks start without an error.
                ExportError = Nothing
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs on the UI thread after the track worker. An exception thrown in DoWork arrives in
    ''' e.Error; it ends the chain and goes straight to the end step, which skips the save and shows
    ''' the message. Otherwise the next enabled stage starts, or the end step runs if none is left.
    ''' </summary>
    Private Sub BgwExpDxfLines_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwExpDxfLines.RunWorkerCompleted
        If e.Error IsNot Nothing Then ExportError = e.Error : UpdateProgressBar(False) : Exit Sub
        ' The stage counts as fully done even where its reports stopped short of 100.
        Me.ProgressLines = 100
        If navparam.labelenabled = True Then
            UpdateProgressBar(True)
            Me.BgwExpDxfLabels.RunWorkerAsync()
        ElseIf navparam.simbenabled Then
            UpdateProgressBar(True)
            Me.BgwExpDxfMarks.RunWorkerAsync()
        Else
            UpdateProgressBar(False)
        End If
    End Sub

    ''' <summary>
    ''' Same chain for labels: symbols follow if enabled, otherwise the export ends.
    ''' </summary>
    Private Sub BgwExpDxfLabels_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwExpDxfLabels.RunWorkerCompleted
        If e.Error IsNot Nothing Then ExportError = e.Error : UpdateProgressBar(False) : Exit Sub
        Me.ProgressLabels = 100
        If navparam.simbenabled Then
            UpdateProgressBar(True)
            Me.BgwExpDxfMarks.RunWorkerAsync()
        Else
            UpdateProgressBar(False)
        End If
    End Sub

    ''' <summary>
    ''' Marks are always the last stage, so success goes straight to the end step.
    ''' </summary>
    Private Sub BgwExpDxfMarks_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwExpDxfMarks.RunWorkerCompleted
        If e.Error IsNot Nothing Then ExportError = e.Error : UpdateProgressBar(False) : Exit Sub
        Me.ProgressMarks = 100
        UpdateProgressBar(False)
    End Sub
End Class

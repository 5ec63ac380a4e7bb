' Draws navigation tracks and terrain models onto a GDI+ Graphics surface. Every routine maps
' world coordinates to pixels the same way, using the ViewStatus left edge (Xmin), top edge (Ymax)
' and its XYmpp divisor. The track routines walk consecutive navevent pairs, and each pair gives a
' heading that orients crosses, labels and text. DrawTrack plots the line itself, while DrawLabel
' and DrawSimbol mark only the fixes picked by a step. The two DrawDtm overloads draw grid cells
' or TIN points as dots, or as elevation text when zoomed in far enough. Rotated text is drawn by
' translate, rotate, then ResetTransform, so any transform the caller had set on Graph is cleared.
Imports jaktools
Imports System.Math
Module Func_Viewer
    ''' <summary>
    ''' Draws each segment as a line, cross, circle or depth value, as set by Style.trackplot. The
    ''' runline name is written once, at the first event. It always returns True; failures surface
    ''' only as exceptions.
    ''' </summary>
    Public Function DrawTrack(ByVal LineEvent() As navevent, ByVal Style As plotstyle, ByVal ViewArea As ViewStatus,
                              ByVal TrkFont As Font, ByVal TrkPen As Pen, ByVal TrkBrush As Brush, ByRef Graph As Graphics) As Boolean

        Dim StartPoint, EndPoint, Start As Point
        Dim textpoint, Sxy, Dxy, Sxy2, Dxy2 As Point
        Dim head As Double
        Dim coord As Point3D
        Dim i As Integer
        ' Multiplied by font height and character count to estimate how wide a string will be, so
        ' text can be centred or right-aligned.
        Dim fct As Single = 0.631F

        ' Each pass uses event i and event i+1, so the last event is never a start point. With
        ' fewer than two events, nothing is drawn.
        For i = 0 To LineEvent.Count - 2
            ' Y is negated from Ymax because screen Y grows downward, and values are rounded into
            ' integer Point fields. Example: Xmin 1000, Ymax 5000, XYmpp 2 and an event at (1100,
            ' 4900) give pixel (50, 50).
            StartPoint.X = (LineEvent(i).X - ViewArea.Xmin) / ViewArea.XYmpp
            StartPoint.Y = -(LineEvent(i).Y - ViewArea.Ymax) / ViewArea.XYmpp
            EndPoint.X = (LineEvent(i + 1).X - ViewArea.Xmin) / ViewArea.XYmpp
            EndPoint.Y = -(LineEvent(i + 1).Y - ViewArea.Ymax) / ViewArea.XYmpp
            ' A manual style takes a fixed heading from Style.angle in degrees. Otherwise the
            ' heading follows the on-screen segment direction.
            If Style.manual = True Then
                head = EMath.BearingToAngle(EMath.DegRad(180 - Style.angle))
                EMath.RadDeg(head)
            Else
                head = EMath.CalcHeading(StartPoint, EndPoint)
                EMath.RadDeg(head)
            End If

            'Text Rotation
            Select Case Style.trackfont.align
                ' These cases give the text origin relative to the rotated anchor point. Center
                ' and Right shift X left by half or all of the estimated width, and Center and
                ' Bottom shift Y up by half or all of the font height. An unmatched align string
                ' leaves textpoint as it was.
                Case "Left Top"
                    textpoint.X = 0
                    textpoint.Y = 0
                Case "Left Center"
                    textpoint.X = 0
                    textpoint.Y = -(Style.trackfont.height / 2) / ViewArea.XYmpp
                Case "Left Bottom"
                    textpoint.X = 0
                    textpoint.Y = -(Style.trackfont.height / 1) / ViewArea.XYmpp
                Case "Center Top"
                    ' Example: height 10, a four-character name and XYmpp 2 give -(10*4*0.631/2)/2
                    ' = -6.31, stored as -6 pixels.
                    textpoint.X = -(Style.trackfont.height * Len(LineEvent(i).RunlineName) * fct / 2) / ViewArea.XYmpp
                    textpoint.Y = 0
                Case "Center Center"
                    textpoint.X = -(Style.trackfont.height * Len(LineEvent(i).RunlineName) * fct / 2) / ViewArea.XYmpp
                    textpoint.Y = -(Style.trackfont.height / 2) / ViewArea.XYmpp
                Case "Center Bottom"
                    textpoint.X = -(Style.trackfont.height * Len(LineEvent(i).RunlineName) * fct / 2) / ViewArea.XYmpp
                    textpoint.Y = -(Style.trackfont.height / 1) / ViewArea.XYmpp
                Case "Right Top"
                    textpoint.X = -(Style.trackfont.height * Len(LineEvent(i).RunlineName) * fct / 1) / ViewArea.XYmpp
                    textpoint.Y = 0
                Case "Right Center"
                    textpoint.X = -(Style.trackfont.height * Len(LineEvent(i).RunlineName) * fct / 1) / ViewArea.XYmpp
                    textpoint.Y = -(Style.trackfont.height / 2) / ViewArea.XYmpp
                Case "Right Bottom"
                    textpoint.X = -(Style.trackfont.height * Len(LineEvent(i).RunlineName) * fct / 1) / ViewArea.XYmpp
                    textpoint.Y = -(Style.trackfont.height / 1) / ViewArea.XYmpp
            End Select

            'Runline name
            If i = 0 Then
                ' The origin is moved to the first point and rotated to the heading, so textpoint
                ' acts in the text's own frame.
                Graph.TranslateTransform(StartPoint.X, StartPoint.Y)
                Graph.RotateTransform(EMath.RadDeg(head))
                Graph.DrawString(LineEvent(i).RunlineName, TrkFont, TrkBrush, textpoint)
                ' Without this reset, the translation and rotation would carry into the later
                ' DrawLine and DrawEllipse calls.
                Graph.ResetTransform()
            End If

            ' Only Line joins the two points. The other styles mark just the start point, and an
            ' unknown style draws nothing.
            Select Case Style.trackplot
                Case "Line"
                    Graph.DrawLine(TrkPen, StartPoint, EndPoint)
                Case "Cross"
                    ' SizeXY is half of tracksize in pixels. The four angles sit at head ±PI/4 and
                    ' ±3*PI/4, and each drawn segment joins two angles that lie PI apart, so the
                    ' two strokes cross at the start point.
                    Dim SizeXY As Double = Style.tracksize / ViewArea.XYmpp / 2
                    coord = EMath.RangeBearing(StartPoint.X, StartPoint.Y, SizeXY, EMath.AngleFit2pi(head - PI / 4, True), True)
                    Sxy.X = coord.X
                    Sxy.Y = coord.Y
                    coord = EMath.RangeBearing(StartPoint.X, StartPoint.Y, SizeXY, EMath.AngleFit2pi(head + PI / 4, True), True)
                    Dxy.X = coord.X
                    Dxy.Y = coord.Y
                    coord = EMath.RangeBearing(StartPoint.X, StartPoint.Y, SizeXY, EMath.AngleFit2pi(head - PI * 3 / 4, True), True)
                    Dxy2.X = coord.X
                    Dxy2.Y = coord.Y
                    coord = EMath.RangeBearing(StartPoint.X, StartPoint.Y, SizeXY, EMath.AngleFit2pi(head + PI * 3 / 4, True), True)
                    Sxy2.X = coord.X
                    Sxy2.Y = coord.Y
                    Graph.DrawLine(TrkPen, Sxy, Sxy2)
                    Graph.DrawLine(TrkPen, Dxy2, Dxy)
                Case "Circle"
                    ' The bounding box is centred on the start point, with a diameter of tracksize
                    ' converted to pixels.
                    Graph.DrawEllipse(TrkPen, StartPoint.X - Style.tracksize / ViewArea.XYmpp / 2, StartPoint.Y - Style.tracksize / ViewArea.XYmpp / 2, Style.tracksize / ViewArea.XYmpp, Style.tracksize / ViewArea.XYmpp)
                Case "Depths"
                    ' The depth text is centred on the point, its width estimated from the length
                    ' of Z as a string. It is rotated a quarter turn from the track heading.
                    Start.X = -(Style.trackfont.height * Len(CStr(LineEvent(i).Z)) * fct / 2) / ViewArea.XYmpp
                    Start.Y = -(Style.trackfont.height / 2) / ViewArea.XYmpp
                    Graph.TranslateTransform(StartPoint.X, StartPoint.Y)
                    Graph.RotateTransform(EMath.RadDeg(EMath.AngleFit2pi(head + PI / 2, True)))
                    Graph.DrawString(LineEvent(i).Z, TrkFont, TrkBrush, Start)
                    Graph.ResetTransform()
            End Select

        Next

        Return True

    End Function

    ''' <summary>
    ''' Draws the plain polyline through all events, with no styling, labels or markers. It uses the
    ''' same pixel mapping as DrawTrack.
    ''' </summary>
    Public Function DrawRawTrack(ByVal LineEvent() As navevent, ByVal ViewArea As ViewStatus,
                                 ByVal TrkPen As Pen, ByRef Graph As Graphics) As Boolean

        Dim StartPoint, EndPoint As Point
        Dim k As Integer

        For k = 0 To LineEvent.Count - 2
            StartPoint.X = (LineEvent(k).X - ViewArea.Xmin) / ViewArea.XYmpp
            StartPoint.Y = -(LineEvent(k).Y - ViewArea.Ymax) / ViewArea.XYmpp
            EndPoint.X = (LineEvent(k + 1).X - ViewArea.Xmin) / ViewArea.XYmpp
            EndPoint.Y = -(LineEvent(k + 1).Y - ViewArea.Ymax) / ViewArea.XYmpp
            Graph.DrawLine(TrkPen, StartPoint, EndPoint)
        Next


        Return True

    End Function

    ''' <summary>
    ''' Writes a label at the fixes picked by Style.labelstep, rotated a quarter turn from the
    ''' track. The label is either the event time or the fix number.
    ''' </summary>
    Public Function DrawLabel(ByVal LineEvent() As navevent, ByVal Style As plotstyle, ByVal ViewArea As ViewStatus,
                              ByVal LblFont As Font, ByVal LblBrush As Brush, ByRef Graph As Graphics) As Boolean

        Dim offset As Integer
        Dim fix, fixOld As Integer
        Dim StartPoint, EndPoint As Point
        Dim head As Double
        Dim label As String
        Dim textpoint As Point
        Dim i As Integer
        Dim fct As Single = 0.631F

        For i = 0 To LineEvent.Count - 2
            StartPoint.X = (LineEvent(i).X - ViewArea.Xmin) / ViewArea.XYmpp
            StartPoint.Y = -(LineEvent(i).Y - ViewArea.Ymax) / ViewArea.XYmpp
            EndPoint.X = (LineEvent(i + 1).X - ViewArea.Xmin) / ViewArea.XYmpp
            EndPoint.Y = -(LineEvent(i + 1).Y - ViewArea.Ymax) / ViewArea.XYmpp
            If Style.manual = True Then
                head = EMath.BearingToAngle(EMath.AngleFit2pi(EMath.DegRad(180 - Style.angle - 90), True))
                EMath.RadDeg(head)
            Else
                head = EMath.AngleFit2pi(EMath.CalcHeading(StartPoint, EndPoint) + PI / 2, True)
                EMath.RadDeg(head)
            End If
            ' In the single-line If, both statements after Else belong to the Else branch. A first
            ' fix of zero or less therefore becomes 0, with fixOld also 0.
            If i = 0 Then
                fix = LineEvent(i).Fix
                If fix > 0 Then fixOld = fix Else fixOld = 0 : fix = 0
            Else
                fix = LineEvent(i).Fix
                fixOld = LineEvent(i - 1).Fix
            End If

            ' A fix is labelled when it is a multiple of labelstep and it is either the first
            ' event or differs from the one before. Example: step 5 and fixes 3,4,5,5,10 give
            ' labels at the first 5 and at 10 only. A first fix of 0 is also labelled.
            If fix Mod Style.labelstep = 0 And (i = 0 OrElse fix <> fixOld) Then
                'draw Label Text
                If Style.simbenabled = True Then offset = Style.simbsize / 2 / ViewArea.XYmpp Else offset = 0

                ' The choice between time and fix comes from the shared frmMain.navparam settings,
                ' not from Style.
                If frmMain.navparam.LabelTimeEnabled Then
                    label = Format(LineEvent(i).Time, Style.labeltimefmt)
                Else
                    label = LineEvent(i).Fix
                End If

                ' When symbols are enabled, offset is half the symbol size in pixels. It pushes
                ' Left-aligned text right and Right-aligned text left so the text clears the
                ' symbol. Center alignment ignores it.
                Select Case Style.labelfont.align
                    Case "Left Top"
                        textpoint.X = 0 + offset
                        textpoint.Y = 0
                    Case "Left Center"
                        textpoint.X = 0 + offset
                        textpoint.Y = -(Style.labelfont.height / 2) / ViewArea.XYmpp
                    Case "Left Bottom"
                        textpoint.X = 0 + offset
                        textpoint.Y = -(Style.labelfont.height / 1) / ViewArea.XYmpp
                    Case "Center Top"
                        textpoint.X = -(Style.labelfont.height * Len(label) * fct / 2) / ViewArea.XYmpp
                        textpoint.Y = 0
                    Case "Center Center"
                        textpoint.X = -(Style.labelfont.height * Len(label) * fct / 2) / ViewArea.XYmpp
                        textpoint.Y = -(Style.labelfont.height / 2) / ViewArea.XYmpp
                    Case "Center Bottom"
                        textpoint.X = -(Style.labelfont.height * Len(label) * fct / 2) / ViewArea.XYmpp
                        textpoint.Y = -(Style.labelfont.height / 1) / ViewArea.XYmpp
                    Case "Right Top"
                        ' CInt rounds the width before offset is subtracted. Example: height 10,
                        ' label "120", XYmpp 1 and offset 3 give -CInt(18.93) - 3 = -22.
                        textpoint.X = -CInt((Style.labelfont.height * Len(label) * fct / 1) / ViewArea.XYmpp) - offset
                        textpoint.Y = 0
                    Case "Right Center"
                        textpoint.X = -CInt((Style.labelfont.height * Len(label) * fct / 1) / ViewArea.XYmpp) - offset
                        textpoint.Y = -(Style.labelfont.height / 2) / ViewArea.XYmpp
                    Case "Right Bottom"
                        textpoint.X = -CInt((Style.labelfont.height * Len(label) * fct / 1) / ViewArea.XYmpp) - offset
                        textpoint.Y = -(Style.labelfont.height / 1) / ViewArea.XYmpp
                End Select

                ' The same translate, rotate, draw and reset sequence as the runline name,
                ' repeated for each selected fix.
                Graph.TranslateTransform(StartPoint.X, StartPoint.Y)
                Graph.RotateTransform(EMath.RadDeg(EMath.AngleFit2pi(head, True)))
                Graph.DrawString(label, LblFont, LblBrush, textpoint)
                Graph.ResetTransform()
            End If

        Next

        Return True

    End Function

    ''' <summary>
    ''' Marks the fixes picked by Style.simbstep with a cross or circle scaled from simbsize. It
    ''' uses the same fix selection as DrawLabel.
    ''' </summary>
    Public Function DrawSimbol(ByVal LineEvent() As navevent, ByVal Style As plotstyle, ByVal ViewArea As ViewStatus,
                               ByVal SmbPen As Pen, ByRef Graph As Graphics) As Boolean

        Dim fix, fixOld As Integer
        Dim StartPoint, EndPoint, Sxy, Dxy, Sxy2, Dxy2 As Point
        Dim head As Double
        Dim coord As Point3D
        Dim i As Integer

        For i = 0 To LineEvent.Count - 2
            StartPoint.X = (LineEvent(i).X - ViewArea.Xmin) / ViewArea.XYmpp
            StartPoint.Y = -(LineEvent(i).Y - ViewArea.Ymax) / ViewArea.XYmpp
            EndPoint.X = (LineEvent(i + 1).X - ViewArea.Xmin) / ViewArea.XYmpp
            EndPoint.Y = -(LineEvent(i + 1).Y - ViewArea.Ymax) / ViewArea.XYmpp

            If Style.manual Then
                head = EMath.BearingToAngle(EMath.AngleFit2pi(EMath.DegRad(180 - Style.angle - 90), True))
                EMath.RadDeg(head)
            Else
                head = EMath.AngleFit2pi(EMath.CalcHeading(StartPoint, EndPoint) + PI / 2, True)
                EMath.RadDeg(head)
            End If

            If i = 0 Then
                fix = LineEvent(i).Fix
                If fix > 0 Then fixOld = fix Else fixOld = 0 : fix = 0
            Else
                fix = LineEvent(i).Fix
                fixOld = LineEvent(i - 1).Fix
            End If

            ' The rule matches DrawLabel, but uses simbstep, so symbols and labels can follow
            ' different spacings.
            If fix Mod Style.simbstep = 0 And (i = 0 OrElse fix <> fixOld) Then

                Select Case Style.simbplot
                    Case "Cross"
                        Dim SizeXY As Double = Style.simbsize / ViewArea.XYmpp / 2
                        coord = EMath.RangeBearing(StartPoint.X, StartPoint.Y, SizeXY, EMath.AngleFit2pi(head - PI / 4, True), True)
                        Sxy.X = coord.X
                        Sxy.Y = coord.Y
                        coord = EMath.RangeBearing(StartPoint.X, StartPoint.Y, SizeXY, EMath.AngleFit2pi(head + PI / 4, True), True)
                        Dxy.X = coord.X
                        Dxy.Y = coord.Y
                        coord = EMath.RangeBearing(StartPoint.X, StartPoint.Y, SizeXY, EMath.AngleFit2pi(head - PI * 3 / 4, True), True)
                        Dxy2.X = coord.X
                        Dxy2.Y = coord.Y
                        coord = EMath.RangeBearing(StartPoint.X, StartPoint.Y, SizeXY, EMath.AngleFit2pi(head + PI * 3 / 4, True), True)
                        Sxy2.X = coord.X
                        Sxy2.Y = coord.Y
                        Graph.DrawLine(SmbPen, Sxy, Sxy2)
                        Graph.DrawLine(SmbPen, Dxy2, Dxy)
                    Case "Circle"
                        ' The circle is centred on the fix, with a diameter of simbsize in pixels.
                        Graph.DrawEllipse(SmbPen, StartPoint.X - Style.simbsize / ViewArea.XYmpp / 2, StartPoint.Y - Style.simbsize / ViewArea.XYmpp / 2, Style.simbsize / ViewArea.XYmpp, Style.simbsize / ViewArea.XYmpp)
                End Select
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Draws every grid cell that has an elevation and falls inside the view. Cells become tiny
    ''' dots when zoomed out, or printed elevations when there is room.
    ''' </summary>
    Public Function DrawDtm(ByVal Dtm As Grid, ByVal ViewArea As ViewStatus, ByRef Graph As Graphics) As Boolean

        Dim DtmPen As New Pen(Brushes.AliceBlue, 1)
        Dim DtmFontsize As Single
        ' The text size is one seventh of the column spacing, in world units.
        Dim DtmFontxySpacing As Single = Dtm.ColInterval / 7
        Dim DtmX, DtmY As Single
        Dim DtmRow, DtmCol As Integer
        Dim DtmStampa As String
        Dim Df As Double
        Dim Cr As Double

        'Draw Tin Line
        If DtmFontxySpacing / ViewArea.XYmpp < 6 Then
            ' This branch runs when that spacing is under 6 pixels. Example: ColInterval 70 and
            ' XYmpp 2 give 10/2 = 5 pixels, so dots are drawn; XYmpp 1 gives 10 pixels and
            ' switches to text.
            For DtmRow = 0 To Dtm.Rows - 1
                For DtmCol = 0 To Dtm.Cols - 1
                    If Not Double.IsNaN(Dtm.GetCellElevation(DtmRow, DtmCol)) Then
                        ' The cell's world position counts up from EastMin and NorthMin by the
                        ' column and row intervals.
                        Df = Dtm.EastMin + DtmCol * Dtm.ColInterval
                        Cr = Dtm.NorthMin + DtmRow * Dtm.RowInterval
                        ' The comparisons are strict, so cells lying exactly on the view border
                        ' are skipped. Every cell is still visited, even when the view shows only
                        ' a few.
                        If (Df > ViewArea.Xmin And Df < ViewArea.Xmax) AndAlso (Cr > ViewArea.Ymin And Cr < ViewArea.Ymax) Then
                            DtmX = (Df - ViewArea.Xmin) / ViewArea.XYmpp
                            DtmY = -(Cr - ViewArea.Ymax) / ViewArea.XYmpp
                            ' A one-pixel diagonal stroke serves as a dot.
                            Graph.DrawLine(DtmPen, DtmX, DtmY, DtmX + 1, DtmY + 1)
                        End If
                    End If
                Next
            Next
        Else ' Draw Thicknes
            ' The font height in pixels equals the spacing in pixels, so it is always at least 6
            ' here.
            DtmFontsize = DtmFontxySpacing / ViewArea.XYmpp
            Dim DtmFont As New Font("Arial", DtmFontsize, FontStyle.Regular, GraphicsUnit.Pixel)
            Dim myBrush As New SolidBrush(Color.AliceBlue)
            For DtmRow = 0 To Dtm.Rows - 1
                For DtmCol = 0 To Dtm.Cols - 1
                    If Not Double.IsNaN(Dtm.GetCellElevation(DtmRow, DtmCol)) Then
                        Df = Dtm.EastMin + DtmCol * Dtm.ColInterval
                        Cr = Dtm.NorthMin + DtmRow * Dtm.RowInterval
                        If (Df > ViewArea.Xmin And Df < ViewArea.Xmax) AndAlso (Cr > ViewArea.Ymin And Cr < ViewArea.Ymax) Then
                            DtmX = (Df - ViewArea.Xmin) / ViewArea.XYmpp
                            DtmY = -(Cr - ViewArea.Ymax) / ViewArea.XYmpp
                            ' NaN cells were skipped above, so every printed value is a number
                            ' rounded to two decimals.
                            DtmStampa = FormatNumber(Dtm.GetCellElevation(DtmRow, DtmCol), 2)
                            Graph.DrawString(DtmStampa, DtmFont, myBrush, DtmX, DtmY)
                        End If
                    End If
                Next
            Next
            ' The font and brush exist only in this branch, so they are disposed here. The pen is
            ' disposed after both branches.
            DtmFont.Dispose()
            myBrush.Dispose()
        End If
        DtmPen.Dispose()

        Return True

    End Function

    ''' <summary>
    ''' The TIN overload follows the same dot-or-text rule as the grid version. It loops over the
    ''' TIN's points instead of grid cells.
    ''' </summary>
    Public Function DrawDtm(ByVal Dtm As TIN, ByVal ViewArea As ViewStatus, ByRef Graph As Graphics) As Boolean

        Dim DtmPen As New Pen(Brushes.AliceBlue, 1)
        Dim DtmFontsize As Single
        ' With no regular spacing, the text size is one eighth of the average point distance.
        Dim DtmFontxySpacing As Single = Dtm.AveragePointDistance / 8
        Dim DtmX, DtmY As Single
        Dim DtmStampa As String
        Dim j As Integer

        'Draw Tin Line
        If DtmFontxySpacing / ViewArea.XYmpp < 6 Then
            ' Points with no Z check are drawn whenever they lie strictly inside the view.
            For j = 0 To Dtm.Points.Count - 1
                If (Dtm.Points(j).X > ViewArea.Xmin And Dtm.Points(j).X < ViewArea.Xmax) AndAlso (Dtm.Points(j).Y > ViewArea.Ymin And Dtm.Points(j).Y < ViewArea.Ymax) Then
                    DtmX = (Dtm.Points(j).X - ViewArea.Xmin) / ViewArea.XYmpp
                    DtmY = -(Dtm.Points(j).Y - ViewArea.Ymax) / ViewArea.XYmpp
                    Graph.DrawLine(DtmPen, DtmX, DtmY, DtmX + 1, DtmY + 1)
                End If
            Next
        Else ' Take Elevation
            DtmFontsize = DtmFontxySpacing / ViewArea.XYmpp
            Dim DtmFont As New Font("Arial", DtmFontsize, FontStyle.Regular, GraphicsUnit.Pixel)
            Dim myBrush As New SolidBrush(Color.AliceBlue)
            For j = 0 To Dtm.Points.Count - 1
                If (Dtm.Points(j).X > ViewArea.Xmin And Dtm.Points(j).X < ViewArea.Xmax) AndAlso (Dtm.Points(j).Y > ViewArea.Ymin And Dtm.Points(j).Y < ViewArea.Ymax) Then
                    DtmX = (Dtm.Points(j).X - ViewArea.Xmin) / ViewArea.XYmpp
                    DtmY = -(Dtm.Points(j).Y - ViewArea.Ymax) / ViewArea.XYmpp
                    ' The printed value is the point's Z, rounded to two decimals.
                    DtmStampa = FormatNumber(Dtm.Points(j).Z, 2)
                    Graph.DrawString(DtmStampa, DtmFont, myBrush, DtmX, DtmY)
                End If
            Next
            DtmFont.Dispose()
            myBrush.Dispose()
        End If
        DtmPen.Dispose()

        Return True

    End Function
End Module

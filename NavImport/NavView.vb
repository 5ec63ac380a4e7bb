''' <summary>
''' A form that draws a survey navigation track held in frmMain's arrays straight onto its own
''' surface, and lets the user zoom, pan and fit the view. The view state is one scale (xympp, world
''' units per pixel) plus a world centre (centralX, centralY) tied to the client centre
''' (centralpixel). Every view change updates that state, then calls updviewstat to derive the world
''' extents, then calls drawlines, which maps points through minX and maxY. Drawing reads frmMain
''' for the smoothed points, the raw input points, the style settings and the colour table, and
''' reads frmSmooth for the raw-track colour.
''' </summary>
Public Class NavView

    ''' <summary>
    ''' One scale serves both axes, so the map is never stretched. drawlines divides by it, so it
    ''' must be nonzero before any draw.
    ''' </summary>
    Dim xympp As Double 'X & Y meter per pixel
    ''' <summary>
    ''' World coordinates shown at centralpixel. updviewstat derives the four extents from these,
    ''' the scale and centralpixel.
    ''' </summary>
    Dim centralX, centralY As Double
    Dim centralpixel As Point 'Center of view in pixel
    ''' <summary>
    ''' These are written only by updviewstat. drawlines maps points through minX and maxY alone.
    ''' </summary>
    Dim minX, minY, maxX, maxY As Double 'Minimum & Maximum X,Y
    ''' <summary>
    ''' This is in screen coordinates, not client coordinates. Only the difference from the mouse-up
    ''' position is used, so the origin cancels out.
    ''' </summary>
    Dim startpan As Point 'Start point of pan mouse
    ''' <summary>
    ''' When set, drawlines swaps palette index 0 and 255 in every colour it uses, so the white or
    ''' black background turns over.
    ''' </summary>
    Dim IsFlipBgFw As Boolean = False


    ''' <summary>
    ''' Arrow keys normally move focus between controls. Claiming them as input keys lets
    ''' NavView_KeyDown receive them for panning.
    ''' </summary>
    Protected Overrides Function IsInputKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Left Then
            Return True

        End If
        If keyData = Keys.Right Then
            Return True
        End If
        If keyData = Keys.Up Then
            Return True
        End If
        If keyData = Keys.Down Then
            Return True
        End If

        Return MyBase.IsInputKey(keyData)

    End Function

    Private Sub NavView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.MoonStar1
    End Sub

    Private Sub NavView_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' A first fit sets the scale and centre from frmMain.datarange, so later zooms and pans
        ' start from a real view.
        TsFitView.PerformClick()

    End Sub


    Private Sub NavView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' A paint wipes what drawlines drew, so the view is drawn again once it has a scale.
        If xympp <> 0 Then drawlines()
    End Sub

    Private Sub NavView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus


        ' The toolbar is disabled until the track is parsed and plot settings exist. Nothing in
        ' this handler enables it again.
        If frmMain.IsNavParsed = True And frmMain.IsPlotSetted Then
            TsRedraw.PerformClick()
        Else
            TsZoomIn.Enabled = False
            TsZoomOut.Enabled = False
            TsFitView.Enabled = False
            TsRedraw.Enabled = False
            TsPanView.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The scale is kept while the pixel centre moves to the new client size. The midpoint of the
    ''' old extents equals the old world centre (for example, extents 4000 to 6000 give 5000), so
    ''' the same spot stays centred.
    ''' </summary>
    Private Sub NavView_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd

        centralpixel.X = Me.ClientRectangle.Width / 2
        centralpixel.Y = Me.ClientRectangle.Height / 2
        centralX = (maxX + minX) / 2
        centralY = (maxY + minY) / 2
        updviewstat()
        drawlines()
    End Sub


    Private Sub NavView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown


        If e.KeyCode = Keys.Left Then
            MoveWest()
        End If
        If e.KeyCode = Keys.Right Then
            MoveEast()
        End If
        If e.KeyCode = Keys.Up Then
            MoveNorth()
        End If
        If e.KeyCode = Keys.Down Then
            MoveSouth()
        End If

        ' The minus, PageDown and numpad-minus keys all zoom out, and their plus counterparts zoom
        ' in.
        If e.KeyCode = Keys.OemMinus Then
            TsZoomOut.PerformClick()
        End If
        If e.KeyCode = Keys.Oemplus Then
            TsZoomIn.PerformClick()
        End If
        If e.KeyCode = Keys.End Then
            TsFitView.PerformClick()
        End If
        If e.KeyCode = Keys.F5 Then
            TsRedraw.PerformClick()
        End If
        If e.KeyCode = Keys.PageDown Then
            TsZoomOut.PerformClick()
        End If
        If e.KeyCode = Keys.PageUp Then
            TsZoomIn.PerformClick()
        End If
        If e.KeyCode = Keys.Subtract Then
            TsZoomOut.PerformClick()
        End If
        If e.KeyCode = Keys.Add Then
            TsZoomIn.PerformClick()
        End If

    End Sub

    Private Sub TsRedraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsRedraw.Click

        ' This guard keeps drawlines from dividing by zero when no fit has run yet.
        If xympp = 0 Then
            xympp = 1
        End If
        drawlines()

    End Sub

    ''' <summary>
    ''' Fits the whole data range in the window. datarange(0) carries the minimum X and maximum Y,
    ''' and datarange(1) carries the maximum X and minimum Y.
    ''' </summary>
    Private Sub TsFitView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsFitView.Click

        centralpixel.X = Me.ClientRectangle.Width / 2
        centralpixel.Y = Me.ClientRectangle.Height / 2

        'Centering to the central extent X & Y
        centralX = frmMain.datarange(0).X + ((frmMain.datarange(1).X - frmMain.datarange(0).X) / 2)
        centralY = frmMain.datarange(0).Y - ((frmMain.datarange(0).Y - frmMain.datarange(1).Y) / 2)

        ' A 40-pixel horizontal margin and a 100-pixel vertical margin are kept free of track.
        Dim xympp1 As Double = (frmMain.datarange(1).X - frmMain.datarange(0).X) / (Me.ClientRectangle.Width - 40)
        Dim xympp2 As Double = (frmMain.datarange(0).Y - frmMain.datarange(1).Y) / (Me.ClientRectangle.Height - 100)

        ' The larger scale makes both spans fit. For example, 2000 m over 800 px gives 2.5 and
        ' 1000 m over 500 px gives 2, so 2.5 is chosen and the Y span fills only 400 px.
        If xympp1 > xympp2 Then
            xympp = xympp1
        Else
            xympp = xympp2
        End If

        ' A single point or a zero-size range would give a zero scale, which drawlines cannot
        ' divide by.
        If xympp = 0 Then
            xympp = 1
        End If

        updviewstat()
        drawlines()
    End Sub

    Private Sub TsZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsZoomIn.Click

        ' Fewer world units per pixel enlarge the drawing. Zooming in then out gives back the same
        ' scale, for example 4 becomes 3 and then 4 again.
        xympp = xympp * 0.75
        updviewstat()
        drawlines()

    End Sub

    Private Sub TsZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsZoomOut.Click
        xympp = xympp / 0.75
        updviewstat()
        drawlines()
    End Sub

    Private Sub MoveNorth()

        centralX = centralX
        ' The screen's Y axis runs down while world Y runs up, so north adds to Y. One step is a
        ' third of the window: a 600 px height at scale 2 shifts the view by 400 m.
        centralY = centralY + ((Me.ClientRectangle.Height / 3) * xympp)
        updviewstat()
        drawlines()
    End Sub

    Private Sub MoveSouth()
        centralX = centralX
        centralY = centralY - ((Me.ClientRectangle.Height / 3) * xympp)
        updviewstat()
        drawlines()
    End Sub
    Private Sub MoveWest()
        centralX = centralX - ((Me.ClientRectangle.Width / 3) * xympp)
        centralY = centralY

        updviewstat()
        drawlines()
    End Sub
    Private Sub MoveEast()
        centralX = centralX + ((Me.ClientRectangle.Width / 3) * xympp)
        centralY = centralY

        updviewstat()
        drawlines()
    End Sub


    ''' <summary>
    ''' Repaints the whole view from scratch on each call and always returns True. Per point, it may
    ''' draw the track name, the track mark, the raw input segment, a fix label and a fix symbol.
    ''' </summary>
    Public Function drawlines() As Boolean


        Dim xUL, yUL As Double
        Dim mainfontsize As Single
        Dim brushBg, brushFg As SolidBrush
        Dim slabel As String
        Dim expedition, fixnumber As Integer
        Dim pencolor As Integer
        Dim colorbg, colorfg As Integer
        Dim mainfont, associatedfont As Font
        Dim associatedfontsize As Single
        Dim headingdraw As Double
        Dim heading As Double
        Dim pg As Graphics
        Dim simbsize As Integer
        Dim pcrnotlabelenabled, pcrlabelenabled, pcrsimbEnabled As Pen
        Dim p1, p2, p3, p4 As Point
        Dim cellinterval As Integer
        Dim p1c, p2c, p3c, p4c As Point

        Dim pgap, plabel As Point
        Dim longside As Single = 0.631

        Dim labelfont, simbcolor As Integer
        Dim bgborder, fgborder As Integer

        ' Flipping swaps only the indexes 0 and 255 and leaves other indexes as they are. Marks in
        ' those two colours therefore keep their contrast against the swapped background.
        If IsFlipBgFw Then
            bgborder = 0
            If frmMain.navparam.trackstyle.color = 0 Then
                colorbg = 255
            ElseIf frmMain.navparam.trackstyle.color = 255 Then
                colorbg = 0
            Else
                colorbg = frmMain.navparam.trackstyle.color
            End If

            If frmMain.navparam.labelstyle.color = 0 Then
                labelfont = 255
            ElseIf frmMain.navparam.labelstyle.color = 255 Then
                labelfont = 0
            Else
                labelfont = frmMain.navparam.labelstyle.color
            End If

            If frmMain.navparam.simbstyle.color = 0 Then
                simbcolor = 255
            ElseIf frmMain.navparam.simbstyle.color = 255 Then
                simbcolor = 0
            Else
                simbcolor = frmMain.navparam.simbstyle.color
            End If

            ' The NumColor value on frmSmooth colours the raw input track, which is drawn with
            ' pbordersimb.
            If CType(frmSmooth.NumColor.Value, Integer) = 0 Then
                fgborder = 255
            ElseIf CType(frmSmooth.NumColor.Value, Integer) = 255 Then
                fgborder = 0
            Else
                fgborder = CType(frmSmooth.NumColor.Value, Integer)
            End If

        Else
            ' The unflipped background is palette index 255.
            bgborder = 255
            colorbg = frmMain.navparam.trackstyle.color
            labelfont = frmMain.navparam.labelstyle.color
            simbcolor = frmMain.navparam.simbstyle.color
            fgborder = CType(frmSmooth.NumColor.Value, Integer)
        End If


        pcrnotlabelenabled = New Pen(frmMain.arrRGB(colorbg), CType(frmMain.navparam.trackstyle.weight, Single))
        pcrlabelenabled = New Pen(frmMain.arrRGB(labelfont), frmMain.navparam.labelstyle.weight)
        pcrsimbEnabled = New Pen(frmMain.arrRGB(simbcolor), frmMain.navparam.simbstyle.weight)
        Dim pbordersimb = New Pen(frmMain.arrRGB(fgborder))

        brushBg = New SolidBrush(frmMain.arrRGB(colorbg))
        brushFg = New SolidBrush(frmMain.arrRGB(labelfont))

        ' This Graphics object draws on the form directly and keeps nothing, so anything that
        ' repaints the form erases the drawing until drawlines runs again.
        pg = Me.CreateGraphics()
        pg.Clear(frmMain.arrRGB(bgborder))

        ' Font heights are given in world units and are turned into pixels, with a floor of 2 px.
        ' For example, 10 m at 2.5 gives 4 px, while 10 m at 10 would give 1 px and is raised to
        ' 2.
        If frmMain.navparam.trackfont.height / xympp < 2 Then
            mainfontsize = 2
        Else
            mainfontsize = frmMain.navparam.trackfont.height / xympp
        End If
        mainfont = New Font(frmMain.navparam.trackfont.font, mainfontsize, FontStyle.Regular, GraphicsUnit.Pixel)

        If (frmMain.navparam.labelfont.height / xympp) < 2 Then
            associatedfontsize = 2
        Else
            associatedfontsize = frmMain.navparam.labelfont.height / xympp
        End If
        associatedfont = New Font(frmMain.navparam.labelfont.font, associatedfontsize, FontStyle.Regular, GraphicsUnit.Pixel)

        ' Each step also reads point counter + 1, so the loop stops at the last segment. The last
        ' point never gets its own label or symbol, and with fewer than two points nothing but the
        ' background is drawn.
        For counter As Integer = 0 To frmMain.npoints - 1

            'Recalc lines
            p3.X = (frmMain.navsmooth(counter).X - minX) / xympp
            ' World to pixel: x equals (X - minX) / xympp, and y equals (maxY - Y) / xympp. With
            ' minX 1000, X 1250 and a scale of 2.5, x is 100; with maxY 5000 and Y 4900, y is 40.
            ' Results are rounded to whole pixels.
            p3.Y = -((frmMain.navsmooth(counter).Y - maxY) / xympp)
            p4.X = (frmMain.navsmooth(counter + 1).X - minX) / xympp
            p4.Y = -((frmMain.navsmooth(counter + 1).Y - maxY) / xympp)

            ' The raw input points use the same mapping, so they overlay the smoothed track.
            p1c.X = (frmMain.navinput(counter).X - minX) / xympp
            p1c.Y = -((frmMain.navinput(counter).Y - maxY) / xympp)
            p2c.X = (frmMain.navinput(counter + 1).X - minX) / xympp
            p2c.Y = -((frmMain.navinput(counter + 1).Y - maxY) / xympp)

            'Heading calculation
            If frmMain.navparam.manual Then
                ' In manual mode the mark angle in radians is the set angle less 90 degrees, while
                ' the text rotation uses the set angle itself.
                heading = (frmMain.navparam.angle - 90) * Math.PI / 180
                headingdraw = CType(frmMain.navparam.angle, Single)
            Else
                ' calcheading works on the already-mapped pixel points, so its angle is measured
                ' in screen axes.
                heading = calcheading(p3, p4)
                headingdraw = CType(heading * 180 / Math.PI, Single)

            End If

            ' Offsets are in pixels and are applied after the rotation, so they move the text
            ' along and across the track. An align string that matches no case leaves the previous
            ' point's offset in place, which starts at (0,0).
            Select Case frmMain.navparam.trackfont.align
                Case "Left Top"
                    plabel.X = 0
                    plabel.Y = 0
                Case "Left Center"
                    plabel.X = 0
                    plabel.Y = -(frmMain.navparam.trackfont.height / 2 / xympp)
                Case "Left Bottom"
                    plabel.X = 0
                    plabel.Y = -(frmMain.navparam.trackfont.height / xympp)
                Case "Center Top"
                    ' Text width is estimated as height × characters × 0.631. A 3-character name
                    ' at 10 m height and scale 2.5 is about 7.6 px wide, so centring shifts it
                    ' back by about 4 px.
                    plabel.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(counter).line) * longside / 2 / xympp)
                    plabel.Y = 0
                Case "Center Center"
                    plabel.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(counter).line) * longside / 2 / xympp)
                    plabel.Y = -(frmMain.navparam.trackfont.height / 2 / xympp)
                Case "Center Bottom"
                    plabel.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(counter).line) * longside / 2 / xympp)
                    plabel.Y = -(frmMain.navparam.trackfont.height / xympp)
                Case "Right Top"
                    plabel.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(counter).line) * longside / xympp)
                    plabel.Y = 0
                Case "Right Center"
                    plabel.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(counter).line) * longside / xympp)
                    plabel.Y = -(frmMain.navparam.trackfont.height / 2 / xympp)
                Case "Right Bottom"
                    plabel.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(counter).line) * longside / xympp)
                    plabel.Y = -(frmMain.navparam.trackfont.height / xympp)
            End Select


            ' expedition is this point's fix number and fixnumber is the previous one. At the
            ' first point both are set equal, so the first point never gets a label or symbol.
            If counter = 0 Then
                expedition = frmMain.navsmooth(counter).fix
                If expedition > 0 Then
                    fixnumber = expedition
                Else
                    fixnumber = 0
                    expedition = 0

                End If
            Else
                expedition = frmMain.navsmooth(counter).fix
                fixnumber = frmMain.navsmooth(counter - 1).fix

            End If

            If frmMain.navparam.trackenabled = True Then

                ' A track name is drawn at the first point and again wherever the line name
                ' changes, which marks the start of each line.
                If counter = 0 Then
                    pg.TranslateTransform(p3.X, p3.Y)
                    pg.RotateTransform(headingdraw + 90)
                    pg.DrawString(frmMain.navsmooth(counter).line, mainfont, brushBg, plabel)
                    pg.ResetTransform()
                Else
                    If Not frmMain.navsmooth(counter).line = frmMain.navsmooth(counter - 1).line Then
                        pg.TranslateTransform(p3.X, p3.Y)
                        pg.RotateTransform(headingdraw + 90)
                        pg.DrawString(frmMain.navsmooth(counter).line, mainfont, brushBg, plabel)
                        pg.ResetTransform()
                    End If

                End If

                Select Case frmMain.navparam.trackplot
                    Case "Line"
                        ' A segment is drawn only when the next point is on the same line, so
                        ' separate lines are never joined.
                        If frmMain.navsmooth(counter).line = frmMain.navsmooth(counter + 1).line Then
                            pg.DrawLine(pcrnotlabelenabled, p3, p4)
                        End If

                    Case "Cross"
                        ' crosscalc supplies the four end points of a cross centred on p3, sized
                        ' by tracksize and turned by heading.
                        crosscalc(p3, heading, xympp, p1, p2, p3c, p4c, frmMain.navparam.tracksize)
                        pg.DrawLine(pcrnotlabelenabled, p1, p2)
                        pg.DrawLine(pcrnotlabelenabled, p3c, p4c)

                    Case "Circle"
                        ' The circle's diameter is tracksize in pixels, and it is centred on p3 by
                        ' offsetting half the diameter.
                        pg.DrawEllipse(pcrnotlabelenabled, CType(p3.X - ((frmMain.navparam.tracksize / xympp) / 2), Integer), _
                                          CType(p3.Y - ((frmMain.navparam.tracksize / xympp) / 2), Integer), CType(frmMain.navparam.tracksize / xympp, Integer), CType(frmMain.navparam.tracksize / xympp, Integer))
                    Case "Depths"
                        pg.TranslateTransform(p3.X, p3.Y)
                        pg.RotateTransform(headingdraw + 90)

                        ' The Depths mode writes each point's Z value as text in place of a mark.
                        pg.DrawString(CType(frmMain.navsmooth(counter).Z, String), mainfont, brushBg, plabel)
                        pg.ResetTransform()
                End Select
            End If

            ' When filterOK is set, the raw input track is drawn under the same rule as the
            ' smoothed track, so segments never span two lines.
            If frmMain.filterOK Then
                If frmMain.navinput(counter).line = frmMain.navinput(counter + 1).line Then
                    pg.DrawLine(pbordersimb, p1c, p2c)
                End If
            End If

            If frmMain.navparam.labelenabled = True Then

                ' A label goes on every labelstep-th fix number and is skipped when the fix
                ' repeats the previous point's. With a step of 10, fix 20 is labelled once even if
                ' several points carry it.
                If expedition Mod frmMain.navparam.labelstep = 0 And Not (expedition = fixnumber) Then

                    If frmMain.navparam.simbenabled = True Then
                        ' Half the symbol size in pixels pushes left- and right-aligned labels
                        ' clear of the symbol.
                        simbsize = CType((frmMain.navparam.simbsize / 2) / xympp, Integer)
                    Else
                        simbsize = 0
                    End If

                    ' A label shows either the point's time in the configured format or its fix
                    ' number.
                    If frmMain.navparam.LabelTimeEnabled Then
                        slabel = Format(frmMain.navsmooth(counter).time, frmMain.navparam.labeltimefmt)
                    Else
                        slabel = CType(frmMain.navsmooth(counter).fix, String)

                    End If

                    Select Case frmMain.navparam.labelfont.align
                        Case "Left Top"
                            pgap.X = 0 + simbsize
                            pgap.Y = 0
                        Case "Left Center"
                            pgap.X = 0 + simbsize
                            pgap.Y = -(frmMain.navparam.labelfont.height / 2 / xympp)
                        Case "Left Bottom"
                            pgap.X = 0 + simbsize
                            pgap.Y = -(frmMain.navparam.labelfont.height / xympp)
                        Case "Center Top"
                            pgap.X = -(frmMain.navparam.labelfont.height * Len(slabel) * longside / 2 / xympp)
                            pgap.Y = 0
                        Case "Center Center"
                            pgap.X = -(frmMain.navparam.labelfont.height * Len(slabel) * longside / 2 / xympp)
                            pgap.Y = -(frmMain.navparam.labelfont.height / 2 / xympp)
                        Case "Center Bottom"
                            pgap.X = -(frmMain.navparam.labelfont.height * Len(slabel) * longside / 2 / xympp)
                            pgap.Y = -(frmMain.navparam.labelfont.height / xympp)
                        Case "Right Top"
                            ' A right-aligned label ends one half-symbol before the point. A
                            ' left-aligned label starts one half-symbol after it.
                            pgap.X = -(frmMain.navparam.labelfont.height * Len(slabel) * longside / xympp) - simbsize
                            pgap.Y = 0
                        Case "Right Center"
                            pgap.X = -(frmMain.navparam.labelfont.height * Len(slabel) * longside / xympp) - simbsize
                            pgap.Y = -(frmMain.navparam.labelfont.height / 2 / xympp)
                        Case "Right Bottom"
                            pgap.X = -(frmMain.navparam.labelfont.height * Len(slabel) * longside / xympp) - simbsize
                            pgap.Y = -(frmMain.navparam.labelfont.height / xympp)
                    End Select

                    pg.TranslateTransform(p3.X, p3.Y)
                    ' Labels turn 180 degrees from the heading, while track names turn 90, so the
                    ' two kinds of text lie at right angles.
                    pg.RotateTransform(headingdraw + 180)
                    pg.DrawString(slabel, associatedfont, brushFg, pgap)
                    pg.ResetTransform()
                End If

            End If

            If frmMain.navparam.simbenabled = True Then
                ' Symbols follow the same rule as labels but with their own step, so the two can
                ' thin out independently.
                If expedition Mod frmMain.navparam.simbstep = 0 And Not (expedition = fixnumber) Then
                    Select Case frmMain.navparam.simbplot
                        Case "Cross"
                            crosscalc(p3, heading, xympp, p1, p2, p3c, p4c, frmMain.navparam.simbsize)
                            pg.DrawLine(pcrsimbEnabled, p1, p2)
                            pg.DrawLine(pcrsimbEnabled, p3c, p4c)

                        Case "Circle"
                            pg.DrawEllipse(pcrsimbEnabled, CType(p3.X - ((frmMain.navparam.simbsize / xympp) / 2), Integer), _
                                        CType(p3.Y - ((frmMain.navparam.simbsize / xympp) / 2), Integer), CType(frmMain.navparam.simbsize / xympp, Integer), CType(frmMain.navparam.simbsize / xympp, Integer))
                    End Select
                End If
            End If

        Next counter

        ' Each pen, brush and font is created on every call, so all of them are released here
        ' along with the Graphics object.
        pcrnotlabelenabled.Dispose()
        pcrlabelenabled.Dispose()
        pcrsimbEnabled.Dispose()
        pbordersimb.Dispose()
        brushBg.Dispose()
        brushFg.Dispose()
        mainfont.Dispose()
        associatedfont.Dispose()

        pg.Dispose()

        Return True

    End Function


    Public Function updviewstat() As Boolean

        ' The extents are half the client size in pixels times the scale on each side of the
        ' centre. Centre 5000, half-width 400 px and scale 2.5 give a minX of 4000 and a maxX of
        ' 6000. This must run after any change to the centre or scale and before drawlines.
        minX = centralX - (centralpixel.X * xympp)
        maxY = centralY + (centralpixel.Y * xympp)
        maxX = centralX + (centralpixel.X * xympp)
        minY = centralY - (centralpixel.Y * xympp)

        ' Values show two decimals with a leading zero, no parentheses for negatives and no digit
        ' grouping.
        ToolStripStatusLabel1.Text = "Min X: " & FormatNumber(minX, 2, TriState.True, TriState.False, TriState.False)
        ToolStripStatusLabel2.Text = "Max X: " & FormatNumber(maxX, 2, TriState.True, TriState.False, TriState.False)
        ToolStripStatusLabel3.Text = "Min Y: " & FormatNumber(minY, 2, TriState.True, TriState.False, TriState.False)
        ToolStripStatusLabel4.Text = "Max Y: " & FormatNumber(maxY, 2, TriState.True, TriState.False, TriState.False)

        Return True

    End Function

    Private Sub TsPanView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsPanView.Click

        ' The hand cursor itself is the pan-mode flag that the mouse handlers test.
        If frmMain.IsNavParsed = True And frmMain.IsPlotSetted Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If

    End Sub


    Private Sub dwgPanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If Me.Cursor = Cursors.Hand Then
            ' Only the press position is kept. Nothing moves until the button is released.
            startpan = MousePosition
        End If

    End Sub


    Private Sub dwgPanel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        Dim stoppan, panmove As Point
        If Me.Cursor = Cursors.Hand Then
            stoppan = MousePosition
            panmove.X = stoppan.X - startpan.X
            panmove.Y = stoppan.Y - startpan.Y
            ' The centre moves opposite to the drag, so the drawing follows the mouse. A 100 px
            ' drag right at scale 2.5 moves the centre 250 m west, and a drag down raises
            ' centralY.
            centralX = centralX - (panmove.X * xympp)
            centralY = centralY + (panmove.Y * xympp)
            updviewstat()
            drawlines()
            ' Resetting the cursor ends pan mode, so each pan needs another click on the pan
            ' button.
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub TsFlipBgFg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsFlipBgFg.Click

        ' The flag affects only the colours drawlines picks, so a redraw is all that is needed.
        If IsFlipBgFw Then
            IsFlipBgFw = False
        Else
            IsFlipBgFw = True
        End If

        drawlines()

    End Sub

End Class

''' <summary>
''' Shows a plan view of the navigation data held by frmMain, mapping world coordinates to client
''' pixels through one centre point (centralX, centralY) and one scale, xympp, in world units per
''' pixel, shared by both axes. The zoom, pan, fit, keyboard and mouse handlers change the centre or
''' the scale, then call updviewstat to recompute the visible extents and status text, then call
''' drawlines. drawlines reads minX and maxY, so updviewstat must run after any change to centre,
''' scale or client size, and before the next draw. The colour handlers only change colour state and
''' redraw.
''' </summary>
Public Class ProfileView
    ''' <summary>
    ''' World units per pixel. Zero means no scale has been set yet; Paint and TsRedraw check for
    ''' it, and zooming cannot move it away from zero.
    ''' </summary>
    Private xympp As Double
    Private centralX As Double
    Private centralY As Double
    ''' <summary>
    ''' The client pixel that the world centre maps to, always half the client width and height when
    ''' it is set.
    ''' </summary>
    Private centralpixel As Point
    ''' <summary>
    ''' Visible world extents derived by updviewstat. drawlines uses only minX and maxY as the
    ''' origin of the pixel mapping.
    ''' </summary>
    Private minX As Double
    Private minY As Double
    Private maxX As Double
    Private maxY As Double
    ''' <summary>
    ''' Screen coordinates from MousePosition at the start of a pan drag. Only the difference to the
    ''' end point is used, so the screen origin does not matter.
    ''' </summary>
    Private startpan As Point
    ''' <summary>
    ''' When true, the background uses palette index 0 instead of 255, and style colours at either
    ''' end of the palette are swapped.
    ''' </summary>
    Private IsFlipBgFw As Boolean = False
    Private RawNavColor As Color

    ''' <summary>
    ''' Every key returns true, so arrow keys reach KeyDown instead of moving focus between
    ''' controls.
    ''' </summary>
    Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        If keyData = Keys.Left Then Return True
        If keyData = Keys.Right Then Return True
        If keyData = Keys.Up Then Return True
        Return True
    End Function

    Private Sub ProfileView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.MoonStar1
        RawNavColor = Color.Gray
    End Sub

    Private Sub ProfileView_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Fits the data to the window on first show, which also sets a non-zero xympp.
        TsFitView.PerformClick()
    End Sub

    Private Sub ProfileView_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' A paint wipes what drawlines drew, so the view is drawn again once it has a scale.
        If xympp <> 0 Then drawlines()
    End Sub

    Private Sub ProfileView_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        ' Redraws only when frmMain reports the navigation is parsed and the plot is set;
        ' otherwise the toolbar buttons are disabled, and nothing here enables them again.
        If (frmMain.IsNavParsed = True And frmMain.IsPlotSetted = True) Then
            TsRedraw.PerformClick()
        Else
            TsZoomIn.Enabled = False
            TsZoomOut.Enabled = False
            TsFitView.Enabled = False
            TsRedraw.Enabled = False
            TsPanView.Enabled = False
        End If
    End Sub

    Private Sub ProfileView_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        ' Assigning a Double to an Integer field rounds it, e.g. a width of 801 gives 400.5, which
        ' rounds to 400.
        centralpixel.X = Me.ClientRectangle.Width / 2
        centralpixel.Y = Me.ClientRectangle.Height / 2
        ' Takes the centre from the old extents, so the map centre stays fixed and only the
        ' visible area grows or shrinks around it at the same scale.
        centralX = (maxX + minX) / 2
        centralY = (maxY + minY) / 2
        Call updviewstat()
        Call drawlines()
    End Sub
    ''' <summary>
    ''' Arrows pan by a third of the view; minus, PageDown and numpad minus zoom out; plus, PageUp
    ''' and numpad plus zoom in; End fits; F5 redraws.
    ''' </summary>
    Private Sub ProfileView_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Left Then Call MoveWest()
        If e.KeyCode = Keys.Right Then Call MoveEast()
        If e.KeyCode = Keys.Up Then Call MoveNorth()
        If e.KeyCode = Keys.Down Then Call MoveSouth()
        If e.KeyCode = Keys.OemMinus Then TsZoomOut.PerformClick()
        If e.KeyCode = Keys.Oemplus Then TsZoomIn.PerformClick()
        If e.KeyCode = Keys.End Then TsFitView.PerformClick()
        If e.KeyCode = Keys.F5 Then TsRedraw.PerformClick()
        If e.KeyCode = Keys.Next Then TsZoomOut.PerformClick()
        If e.KeyCode = Keys.Prior Then TsZoomIn.PerformClick()
        If e.KeyCode = Keys.Subtract Then TsZoomOut.PerformClick()
        If e.KeyCode = Keys.Add Then TsZoomIn.PerformClick()
    End Sub

    Private Sub TsRedraw_Click(sender As Object, e As EventArgs) Handles TsRedraw.Click
        ' drawlines divides by xympp, so a view that was never scaled is drawn at one unit per
        ' pixel.
        If xympp = 0 Then xympp = 1
        Call drawlines()
    End Sub

    Private Sub TsFitView_Click(sender As Object, e As EventArgs) Handles TsFitView.Click
        centralpixel.X = Me.ClientRectangle.Width / 2
        centralpixel.Y = Me.ClientRectangle.Height / 2
        ' datarange(0) holds the left X and top Y and datarange(1) the right X and bottom Y, as
        ' the subtractions show; the centre is their midpoint.
        centralX = frmMain.datarange(0).X + (frmMain.datarange(1).X - frmMain.datarange(0).X) / 2
        centralY = frmMain.datarange(0).Y - (frmMain.datarange(0).Y - frmMain.datarange(1).Y) / 2
        ' Keeps a margin of 40 pixels across and 100 down. For data 2000 wide and 1000 high in an
        ' 840 by 600 client, this gives 2000/800 = 2.5 and 1000/500 = 2.
        Dim maxxympp As Double = ((frmMain.datarange(1).X - frmMain.datarange(0).X) / (Me.ClientRectangle.Width - 40))
        Dim maxyympp As Double = ((frmMain.datarange(0).Y - frmMain.datarange(1).Y) / (Me.ClientRectangle.Height - 100))
        ' The larger scale is taken so both axes fit; in the example that is 2.5.
        If maxxympp > maxyympp Then xympp = maxxympp Else xympp = maxyympp
        ' A zero-size data range, such as a single point, would give zero, so it falls back to 1.
        If xympp = 0 Then xympp = 1
        Call updviewstat()
        Call drawlines()
    End Sub

    Private Sub TsZoomIn_Click(sender As Object, e As EventArgs) Handles TsZoomIn.Click
        ' Each zoom-in shows 0.75 of the previous span, e.g. 2.5 becomes 1.875. Zoom-out divides
        ' by the same factor, so the two reverse each other.
        xympp = xympp * 0.75
        Call updviewstat()
        Call drawlines()
    End Sub

    Private Sub TsZoomOut_Click(sender As Object, e As EventArgs) Handles TsZoomOut.Click
        xympp = xympp / 0.75
        Call updviewstat()
        Call drawlines()
    End Sub

    Private Sub MoveNorth()
        centralX = centralX
        ' Moves by a third of the client height converted to world units, e.g. 600 pixels at xympp
        ' 2 moves 400 units. North increases Y because world Y points up.
        centralY = centralY + Me.ClientRectangle.Height / 3 * xympp
        Call updviewstat()
        Call drawlines()
    End Sub

    Private Sub MoveSouth()
        centralX = centralX
        centralY = centralY - Me.ClientRectangle.Height / 3 * xympp
        Call updviewstat()
        Call drawlines()
    End Sub

    Private Sub MoveWest()
        ' Moves by a third of the client width in world units; west lowers X.
        centralX = centralX - Me.ClientRectangle.Width / 3 * xympp
        centralY = centralY
        Call updviewstat()
        Call drawlines()
    End Sub

    Private Sub MoveEast()
        centralX = centralX + Me.ClientRectangle.Width / 3 * xympp
        centralY = centralY
        Call updviewstat()
        Call drawlines()
    End Sub

    ''' <summary>
    ''' Extents are symmetric about the centre. For centre (1000, 500), centralpixel (400, 300) and
    ''' xympp 2, this gives minX 200, maxX 1800, minY -100, maxY 1100.
    ''' </summary>
    Function updviewstat() As Boolean
        minX = centralX - (centralpixel.X * xympp)
        maxY = centralY + (centralpixel.Y * xympp)
        maxX = centralX + (centralpixel.X * xympp)
        minY = centralY - (centralpixel.Y * xympp)

        ' Two decimals, with a leading zero, negatives shown with a minus sign rather than
        ' parentheses, and no digit grouping.
        ToolStripStatusLabel1.Text = "Min X: " & FormatNumber(minX, 2, TriState.True, TriState.False, TriState.False)
        ToolStripStatusLabel2.Text = "Max X: " & FormatNumber(maxX, 2, TriState.True, TriState.False, TriState.False)
        ToolStripStatusLabel3.Text = "Min Y: " & FormatNumber(minY, 2, TriState.True, TriState.False, TriState.False)
        ToolStripStatusLabel4.Text = "Max Y: " & FormatNumber(maxY, 2, TriState.True, TriState.False, TriState.False)

        Return True
    End Function

    ''' <summary>
    ''' Pan mode is marked only by the hand cursor, which the mouse handlers test; it is set only
    ''' when data is parsed and the plot is set.
    ''' </summary>
    Private Sub TsPanView_Click(sender As Object, e As EventArgs) Handles TsPanView.Click
        If (frmMain.IsNavParsed = True And frmMain.IsPlotSetted = True) Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub dwgPanel_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If Me.Cursor = Cursors.Hand Then startpan = MousePosition
    End Sub

    Private Sub dwgPanel_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If Me.Cursor = Cursors.Hand Then
            Dim endpan As Point = MousePosition
            Dim panvector As New Point
            panvector.X = endpan.X - startpan.X
            panvector.Y = endpan.Y - startpan.Y
            ' Dragging right moves the centre left, so the map follows the mouse; Y takes the
            ' opposite sign because screen Y grows downward. A 100-pixel drag right at xympp 2
            ' lowers centralX by 200.
            centralX = centralX - (panvector.X * xympp)
            centralY = centralY + (panvector.Y * xympp)
            Call updviewstat()
            Call drawlines()
            ' Resets the cursor, so each pan needs the pan button pressed again.
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub TsFlipBgFg_Click(sender As Object, e As EventArgs) Handles TsFlipBgFg.Click
        If IsFlipBgFw Then IsFlipBgFw = False Else IsFlipBgFw = True
        Call drawlines()
    End Sub

    Private Sub TsRawColBW_Click(sender As Object, e As EventArgs) Handles TsRawColBW.Click
        ' Picks black when the view is flipped and white otherwise.
        If IsFlipBgFw Then
            RawNavColor = Color.Black
        Else
            RawNavColor = Color.White
        End If
        Call drawlines()
    End Sub

    Private Sub TsRawColBlue_Click(sender As Object, e As EventArgs) Handles TsRawColBlue.Click
        RawNavColor = Color.Blue
        Call drawlines()
    End Sub

    Private Sub TsRawColGreen_Click(sender As Object, e As EventArgs) Handles TsRawColGreen.Click
        RawNavColor = Color.Lime
        Call drawlines()
    End Sub

    Private Sub TsRawColRed_Click(sender As Object, e As EventArgs) Handles TsRawColRed.Click
        RawNavColor = Color.Red
        Call drawlines()
    End Sub

    Private Sub TsRawColYellow_Click(sender As Object, e As EventArgs) Handles TsRawColYellow.Click
        RawNavColor = Color.Yellow
        Call drawlines()
    End Sub

    Private Sub TsRawColMagenta_Click(sender As Object, e As EventArgs) Handles TsRawColMagenta.Click
        RawNavColor = Color.Magenta
        Call drawlines()
    End Sub

    Private Sub TsRawColCyan_Click(sender As Object, e As EventArgs) Handles TsRawColCyan.Click
        RawNavColor = Color.Cyan
        Call drawlines()
    End Sub

    Private Sub TsRawColGrey_Click(sender As Object, e As EventArgs) Handles TsRawColGrey.Click
        RawNavColor = Color.Gray
        Call drawlines()
    End Sub

    ''' <summary>
    ''' Redraws the whole view. It chooses palette indices for background, track, labels and
    ''' symbols, builds pens, brushes and fonts, clears the client area, then walks the points. For
    ''' each point it converts world to pixel coordinates and draws the track name, the track mark,
    ''' the raw track, the fix label and the symbol. It then disposes every drawing object it
    ''' created.
    ''' </summary>
    Function drawlines() As Boolean
        Dim trackcolindx As Integer
        Dim labelcolindx As Integer
        Dim simbcolindx As Integer
        Dim bgcolindx As Integer
        Dim mainpen As Pen
        Dim labelpen As Pen
        Dim simbpen As Pen
        ' Flipped mode uses background index 0, and a style colour of 0 or 255 is swapped to the
        ' other end; any other index is kept.
        If IsFlipBgFw = True Then
            bgcolindx = 0
            If frmMain.navparam.trackstyle.color = 0 Then
                trackcolindx = 255
            ElseIf frmMain.navparam.trackstyle.color = 255 Then
                trackcolindx = 0
            Else
                trackcolindx = frmMain.navparam.trackstyle.color
            End If

            If frmMain.navparam.labelstyle.color = 0 Then
                labelcolindx = 255
            ElseIf frmMain.navparam.labelstyle.color = 255 Then
                labelcolindx = 0
            Else
                labelcolindx = frmMain.navparam.labelstyle.color
            End If

            If frmMain.navparam.simbstyle.color = 0 Then
                simbcolindx = 255
            ElseIf frmMain.navparam.simbstyle.color = 255 Then
                simbcolindx = 0
            Else
                simbcolindx = frmMain.navparam.simbstyle.color
            End If

            ' If the raw colour equals the new background, it is changed to black or white. This
            ' change stays in RawNavColor after the draw.
            If frmMain.arrRGB(bgcolindx) = RawNavColor Then
                If RawNavColor = Color.Black Then RawNavColor = Color.White Else RawNavColor = Color.Black
            End If
        Else
            bgcolindx = 255
            trackcolindx = frmMain.navparam.trackstyle.color
            labelcolindx = frmMain.navparam.labelstyle.color
            simbcolindx = frmMain.navparam.simbstyle.color
        End If

        ' Colours are indices into frmMain.arrRGB, and widths come from each style's weight.
        mainpen = New Pen(frmMain.arrRGB(trackcolindx), frmMain.navparam.trackstyle.weight)
        labelpen = New Pen(frmMain.arrRGB(labelcolindx), frmMain.navparam.labelstyle.weight)
        simbpen = New Pen(frmMain.arrRGB(simbcolindx), frmMain.navparam.simbstyle.weight)

        Dim RawNavPen As Pen = New Pen(RawNavColor)

        Dim mainwinp As Graphics
        Dim txtrotangle As Double
        ' Estimated character width as a fraction of font height, used only to compute the
        ' alignment offsets below.
        Dim xyratio As Single = 0.631
        Dim simb1 As Point, simb2 As Point
        Dim simb3 As Point, simb4 As Point

        Dim trackbrush As New SolidBrush(frmMain.arrRGB(trackcolindx))
        Dim labelbrush As New SolidBrush(frmMain.arrRGB(labelcolindx))

        ' Draws directly on the form, not through Paint, so anything that repaints the form erases
        ' it until the next drawlines.
        mainwinp = Me.CreateGraphics
        mainwinp.Clear(frmMain.arrRGB(bgcolindx))

        Dim trackfontsize As Single
        ' Font heights are in world units, so dividing by xympp gives pixels, with a floor of 2. A
        ' height of 10 gives 5 pixels at xympp 2 and 2 pixels at xympp 10.
        If frmMain.navparam.trackfont.height / xympp < 2 Then trackfontsize = 2 Else trackfontsize = frmMain.navparam.trackfont.height / xympp
        Dim trackfont As Font = New Font(frmMain.navparam.trackfont.font, trackfontsize, FontStyle.Regular, GraphicsUnit.Pixel)
        Dim labelfontsize As Single
        If frmMain.navparam.labelfont.height / xympp < 2 Then labelfontsize = 2 Else labelfontsize = frmMain.navparam.labelfont.height / xympp
        Dim labelfont As Font = New Font(frmMain.navparam.labelfont.font, labelfontsize, FontStyle.Regular, GraphicsUnit.Pixel)

        Dim sp1 As Point
        Dim sp2 As Point
        Dim trackspc As Point
        Dim labelspc As Point
        Dim perpnd1 As Point
        Dim perpnd2 As Point

        ' The loop stops at npoints - 1 so that i + 1 stays in range. The last point is never
        ' labelled or marked, and fewer than two points leave only the cleared background. When
        ' filterOK is set, navinput must hold at least npoints + 1 entries.
        For i As Integer = 0 To frmMain.npoints - 1
            ' Maps world to pixels relative to the top-left corner (minX, maxY), with Y flipped.
            ' With the extents above, the point (1000, 500) maps to (400, 300), the centre pixel.
            sp1.X = (frmMain.navsmooth(i).X - minX) / xympp
            sp1.Y = -((frmMain.navsmooth(i).Y - maxY) / xympp)
            sp2.X = (frmMain.navsmooth(i + 1).X - minX) / xympp
            sp2.Y = -((frmMain.navsmooth(i + 1).Y - maxY) / xympp)
            ' In manual mode the value finally used is navparam.angle, which RotateTransform takes
            ' as degrees; otherwise the angle is 0.
            If frmMain.navparam.manual = True Then
                txtrotangle = (frmMain.navparam.angle - 90) * (Math.PI / 180)
                txtrotangle = frmMain.navparam.angle
            Else
                txtrotangle = (0 * (180 / Math.PI))
            End If

            ' Offsets are in pixels, in the rotated frame, from the anchor point, with text width
            ' estimated as height × characters × 0.631 / xympp. A height of 10, an 8-character
            ' name and xympp 2 give a width of 25.24, so Center shifts by -12.62, stored as -13.
            ' An unmatched align string keeps the previous point's offset.
            Select Case frmMain.navparam.trackfont.align
                Case "Left Top"
                    trackspc.X = 0
                    trackspc.Y = 0
                Case "Left Center"
                    trackspc.X = 0
                    trackspc.Y = -(frmMain.navparam.trackfont.height / 2 / xympp)
                Case "Left Bottom"
                    trackspc.X = 0
                    trackspc.Y = -(frmMain.navparam.trackfont.height / xympp)
                Case "Center Top"
                    trackspc.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(i).RunlineName) * xyratio / 2 / xympp)
                    trackspc.Y = 0
                Case "Center Center"
                    trackspc.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(i).RunlineName) * xyratio / 2 / xympp)
                    trackspc.Y = -(frmMain.navparam.trackfont.height / 2 / xympp)
                Case "Center Bottom"
                    trackspc.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(i).RunlineName) * xyratio / 2 / xympp)
                    trackspc.Y = -(frmMain.navparam.trackfont.height / xympp)
                Case "Right Top"
                    trackspc.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(i).RunlineName) * xyratio / xympp)
                    trackspc.Y = 0
                Case "Right Center"
                    trackspc.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(i).RunlineName) * xyratio / xympp)
                    trackspc.Y = -(frmMain.navparam.trackfont.height / 2 / xympp)
                Case "Right Bottom"
                    trackspc.X = -(frmMain.navparam.trackfont.height * Len(frmMain.navsmooth(i).RunlineName) * xyratio / xympp)
                    trackspc.Y = -(frmMain.navparam.trackfont.height / xympp)
            End Select
            ' laststep is the previous point's fix number. At i = 0 it equals labelfix, so the
            ' first point is never labelled or marked, and a fix number repeated on consecutive
            ' points counts once.
            Dim labelfix As Integer
            Dim laststep As Integer
            If i = 0 Then
                labelfix = frmMain.navsmooth(i).Fix
                If labelfix > 0 Then
                    laststep = labelfix
                Else
                    laststep = 0
                    labelfix = 0
                End If
            Else
                labelfix = frmMain.navsmooth(i).Fix
                laststep = frmMain.navsmooth(i - 1).Fix
            End If
            ' A track name is drawn at the first point and wherever RunlineName changes, rotated
            ' 90 degrees past the angle.
            If frmMain.navparam.trackenabled Then
                If i = 0 Then
                    mainwinp.TranslateTransform(sp1.X, sp1.Y)
                    mainwinp.RotateTransform(txtrotangle + 90)
                    mainwinp.DrawString(frmMain.navsmooth(i).RunlineName, trackfont, trackbrush, trackspc)
                    mainwinp.ResetTransform()
                Else
                    If frmMain.navsmooth(i).RunlineName <> frmMain.navsmooth(i - 1).RunlineName Then
                        mainwinp.TranslateTransform(sp1.X, sp1.Y)
                        mainwinp.RotateTransform(txtrotangle + 90)
                        mainwinp.DrawString(frmMain.navsmooth(i).RunlineName, trackfont, trackbrush, trackspc)
                        mainwinp.ResetTransform()
                    End If
                End If

                Select Case frmMain.navparam.trackplot
                    Case "Line"
                        ' Segments are drawn only within one runline, so separate lines are not
                        ' joined.
                        If frmMain.navsmooth(i).RunlineName = frmMain.navsmooth(i + 1).RunlineName Then
                            mainwinp.DrawLine(mainpen, sp1, sp2)
                        End If
                    Case "Cross"
                        ' crosscalc receives the angle in radians and the size in world units, and
                        ' it returns the four end points.
                        crosscalc(sp1, txtrotangle * Math.PI / 180, xympp, simb1, simb2, simb3, simb4, frmMain.navparam.tracksize)
                        mainwinp.DrawLine(mainpen, simb1, simb2)
                        mainwinp.DrawLine(mainpen, simb3, simb4)
                    Case "Circle"
                        ' The circle diameter is tracksize in pixels, centred on the point.
                        mainwinp.DrawEllipse(mainpen, CSng(sp1.X - ((frmMain.navparam.tracksize / xympp) / 2)), CSng(sp1.Y - ((frmMain.navparam.tracksize / xympp) / 2)), CSng(frmMain.navparam.tracksize / xympp), CSng(frmMain.navparam.tracksize / xympp))
                    Case "Depths"
                        mainwinp.TranslateTransform(sp1.X, sp1.Y)
                        mainwinp.RotateTransform(txtrotangle + 90)
                        ' Writes the depth value as text instead of a mark.
                        mainwinp.DrawString(frmMain.navsmooth(i).Z, trackfont, trackbrush, trackspc)
                        mainwinp.ResetTransform()
                End Select
            End If

            ' Display Raw Navigation...
            If frmMain.filterOK Then
                ' Raw input points use the same mapping and the same rule of drawing only within
                ' one runline.
                perpnd1.X = (frmMain.navinput(i).X - minX) / xympp
                perpnd1.Y = -((frmMain.navinput(i).Y - maxY) / xympp)
                perpnd2.X = (frmMain.navinput(i + 1).X - minX) / xympp
                perpnd2.Y = -((frmMain.navinput(i + 1).Y - maxY) / xympp)
                If frmMain.navinput(i).RunlineName = frmMain.navinput(i + 1).RunlineName Then mainwinp.DrawLine(RawNavPen, perpnd1, perpnd2)
            End If

            'Label points
            If frmMain.navparam.labelenabled Then
                ' Labels a point when its fix number is a multiple of labelstep and differs from
                ' the previous fix. With a labelstep of 10, the fixes 9, 10, 10, 11 label only the
                ' first 10.
                If labelfix Mod frmMain.navparam.labelstep = 0 And Not labelfix = laststep Then
                    Dim trnvect As Integer
                    Dim fixlabel As String

                    If frmMain.navparam.simbenabled Then
                        ' When symbols are on, left and right aligned labels are pushed half a
                        ' symbol width clear of the mark; centre alignments ignore this shift.
                        trnvect = (frmMain.navparam.simbsize / 2) / xympp
                    Else
                        trnvect = 0
                    End If

                    ' The label text is either the time formatted with labeltimefmt or the fix
                    ' number.
                    If frmMain.navparam.LabelTimeEnabled Then
                        fixlabel = Format(frmMain.navsmooth(i).Time, frmMain.navparam.labeltimefmt)
                    Else
                        fixlabel = frmMain.navsmooth(i).Fix
                    End If

                    Select Case frmMain.navparam.labelfont.align
                        Case "Left Top"
                            labelspc.X = 0 + trnvect
                            labelspc.Y = 0
                        Case "Left Center"
                            labelspc.X = 0 + trnvect
                            labelspc.Y = -(frmMain.navparam.labelfont.height / 2 / xympp)
                        Case "Left Bottom"
                            labelspc.X = 0 + trnvect
                            labelspc.Y = -(frmMain.navparam.labelfont.height / xympp)
                        Case "Center Top"
                            labelspc.X = -(frmMain.navparam.labelfont.height * Len(fixlabel) * xyratio / 2 / xympp)
                            labelspc.Y = 0
                        Case "Center Center"
                            labelspc.X = -(frmMain.navparam.labelfont.height * Len(fixlabel) * xyratio / 2 / xympp)
                            labelspc.Y = -(frmMain.navparam.labelfont.height / 2 / xympp)
                        Case "Center Bottom"
                            labelspc.X = -(frmMain.navparam.labelfont.height * Len(fixlabel) * xyratio / 2 / xympp)
                            labelspc.Y = -(frmMain.navparam.labelfont.height / xympp)
                        Case "Right Top"
                            labelspc.X = -CInt(frmMain.navparam.labelfont.height * Len(fixlabel) * xyratio / xympp) - trnvect
                            labelspc.Y = 0
                        Case "Right Center"
                            labelspc.X = -CInt(frmMain.navparam.labelfont.height * Len(fixlabel) * xyratio / xympp) - trnvect
                            labelspc.Y = -(frmMain.navparam.labelfont.height / 2 / xympp)
                        Case "Right Bottom"
                            labelspc.X = -CInt(frmMain.navparam.labelfont.height * Len(fixlabel) * xyratio / xympp) - trnvect
                            labelspc.Y = -(frmMain.navparam.labelfont.height / xympp)
                    End Select

                    mainwinp.TranslateTransform(sp1.X, sp1.Y)
                    ' Labels rotate 180 degrees past the angle, while track names rotate 90.
                    mainwinp.RotateTransform(txtrotangle + 180)
                    mainwinp.DrawString(fixlabel, labelfont, labelbrush, labelspc)
                    mainwinp.ResetTransform()
                End If
            End If

            'Simbology
            If frmMain.navparam.simbenabled Then
                ' Symbols follow the same rule as labels, using simbstep.
                If labelfix Mod frmMain.navparam.simbstep = 0 And Not labelfix = laststep Then

                    Select Case frmMain.navparam.simbplot
                        Case "Cross"
                            crosscalc(sp1, txtrotangle * Math.PI / 180, xympp, simb1, simb2, simb3, simb4, frmMain.navparam.simbsize)
                            mainwinp.DrawLine(simbpen, simb1, simb2)
                            mainwinp.DrawLine(simbpen, simb3, simb4)
                        Case "Circle"
                            mainwinp.DrawEllipse(simbpen, CSng(sp1.X - ((frmMain.navparam.simbsize / xympp) / 2)), CSng(sp1.Y - ((frmMain.navparam.simbsize / xympp) / 2)), CSng(frmMain.navparam.simbsize / xympp), CSng(frmMain.navparam.simbsize / xympp))
                    End Select
                End If
            End If
        Next

        ' Every drawing object created above is released on each redraw.
        mainpen.Dispose()
        labelpen.Dispose()
        simbpen.Dispose()
        RawNavPen.Dispose()
        trackbrush.Dispose()
        labelbrush.Dispose()
        trackfont.Dispose()
        labelfont.Dispose()
        mainwinp.Dispose()
        Return True
    End Function

    Private Sub TsSelCol_Click(sender As Object, e As EventArgs) Handles TsSelCol.Click
        ' Opens the colour drop-down on a plain click of the button.
        TsSelCol.ShowDropDown()
    End Sub

End Class

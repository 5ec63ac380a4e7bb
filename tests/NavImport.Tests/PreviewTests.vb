Imports System.Globalization

''' <summary>The preview window, read back from the screen.</summary>
Public Class PreviewTests

    ''' <summary>The colour on screen where the preview draws the world point (x, y).</summary>
    Friend Shared Function ScreenColour(view As Form, x As Double, y As Double) As Color
        Return Ui.Run(Function()
                          ' Each extent is read from a non-public status label by reflection. The
                          ' number is parsed, in the current culture, from the label text after
                          ' its first seven characters.
                          Dim extent = Function(label As String) Double.Parse(DirectCast(view.GetType().GetProperty(label, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(view), ToolStripItem).Text.Substring(7), CultureInfo.CurrentCulture)
                          Dim minX As Double = extent("ToolStripStatusLabel1")
                          Dim maxX As Double = extent("ToolStripStatusLabel2")
                          Dim maxY As Double = extent("ToolStripStatusLabel4")
                          ' Metres per pixel: the X span over the client width rounded down to
                          ' even; a width of 801 gives 800 pixels.
                          Dim xympp As Double = (maxX - minX) / (2 * (view.ClientRectangle.Width \ 2))
                          ' The column is (x − minX) / xympp and the row is (maxY − y) / xympp,
                          ' counted down from the top at the same scale. For example, with minX
                          ' 500000 and 0.5 m per pixel, x 500005 gives column 10.
                          Dim p As Point = view.PointToScreen(New Point(CInt((x - minX) / xympp), CInt(-(y - maxY) / xympp)))
                          Using bmp As New Bitmap(1, 1)
                              Using g As Graphics = Graphics.FromImage(bmp)
                                  ' A single pixel is copied from the screen, so the colour is
                                  ' whatever is shown there, over the window or not.
                                  g.CopyFromScreen(p, Point.Empty, New Size(1, 1))
                              End Using
                              Return bmp.GetPixel(0, 0)
                          End Using
                      End Function)
    End Function

    <Fact>
    Public Sub PreviewShowsTheWholeTrackWhenItOpensAndAfterZoom()
        ' Three lines of 20 fixes: eastings 500000 to 500190, northings 5761038.213, 5761138.213
        ' and 5761238.213.
        ParseTests.ParseCsv(TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "p.csv"), 3, 20))
        PlotAndSmoothTests.SetPlotPreferences(Sub(p)
                                                  p.CBTplot.Text = "Line"
                                                  p.NTcolor.Value = 3
                                              End Sub)
        Dim f As frmMain = Ui.Main()
        Ui.Run(Sub() f.BTview.PerformClick())
        Dim v As NavView = Ui.WaitForm(Of NavView)()
        ' No drawing-finished signal is awaited, so a fixed pause gives the view time to paint.
        Threading.Thread.Sleep(1500)
        Dim red As Integer = Color.FromArgb(255, 0, 0).ToArgb()
        ' The first and the last segment of the last line, and a segment of the first line.
        Assert.Equal(red, ScreenColour(v, 500005, 5761238.213).ToArgb())
        ' Each point is a segment's midpoint; 500185 lies between the last two fixes at 500180 and
        ' 500190.
        Assert.Equal(red, ScreenColour(v, 500185, 5761238.213).ToArgb())
        Assert.Equal(red, ScreenColour(v, 500095, 5761038.213).ToArgb())
        Ui.Run(Sub() v.TsZoomIn.PerformClick())
        Threading.Thread.Sleep(500)
        ' After zooming in, the middle line at 5761138.213, the track's centre, must still be
        ' drawn red.
        Assert.Equal(red, ScreenColour(v, 500095, 5761138.213).ToArgb())
        Ui.Run(Sub() v.Close())
    End Sub

End Class

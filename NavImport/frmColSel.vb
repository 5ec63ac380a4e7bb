' Shows a colour picker that draws a 16 by 16 palette from ColArray, places itself at loc1 and
' shows the current index and its RGB values in Label1. Load builds the pixel grid that both
' drawing and hit testing use, and Paint redraws the palette. A click is mapped to a column and a
' row, giving index row*16+column in colsel. The form then closes with an OK result.
Option Strict Off
Option Explicit On

Public Class frmColSel
    ''' <summary>
    ''' Index into ColArray; it must be valid when the form loads because Load reads
    ''' ColArray(colsel) at once.
    ''' </summary>
    Public colsel As Integer
    Public ColArray As Color()
    ''' <summary>
    ''' Screen position that Load copies to Left and Top.
    ''' </summary>
    Public loc1 As Point
    Private graphorigin As Point
    Private graphcell As Point
    ''' <summary>
    ''' Seventeen boundaries per axis: the start pixel of each of the 16 cells plus the end edge,
    ''' used by the click test.
    ''' </summary>
    Private grid(16) As Point

    Private Sub frmColSel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim g As Graphics
        g = Me.CreateGraphics
        Me.Left = loc1.X
        Me.Top = loc1.Y
        graphorigin.X = 1
        graphorigin.Y = 14
        graphcell.X = 11
        graphcell.Y = 11
        For i = 0 To 16
            ' The pitch is the cell size plus a one-pixel gap, so X runs 1, 13, 25… and Y runs 14,
            ' 26, 38…, up to 193 and 206.
            grid(i).X = graphorigin.X + i * (graphcell.X + 1)
            grid(i).Y = graphorigin.Y + i * (graphcell.Y + 1)
        Next
        g.Clear(Color.Black)
        ' The palette is drawn with the same origin and cell size that the grid was built from.
        fillcoltbl(ColArray, g, graphorigin, graphcell)
        g.Dispose()
        Label1.Text = "Color: " & colsel & " RGB: " & ColArray(colsel).R & "," & ColArray(colsel).G & "," & ColArray(colsel).B
    End Sub
    Private Sub frmColSel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics
        g = e.Graphics
        g.Clear(Color.Black)
        ' Repeats the drawing so the palette comes back whenever the form is repainted.
        fillcoltbl(ColArray, g, graphorigin, graphcell)
        Label1.Text = "Color: " & colsel & " RGB: " & ColArray(colsel).R & "," & ColArray(colsel).G & "," & ColArray(colsel).B
    End Sub
    Private Sub frmColSel_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        Dim i, j, l As Integer
        i = 99
        j = 99
        l = e.X
        ' Column band i covers grid(i).X through grid(i+1).X-1, so the gap pixel after a cell
        ' counts toward that cell; e.g. x=30 falls in 25..36, giving column 2.
        If l >= grid(0).X And l <= grid(1).X - 1 Then
            i = 0
        ElseIf l >= grid(1).X And l <= grid(2).X - 1 Then
            i = 1
        ElseIf l >= grid(2).X And l <= grid(3).X - 1 Then
            i = 2
        ElseIf l >= grid(3).X And l <= grid(4).X - 1 Then
            i = 3
        ElseIf l >= grid(4).X And l <= grid(5).X - 1 Then
            i = 4
        ElseIf l >= grid(5).X And l <= grid(6).X - 1 Then
            i = 5
        ElseIf l >= grid(6).X And l <= grid(7).X - 1 Then
            i = 6
        ElseIf l >= grid(7).X And l <= grid(8).X - 1 Then
            i = 7
        ElseIf l >= grid(8).X And l <= grid(9).X - 1 Then
            i = 8
        ElseIf l >= grid(9).X And l <= grid(10).X - 1 Then
            i = 9
        ElseIf l >= grid(10).X And l <= grid(11).X - 1 Then
            i = 10
        ElseIf l >= grid(11).X And l <= grid(12).X - 1 Then
            i = 11
        ElseIf l >= grid(12).X And l <= grid(13).X - 1 Then
            i = 12
        ElseIf l >= grid(13).X And l <= grid(14).X - 1 Then
            i = 13
        ElseIf l >= grid(14).X And l <= grid(15).X - 1 Then
            i = 14
        ElseIf l >= grid(15).X And l <= grid(16).X - 1 Then
            i = 15
        Else
            i = 99
        End If
        ' Rows use the same banding; 99 marks a click outside the palette.
        l = e.Y
        If l >= grid(0).Y And l <= grid(1).Y - 1 Then
            j = 0
        ElseIf l >= grid(1).Y And l <= grid(2).Y - 1 Then
            j = 1
        ElseIf l >= grid(2).Y And l <= grid(3).Y - 1 Then
            j = 2
        ElseIf l >= grid(3).Y And l <= grid(4).Y - 1 Then
            j = 3
        ElseIf l >= grid(4).Y And l <= grid(5).Y - 1 Then
            j = 4
        ElseIf l >= grid(5).Y And l <= grid(6).Y - 1 Then
            j = 5
        ElseIf l >= grid(6).Y And l <= grid(7).Y - 1 Then
            j = 6
        ElseIf l >= grid(7).Y And l <= grid(8).Y - 1 Then
            j = 7
        ElseIf l >= grid(8).Y And l <= grid(9).Y - 1 Then
            j = 8
        ElseIf l >= grid(9).Y And l <= grid(10).Y - 1 Then
            j = 9
        ElseIf l >= grid(10).Y And l <= grid(11).Y - 1 Then
            j = 10
        ElseIf l >= grid(11).Y And l <= grid(12).Y - 1 Then
            j = 11
        ElseIf l >= grid(12).Y And l <= grid(13).Y - 1 Then
            j = 12
        ElseIf l >= grid(13).Y And l <= grid(14).Y - 1 Then
            j = 13
        ElseIf l >= grid(14).Y And l <= grid(15).Y - 1 Then
            j = 14
        ElseIf l >= grid(15).Y And l <= grid(16).Y - 1 Then
            j = 15
        Else
            j = 99
        End If
        If j <> 99 And i <> 99 Then
            ' Row-major index: x=30, y=50 gives row 3, column 2, index 50.
            colsel = j * 16 + i
            ' A click on the last cell sets colsel to 255 but leaves the form open with no result.
            If colsel <> 255 Then
                Label1.Text = "Color: " & colsel & " RGB: " & ColArray(colsel).R & "," & ColArray(colsel).G & "," & ColArray(colsel).B
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub
End Class

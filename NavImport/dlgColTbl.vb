''' <summary>
''' Draws the colour table in frmMain.arrRGB as a 16 by 16 grid of cells, sizes the form to fit it,
''' and lets the user edit one entry by double-clicking its cell or replace the whole table from a
''' file. Load sets the origin and cell size that Paint and the file loader reuse when they redraw
''' through fillcoltbl. Edits go straight into frmMain.arrRGB, so OK and Cancel only set
''' DialogResult and close the form.
''' </summary>
Public Class dlgColTbl

    Public graphorigin As Point
    Public graphcell As Point
    Public formGraphics As Graphics = Me.CreateGraphics()
    Public RightClick As Point
    Public ColorArray As Color()



    Private Sub dlgColTbl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim g As Graphics = Me.CreateGraphics()

        g.Clear(Color.Black)
        'coordinates of origin of the flags grapz
        graphorigin.X = 1
        graphorigin.Y = 1
        'size of the grapghic objects
        graphcell.X = 17
        graphcell.Y = 17

        Dim graph As Point

        ' Each cell is its size plus a one-pixel gap, so 16 cells of 17 pixels give 16 × 18 = 288
        ' pixels per side.
        graph.X = (graphcell.X + 1) * 16
        graph.Y = (graphcell.Y + 1) * 16


        ' Window width minus client width is the border, so adding the grid width makes the client
        ' area exactly the grid plus the origin offset.
        Me.Width = Me.Width - Me.ClientSize.Width + graph.X + graphorigin.X

        ' The height also leaves room for the button panel, which is placed just below the grid.
        Me.Height = Me.Height - Me.ClientSize.Height + graph.Y + graphorigin.Y + Me.TableLayoutPanel1.Height

        TableLayoutPanel1.Width = Me.ClientSize.Width
        TableLayoutPanel1.Top = graph.Y + graphorigin.Y
        TableLayoutPanel1.Left = 0

        fillcoltbl(frmMain.arrRGB, g, graphorigin, graphcell)
        g.Dispose()

    End Sub

    Private Sub dlgColTbl_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick

        RightClick = e.Location

        Dim ColorIndex As Integer


        Dim cd As New ColorDialog
        Dim arg As New PaintEventArgs(formGraphics, Me.ClientRectangle)

        cd.AllowFullOpen = True
        cd.AnyColor = True
        cd.FullOpen = True

        Dim indexX As Integer
        ' The click position is divided by the 18-pixel cell pitch and truncated, so X = 40 gives
        ' column 2.
        indexX = Math.Truncate(RightClick.X / 18)

        Dim indexY As Integer
        indexY = Math.Truncate(RightClick.Y / 18)

        ' Cells are stored row by row, so row 3 and column 2 give index 2 + 3 × 16 = 50.
        ColorIndex = indexX + (indexY * 16)
        cd.Color = frmMain.arrRGB(ColorIndex)

        If cd.ShowDialog() = DialogResult.OK Then
            frmMain.arrRGB(ColorIndex) = cd.Color
            ' Repaints so the edited cell shows its new colour.
            Me.InvokePaint(Me, arg)
        End If

    End Sub

    Private Sub dlgColTbl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws with its own Graphics instead of e.Graphics, clearing to black before redrawing
        ' every cell.
        Dim g As Graphics = Me.CreateGraphics()
        g.Clear(Color.Black)
        fillcoltbl(frmMain.arrRGB, g, graphorigin, graphcell)
        g.Dispose()
    End Sub

    Private Sub BtLoadFile_Click(sender As System.Object, e As System.EventArgs) Handles BtLoadFile.Click

        OFDcoltable.InitialDirectory = frmMain.workspaces8 & "\System\Data\"
        If OFDcoltable.ShowDialog = Windows.Forms.DialogResult.OK Then

            frmMain.colortablename = OFDcoltable.FileName
            ' parsetbl refills frmMain.arrRGB from the chosen file, and the grid is redrawn at
            ' once.
            functions.parsetbl(frmMain.colortablename, frmMain.arrRGB)
            Dim g As Graphics = Me.CreateGraphics()
            g.Clear(Color.Black)
            fillcoltbl(frmMain.arrRGB, g, graphorigin, graphcell)
            g.Dispose()

        End If


    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class

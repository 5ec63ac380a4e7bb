' Exports navigation track points to a MicroStation DGN drawing through COM automation, driving
' MicroStation by sending keyins, commands and data points into its CadInputQueue. The user picks
' a target path (Browse), copies the 3D seed file there and opens it in MicroStation (Open), then
' starts the export (Write). Write hands off to a BackgroundWorker that creates one level per
' survey line and then draws track, labels and symbols as the navparam flags allow. The worker
' shares its progress with the UI thread through the outprog field on a 0-1000 scale. Completion
' closes the file, quits MicroStation and re-enables the buttons, while IsClosable keeps the form
' open during the run.
Imports System.Collections.Concurrent
Imports System.Windows.Forms

Public Class frmExportDGN
    ''' <summary>
    ''' Plot settings read by the worker: the enable flags, the styles and fonts for each section,
    ''' the plot kinds, the label and symbol steps, the Z switches and the manual angle.
    ''' </summary>
    Public navparam As plotstyle
    ''' <summary>
    ''' Records indexed 0 to npoints. Each record's line name becomes a level name, and its fix,
    ''' time and Z feed the labels and depth text.
    ''' </summary>
    Public navData() As navevent
    ''' <summary>
    ''' Highest index used in navData, not the count of points: n points give npoints = n - 1
    ''' segments, which is why each loop below stops at npoints - 1 and handles navData(npoints) on
    ''' its own.
    ''' </summary>
    Public npoints As Integer = 0
    ''' <summary>
    ''' Name sent with ATTACH COLORTABLE before anything is drawn, so the active color numbers set
    ''' later refer to this table.
    ''' </summary>
    Public colortablename As String
    ''' <summary>
    ''' Every step below drives this one COM instance. The worker's readiness check and the final
    ''' Quit both go through it. After that Quit it is Nothing until the next Open starts another.
    ''' </summary>
    Public dgn As New MicroStationDGN.Application
    Public workspaces8 As String
    ''' <summary>
    ''' Receives the full name of the design file that was already active in MicroStation when Open
    ''' closed it.
    ''' </summary>
    Public storeDgn As String = ""
    ''' <summary>
    ''' Set when Write is clicked. ProgressChanged measures elapsed time from it to estimate the
    ''' time remaining.
    ''' </summary>
    Public StartTime As DateTime
    ''' <summary>
    ''' Progress on a 0-1000 scale. The worker thread writes it and ProgressChanged reads it, in
    ''' place of the value passed to ReportProgress.
    ''' </summary>
    Public outprog As Integer
    Public UserColorTable() As Drawing.Color
    ''' <summary>
    ''' False only between starting the worker and its completion. FormClosing checks it.
    ''' </summary>
    Public IsClosable As Boolean

    ''' <summary>
    ''' Cancels every close request while IsClosable is False, so the form stays up while the worker
    ''' is still feeding MicroStation.
    ''' </summary>
    Private Sub frmExportDGN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsClosable Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Only Browse is usable at start. Open, Write and OK are enabled later as each earlier step
    ''' succeeds.
    ''' </summary>
    Private Sub frmExportDGN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtOpenDgn.Enabled = False
        BtWriteDgn.Enabled = False
        BtOK.Enabled = False

        IsClosable = True
    End Sub

    'bottoni
    Private Sub BtBrowseDgn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtBrowseDgn.Click
        ' Picks the target path only and creates no file. OverwritePrompt is off because Open asks
        ' the overwrite question itself.
        Dim SaveDialog As New SaveFileDialog

        SaveDialog.Title = "Save Dgn File"
        SaveDialog.CheckFileExists = False
        SaveDialog.CheckPathExists = True
        SaveDialog.CreatePrompt = False
        SaveDialog.DefaultExt = ".dgn"
        SaveDialog.FileName = "export.dgn"
        SaveDialog.Filter = "Microstation DGN file (*.dgn)|*.dgn"
        SaveDialog.FilterIndex = 1
        SaveDialog.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        SaveDialog.OverwritePrompt = False
        SaveDialog.RestoreDirectory = True
        SaveDialog.ValidateNames = True


        If SaveDialog.ShowDialog() = DialogResult.OK Then
            LbDgnFileName.Text = SaveDialog.FileName
            BtOpenDgn.Enabled = True
            ' A new path means the file is not yet open, so the status image goes back to false
            ' until Open succeeds.
            PicDgnOk.Image = My.Resources.statusfalse
        End If

        IsClosable = True

    End Sub

    Private Sub BtOpenDgn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOpenDgn.Click
        ' The seed is the 3D seed under the common application data folder. Every new target
        ' starts as a copy of it.
        Dim dgnseed As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        dgnseed += "\Bentley\WorkSpace\System\Seed\seed3d.dgn"
        Dim teststring As String = LbDgnFileName.Text

        ' A finished export quits MicroStation, so the next Open starts a new instance.
        If dgn Is Nothing Then dgn = New MicroStationDGN.Application
        ' Any design file already open in MicroStation is closed before the target is overwritten
        ' or opened.
        If dgn.HasActiveDesignFile = True Then
            Me.storeDgn = dgn.ActiveDesignFile.FullName
            dgn.ActiveDesignFile.Close()
        End If

        ' For an existing file, Yes replaces it with a fresh seed copy and No keeps its content so
        ' the export draws on top. Cancel returns before the file is opened, so Write stays
        ' disabled.
        If System.IO.File.Exists(teststring) Then
            Select Case MessageBox.Show("File exist! Do you want to overwrite?", "Warning", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                Case DialogResult.Yes
                    System.IO.File.Copy(dgnseed, teststring, True)
                    PicDgnOk.Image = My.Resources.statustrue
                    BtWriteDgn.Enabled = True
                Case DialogResult.No
                    PicDgnOk.Image = My.Resources.statustrue
                    BtWriteDgn.Enabled = True
                Case Else
                    Exit Sub
            End Select
        Else
            ' No overwrite flag here, since this branch runs only when the path does not exist
            ' yet.
            System.IO.File.Copy(dgnseed, teststring)
            PicDgnOk.Image = My.Resources.statustrue
            BtWriteDgn.Enabled = True
        End If

        ' A fallback instance replaces the field dgn, so BtWriteDgn_Click and the final Quit use
        ' the instance that holds the file.
        Try
            ' The second argument is MicroStation's ReadOnly flag, so the file is opened for
            ' writing.
            dgn.OpenDesignFile(teststring, False, MicroStationDGN.MsdV7Action.msdV7ActionAskUser)
        Catch ex As NullReferenceException
            dgn = New MicroStationDGN.Application
            dgn.OpenDesignFile(teststring, False, MicroStationDGN.MsdV7Action.msdV7ActionAskUser)
        Catch ex As Exception
            dgn = New MicroStationDGN.Application
            dgn.OpenDesignFile(teststring, False, MicroStationDGN.MsdV7Action.msdV7ActionAskUser)
        End Try

        IsClosable = True

    End Sub

    ''' <summary>
    ''' Browse, Open and Write are disabled before the check, so nothing can reopen or relaunch
    ''' while the export may be running.
    ''' </summary>
    Private Sub BtWriteDgn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtWriteDgn.Click
        Dim outputfile As String = LbDgnFileName.Text

        Me.StartTime = Now
        BtBrowseDgn.Enabled = False
        BtOpenDgn.Enabled = False
        BtWriteDgn.Enabled = False

        'check if new dgn is open if none return
        If dgn.ActiveDesignFile.FullName = outputfile Then
            IsClosable = False
            BgwExpDgn.RunWorkerAsync()
        End If

        ' MicroStation's main window is force-minimized, and ProgressChanged and
        ' RunWorkerCompleted repeat this on the UI thread.
        Dim p As Process = Process.GetProcessById(dgn.ProcessID)
        ShowWindow(p.MainWindowHandle, SHOW_WINDOW.SW_FORCEMINIMIZE)

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and feeds MicroStation in strict order: color table, levels,
    ''' track, labels, symbols. Each keyin changes the active settings used by the data points that
    ''' follow. Progress uses progresscountbase = enabled sections × npoints × 10. Example: npoints
    ''' 100 with track and labels on gives 2000, so track index 50 reports (500 / 2000) × 1000 =
    ''' 250, and label index 50 adds the track's offset of 1000 for (1500 / 2000) × 1000 = 750.
    ''' </summary>
    Private Sub BgwExpDgn_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgwExpDgn.DoWork
        Dim progresscount, progresscounttotal, co As Integer
        Dim heading As Double
        Dim angle As Double
        Dim timestring As String
        Dim fix, fixm As Integer
        Dim keyin As String
        Dim p1, p2, pa, pb, pc, pd, paa As MicroStationDGN.Point3d
        Dim dgnp As Process
        Dim progresscountbase As Integer

        progresscountbase = 0
        If navparam.trackenabled Then
            progresscountbase += npoints
        End If
        If navparam.labelenabled Then
            progresscountbase = progresscountbase + npoints
        End If
        If navparam.simbenabled Then
            progresscountbase = progresscountbase + npoints
        End If

        progresscountbase = progresscountbase * 10

        progresscount = 0
        progresscounttotal = 0

        dgnp = Process.GetProcessById(dgn.ProcessID)
        ShowWindow(dgnp.MainWindowHandle, SHOW_WINDOW.SW_FORCEMINIMIZE)

        dgn.CadInputQueue.SendCommand("ATTACH COLORTABLE " + colortablename)

        ' Levels must exist before the "active level" keyins below. Indices 0 and 1 always send a
        ' level create. From index 2 on, one is sent only when the line name differs from the
        ' previous record and is not empty.
        For co = 0 To npoints
            If co > 1 Then
                If navData(co).line <> navData(co - 1).line And navData(co).line <> "" Then
                    keyin = "level create " + Chr(34) + navData(co).line + Chr(34)
                    dgn.CadInputQueue.SendKeyin(keyin)
                End If
            Else
                keyin = "level create " + Chr(34) + navData(co).line + Chr(34)
                dgn.CadInputQueue.SendKeyin(keyin)

            End If

        Next

        ' The track section sets its line style and then the text style used for the line-name
        ' labels placed at the start of each line.
        If navparam.trackenabled Then
            dgn.CadInputQueue.SendKeyin("active color " & navparam.trackstyle.color)
            dgn.CadInputQueue.SendKeyin("active style " & navparam.trackstyle.style)
            dgn.CadInputQueue.SendKeyin("active weight " & navparam.trackstyle.weight)

            dgn.CadInputQueue.SendKeyin("active txheight " & navparam.trackfont.height)
            dgn.CadInputQueue.SendKeyin("active txwidth " & navparam.trackfont.width)
            dgn.CadInputQueue.SendKeyin("active font " + Chr(34) + navparam.trackfont.font + Chr(34))
            ' Each of the nine alignment names maps to a two-letter justification code. Any other
            ' string falls back to center center.
            Select Case navparam.trackfont.align
                Case "Left Top"
                    dgn.CadInputQueue.SendKeyin("active txj lt")
                Case "Left Center"
                    dgn.CadInputQueue.SendKeyin("active txj lc")
                Case "Left Bottom"
                    dgn.CadInputQueue.SendKeyin("active txj lb")
                Case "Center Top"
                    dgn.CadInputQueue.SendKeyin("active txj ct")
                Case "Center Center"
                    dgn.CadInputQueue.SendKeyin("active txj cc")
                Case "Center Bottom"
                    dgn.CadInputQueue.SendKeyin("active txj cb")
                Case "Right Top"
                    dgn.CadInputQueue.SendKeyin("active txj rt")
                Case "Right Center"
                    dgn.CadInputQueue.SendKeyin("active txj rc")
                Case "Right Bottom"
                    dgn.CadInputQueue.SendKeyin("active txj rb")
                Case Else
                    dgn.CadInputQueue.SendKeyin("active txj cc")
            End Select


            ' This first pass places only the line-name text at the first point of each line,
            ' rotated by the segment angle.
            For co = 0 To npoints - 1           'npoints è uno meno del numero di punti poichè altrimenti il ciclo ritorna all'inizio quando legge l'ultimo punto
                p1.X = navData(co).X            'there are always n-1 lines from n points
                p1.Y = navData(co).Y
                p2.X = navData(co + 1).X
                p2.Y = navData(co + 1).Y
                If navparam.trackz = False Then
                    p1.Z = 0
                    p2.Z = 0
                Else
                    p1.Z = navData(co).Z
                    p2.Z = navData(co + 1).Z
                End If

                If navparam.manual = True Then
                    ' Manual mode ignores the points. Example: navparam.angle 30 gives angle 450 -
                    ' 30 + 90 = 510 degrees and heading 510·π/180 radians.
                    heading = (450 - navparam.angle + 90) * Math.PI / 180
                    angle = 450 - navparam.angle + 90
                Else
                    heading = calcheading(p1, p2)
                    ' Automatic mode adds a 90 degree offset to the segment heading from
                    ' calcheading, so a heading of 0 gives a text angle of 90.
                    angle = 90 + heading * 180 / Math.PI
                End If

                'if the line change the label text is printed
                If co = 0 Then
                    'first label dgn.active at the beggining
                    dgn.CadInputQueue.SendReset()
                    dgn.CadInputQueue.SendKeyin("active level " + navData(co).line)
                    dgn.CadInputQueue.SendKeyin("active angle " & angle)
                    dgn.CadInputQueue.SendCommand("PLACE TEXT")
                    dgn.CadInputQueue.SendKeyin(navData(co).line)
                    dgn.CadInputQueue.SendDataPoint(p1, 1)
                ElseIf navData(co).line <> navData(co - 1).line Then
                    ' reset + leveldef + write
                    dgn.CadInputQueue.SendReset()
                    dgn.CadInputQueue.SendKeyin("active level " + navData(co).line)
                    dgn.CadInputQueue.SendKeyin("active angle " & angle)
                    dgn.CadInputQueue.SendCommand("PLACE TEXT")
                    dgn.CadInputQueue.SendKeyin(navData(co).line)
                    dgn.CadInputQueue.SendDataPoint(p1, 1)
                End If
            Next

            ' write tracklines
            Select Case navparam.trackplot
                Case "Line"
                    dgn.CadInputQueue.SendReset()
                    dgn.CadInputQueue.SendCommand("PLACE SMARTLINE")
                Case "Cross"
                    dgn.CadInputQueue.SendReset()
                    dgn.CadInputQueue.SendCommand("PLACE LINE")
                Case "Circle"
                    dgn.CadInputQueue.SendReset()
                    dgn.CadInputQueue.SendCommand("PLACE CIRCLE RADIUS")
                    ' For circles, the radius is keyed in once, and every later data point becomes
                    ' the center of a circle of that radius.
                    dgn.CadInputQueue.SendKeyin(navparam.tracksize)
                Case "Depths"
                    dgn.CadInputQueue.SendCommand("PLACE TEXT")
            End Select

            ' Geometry pass over all segments. p1 is the current point, and p2 is left holding
            ' navData(npoints) for the closing step after the loop.
            For cu As Integer = 0 To npoints - 1  'npoints è uno meno del numero di punti poichè altrimenti il ciclo ritorna all'inizio quando legge l'ultimo punto

                p1.X = navData(cu).X            'there are always n-1 lines from n points
                p1.Y = navData(cu).Y

                p2.X = navData(cu + 1).X
                p2.Y = navData(cu + 1).Y

                If navparam.trackz = False Then
                    p1.Z = 0
                    p2.Z = 0
                Else
                    p1.Z = navData(cu).Z
                    p2.Z = navData(cu + 1).Z
                End If

                If navparam.manual = True Then
                    heading = (450 - navparam.angle + 90) * Math.PI / 180
                    angle = 450 - navparam.angle + 90
                Else
                    heading = calcheading(p1, p2)
                    angle = 90 + heading * 180 / Math.PI
                End If

                Select Case navparam.trackplot
                    Case "Line"
                        ' At the first point of a new line, the reset ends the running smartline,
                        ' so lines do not join across survey lines. The following data point then
                        ' starts a new one on the new level.
                        If cu = 0 Then
                            dgn.CadInputQueue.SendReset()
                            dgn.CadInputQueue.SendKeyin("active level " + navData(cu).line)
                        ElseIf navData(cu).line <> navData(cu - 1).line Then
                            dgn.CadInputQueue.SendReset()
                            dgn.CadInputQueue.SendKeyin("active level " + navData(cu).line)
                        End If
                        dgn.CadInputQueue.SendDataPoint(p1, 1)
                    Case "Cross"
                        ' crosscalc derives four points from the center, heading and size. pa-pb
                        ' and pc-pd are placed as two separate PLACE LINE segments, each ended by
                        ' its own reset.
                        crosscalc(p1, heading, pa, pb, pc, pd, navparam.tracksize)
                        If cu = 0 Then
                            dgn.CadInputQueue.SendKeyin("active level " + navData(cu).line)
                        ElseIf navData(cu).line <> navData(cu - 1).line Then
                            dgn.CadInputQueue.SendKeyin("active level " + navData(cu).line)
                        End If
                        dgn.CadInputQueue.SendDataPoint(pa, 1)
                        dgn.CadInputQueue.SendDataPoint(pb, 1)
                        dgn.CadInputQueue.SendReset()
                        dgn.CadInputQueue.SendDataPoint(pc, 1)
                        dgn.CadInputQueue.SendDataPoint(pd, 1)
                        dgn.CadInputQueue.SendReset()

                    Case "Circle"
                        If cu = 0 Then
                            dgn.CadInputQueue.SendKeyin("active level " + navData(cu).line)
                        ElseIf navData(cu).line <> navData(cu - 1).line Then
                            dgn.CadInputQueue.SendKeyin("active level " + navData(cu).line)
                        End If
                        dgn.CadInputQueue.SendDataPoint(p1, 1)
                    Case "Depths"
                        If cu = 0 Then
                            dgn.CadInputQueue.SendKeyin("active level " + navData(cu).line)
                        ElseIf navData(cu).line <> navData(cu - 1).line Then
                            dgn.CadInputQueue.SendKeyin("active level " + navData(cu).line)
                        End If
                        ' Depth mode keys the record's Z as the text and then places it at the
                        ' point.
                        dgn.CadInputQueue.SendKeyin(navData(cu).Z)
                        dgn.CadInputQueue.SendDataPoint(p1, 1)

                End Select

                ' Example: npoints 100 with only the track enabled gives base 1000, so cu = 40
                ' yields (400 / 1000) × 1000 = 400. Progress is reported only when it has grown by
                ' at least 1 since the last report.
                outprog = ((cu * 10) / progresscountbase) * 1000
                If outprog - progresscount >= 1 Then
                    BgwExpDgn.ReportProgress(outprog)
                    progresscount = outprog
                End If

            Next

            ' The loop stopped at npoints - 1, so the last point is still undrawn. p2 and heading
            ' still hold the last segment's values, and the reset closes the open command.
            Select Case navparam.trackplot
                Case "Line" ' last point to complete the line
                    dgn.CadInputQueue.SendDataPoint(p2, 1)
                    dgn.CadInputQueue.SendReset()
                Case "Cross"
                    crosscalc(p2, heading, pa, pb, pc, pd, navparam.tracksize)
                    dgn.CadInputQueue.SendDataPoint(pa, 1)
                    dgn.CadInputQueue.SendDataPoint(pb, 1)
                    dgn.CadInputQueue.SendReset()
                    dgn.CadInputQueue.SendDataPoint(pc, 1)
                    dgn.CadInputQueue.SendDataPoint(pd, 1)
                    dgn.CadInputQueue.SendReset()
                Case "Circle"
                    dgn.CadInputQueue.SendDataPoint(p2, 1)
                    dgn.CadInputQueue.SendReset()
                Case "Depths"
                    dgn.CadInputQueue.SendKeyin(navData(npoints).Z)
                    dgn.CadInputQueue.SendDataPoint(p2, 1)
                    dgn.CadInputQueue.SendReset()
            End Select

            ' The track's share becomes the offset that the label and symbol progress counts start
            ' from.
            progresscounttotal = npoints * 10

        End If

        'Label parameter and disposition chain 
        If navparam.labelenabled Then
            ' The label section switches color, style, weight and text settings to the label
            ' values before any label is placed.
            dgn.CadInputQueue.SendKeyin("active color " & navparam.labelstyle.color)
            dgn.CadInputQueue.SendKeyin("active style " & navparam.labelstyle.style)
            dgn.CadInputQueue.SendKeyin("active weight " & navparam.labelstyle.weight)

            dgn.CadInputQueue.SendKeyin("active txheight " & navparam.labelfont.height)
            dgn.CadInputQueue.SendKeyin("active txwidth " & navparam.labelfont.width)
            dgn.CadInputQueue.SendKeyin("active font " + Chr(34) + navparam.labelfont.font + Chr(34))
            Select Case navparam.labelfont.align
                Case "Left Top"
                    dgn.CadInputQueue.SendKeyin("active txj lt")
                Case "Left Center"
                    dgn.CadInputQueue.SendKeyin("active txj lc")
                Case "Left Bottom"
                    dgn.CadInputQueue.SendKeyin("active txj lb")
                Case "Center Top"
                    dgn.CadInputQueue.SendKeyin("active txj ct")
                Case "Center Center"
                    dgn.CadInputQueue.SendKeyin("active txj cc")
                Case "Center Bottom"
                    dgn.CadInputQueue.SendKeyin("active txj cb")
                Case "Right Top"
                    dgn.CadInputQueue.SendKeyin("active txj rt")
                Case "Right Center"
                    dgn.CadInputQueue.SendKeyin("active txj rc")
                Case "Right Bottom"
                    dgn.CadInputQueue.SendKeyin("active txj rb")
                Case Else
                    dgn.CadInputQueue.SendKeyin("active txj cc")
            End Select

            Dim simbdistance As Double

            If navparam.simbenabled Then
                ' Offset passed to txtpnt. Example: simbsize 4 and label width 2 give (4 / 2 + 2)
                ' / 2 = 2. It stays 0 when symbols are off.
                simbdistance = (navparam.simbsize / 2 + navparam.labelfont.width) / 2
            Else
                simbdistance = 0
            End If

            ' write labelling based on time and adjusted based on dimension of the text
            dgn.CadInputQueue.SendCommand("PLACE TEXT")

            For co = 0 To npoints - 1           'npoints è uno meno del numero di punti poichè altrimenti il ciclo ritorna all'inizio quando legge l'ultimo punto
                p1.X = navData(co).X            'there are always n-1 lines from n points
                p1.Y = navData(co).Y
                p2.X = navData(co + 1).X
                p2.Y = navData(co + 1).Y
                If navparam.labelz = False Then
                    p1.Z = 0
                    p2.Z = 0
                Else
                    p1.Z = navData(co).Z
                    p2.Z = navData(co + 1).Z
                End If

                If navparam.manual = True Then
                    ' Unlike the track section, there is no +90 here. Example: navparam.angle 30
                    ' gives 420 degrees.
                    heading = (450 - navparam.angle) * Math.PI / 180
                    angle = 450 - navparam.angle
                Else
                    ' At a line change the next point belongs to another line. The heading is then
                    ' taken from the previous point to this one instead, except at the first record.
                    If co = 0 OrElse navData(co).line = navData(co + 1).line Then
                        heading = calcheading(p1, p2)
                        angle = heading * 180 / Math.PI
                    Else
                        paa.X = navData(co - 1).X
                        paa.Y = navData(co - 1).Y
                        'might give problem on angle if not enough point before the lines start and/or end
                        heading = calcheading(paa, p1)
                        angle = heading * 180 / Math.PI
                    End If
                End If

                ' The active level changes only at the first record and at each line change, so
                ' every label lands on its own line's level.
                If co = 0 Then
                    dgn.CadInputQueue.SendKeyin("active level " + navData(co).line)
                ElseIf navData(co).line <> navData(co - 1).line Then
                    dgn.CadInputQueue.SendKeyin("active level " + navData(co).line)
                End If

                ' manage conditional parameters to increment the fix
                If co = 0 Then
                    fix = navData(co).fix
                    If fix > 0 Then
                        fixm = fix
                    Else
                        fixm = 0
                        fix = 0
                    End If
                Else
                    fix = navData(co).fix
                    fixm = navData(co - 1).fix
                End If

                ' print the label ( might be easier)
                If navparam.LabelTimeEnabled Then
                    ' The label text is either the record's time, formatted with labeltimefmt, or
                    ' its fix number.
                    timestring = Format(navData(co).time, navparam.labeltimefmt)
                Else
                    timestring = navData(co).fix
                End If
                If fix Mod navparam.labelstep = 0 And fix <> fixm Then
                    'ok to write the text
                    pa = txtpnt(p1, heading, simbdistance, navparam.labelfont.align)

                    dgn.CadInputQueue.SendKeyin("active angle " & angle)
                    dgn.CadInputQueue.SendKeyin(timestring)
                    dgn.CadInputQueue.SendDataPoint(pa, 1)

                End If

                ' The label count is added to the track's offset, so the bar keeps climbing across
                ' sections.
                outprog = (((co * 10) + progresscounttotal) / progresscountbase) * 1000
                If outprog - progresscount >= 1 Then
                    BgwExpDgn.ReportProgress(outprog)
                    progresscount = outprog
                End If
            Next

            ' last point to be written as last
            If navparam.LabelTimeEnabled Then
                timestring = Format(navData(npoints).time, navparam.labeltimefmt)
            Else
                timestring = navData(npoints).fix
            End If
            ' manage conditional parameters to increment the fix
            If npoints = 0 Then
                fix = navData(npoints).fix
                If fix > 0 Then
                    fixm = fix
                Else
                    fixm = 0
                    fix = 0
                End If
            Else
                fix = navData(npoints).fix
                fixm = navData(npoints - 1).fix
            End If

            If fix Mod navparam.labelstep = 0 And fix <> fixm Then
                'ok to write the text
                pb = txtpnt(p2, heading, simbdistance, navparam.labelfont.align)
                dgn.CadInputQueue.SendKeyin("active angle " & angle)
                dgn.CadInputQueue.SendKeyin(timestring)
                dgn.CadInputQueue.SendDataPoint(pb, 1)
            End If

            ' The offset grows by the label share for the symbol section.
            progresscounttotal = progresscounttotal + npoints * 10
        End If

        'simbol parameter and disposition chain
        If navparam.simbenabled Then
            ' The symbol section sets its own color, style and weight, overriding the label
            ' settings.
            dgn.CadInputQueue.SendKeyin("active color " & navparam.simbstyle.color)
            dgn.CadInputQueue.SendKeyin("active style " & navparam.simbstyle.style)
            dgn.CadInputQueue.SendKeyin("active weight " & navparam.simbstyle.weight)

            ' "Cross" uses PLACE LINE with two segments per point. Any other value starts PLACE
            ' CIRCLE RADIUS with radius simbsize / 2, but the loop places circles only for
            ' "Circle".
            If navparam.simbplot = "Cross" Then
                dgn.CadInputQueue.SendCommand("PLACE LINE")
            Else
                dgn.CadInputQueue.SendCommand("PLACE CIRCLE RADIUS")
                dgn.CadInputQueue.SendKeyin(navparam.simbsize / 2)
            End If

            For co = 0 To npoints - 1           'npoints è uno meno del numero di punti poichè altrimenti il ciclo ritorna all'inizio quando legge l'ultimo punto
                p1.X = navData(co).X            'there are always n-1 lines from n points
                p1.Y = navData(co).Y
                p2.X = navData(co + 1).X
                p2.Y = navData(co + 1).Y
                If navparam.simbz = False Then
                    p1.Z = 0
                    p2.Z = 0
                Else
                    p1.Z = navData(co).Z
                    p2.Z = navData(co + 1).Z
                End If

                'heading calcs
                If navparam.manual = True Then
                    heading = (450 - navparam.angle) * Math.PI / 180
                    angle = 450 - navparam.angle
                Else
                    ' This uses the same heading choice as the label loop, so crosses turn with
                    ' the track but take the previous segment's heading at a line change.
                    If co = 0 OrElse navData(co).line = navData(co + 1).line Then
                        heading = calcheading(p1, p2)
                        angle = heading * 180 / Math.PI
                    Else
                        paa.X = navData(co - 1).X
                        paa.Y = navData(co - 1).Y
                        'might give problem on angle if not enough point before the lines start and/or end
                        heading = calcheading(paa, p1)
                        angle = heading * 180 / Math.PI
                    End If
                End If

                If co = 0 Then
                    dgn.CadInputQueue.SendKeyin("active level " + navData(co).line)
                ElseIf navData(co).line <> navData(co - 1).line Then
                    dgn.CadInputQueue.SendKeyin("active level " + navData(co).line)
                End If

                ' manage conditional parameters to increment the fix
                If co = 0 Then
                    ' This uses the same step rule as labels, with simbstep: a symbol only where
                    ' the fix is a multiple of simbstep and has changed.
                    fix = navData(co).fix
                    If fix > 0 Then
                        fixm = fix
                    Else
                        fixm = 0
                        fix = 0
                    End If
                Else
                    fix = navData(co).fix
                    fixm = navData(co - 1).fix
                End If

                ' print the simbol
                If fix Mod navparam.simbstep = 0 And fix <> fixm Then
                    ' transform the point to crosses
                    Select Case navparam.simbplot
                        ' Each cross is two separate line segments, each ended by a reset, so the
                        ' next pair does not connect to this one.
                        Case "Cross"
                            crosscalc(p1, heading, pa, pb, pc, pd, navparam.simbsize)
                            dgn.CadInputQueue.SendDataPoint(pa, 1)
                            dgn.CadInputQueue.SendDataPoint(pb, 1)
                            dgn.CadInputQueue.SendReset()

                            dgn.CadInputQueue.SendDataPoint(pc, 1)
                            dgn.CadInputQueue.SendDataPoint(pd, 1)
                            dgn.CadInputQueue.SendReset()

                        Case "Circle"
                            dgn.CadInputQueue.SendDataPoint(p1, 1)
                    End Select
                End If

                outprog = (((co * 10) + progresscounttotal) / progresscountbase) * 1000
                If outprog - progresscount >= 1 Then
                    BgwExpDgn.ReportProgress(outprog)
                    progresscount = outprog
                End If
            Next

            ' last point to be written as last
            If npoints = 0 Then
                fix = navData(npoints).fix
                If fix > 0 Then
                    fixm = fix
                Else
                    fixm = 0
                    fix = 0
                End If
            Else
                fix = navData(npoints).fix
                fixm = navData(npoints - 1).fix
            End If

            If fix Mod navparam.simbstep = 0 And fix <> fixm Then
                'ok to write the text
                ' transform the point to crosses
                Select Case navparam.simbplot
                    Case "Cross"
                        crosscalc(p2, heading, pa, pb, pc, pd, navparam.simbsize)
                        dgn.CadInputQueue.SendDataPoint(pa, 1)
                        dgn.CadInputQueue.SendDataPoint(pb, 1)
                        dgn.CadInputQueue.SendReset()

                        dgn.CadInputQueue.SendDataPoint(pc, 1)
                        dgn.CadInputQueue.SendDataPoint(pd, 1)
                        dgn.CadInputQueue.SendReset()

                    Case "Circle"
                        dgn.CadInputQueue.SendDataPoint(p2, 1)
                        dgn.CadInputQueue.SendReset()
                End Select

            End If

            progresscounttotal = progresscounttotal + npoints * 10
            ' ProgressChanged shows the outprog field, not the number passed here, so this call
            ' only triggers one more display refresh.
            BgwExpDgn.ReportProgress(progresscounttotal)

        End If ' end of the simbol

    End Sub

    ''' <summary>
    ''' Runs on the UI thread and minimizes MicroStation again. The estimate is linear: elapsed /
    ''' outprog × (1000 - outprog). Example: 30 s elapsed at 250 gives 0.12 s per unit × 750 = 90 s,
    ''' which shows "1 minute". At 300 s it shows CInt(5) = 5 minutes.
    ''' </summary>
    Private Sub BgwExpDgn_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BgwExpDgn.ProgressChanged
        Dim dgnp As Process = Process.GetProcessById(dgn.ProcessID)
        ShowWindow(dgnp.MainWindowHandle, SHOW_WINDOW.SW_FORCEMINIMIZE)

        ' The progress bar's Maximum must cover 1000, since ProgressBar.Value throws outside the
        ' Minimum to Maximum range.
        PgbDGN.Value = outprog
        Dim prgpr As String = FormatPercent(outprog / 1000, 1, TriState.True, TriState.False, TriState.False)
        Dim timeStep As TimeSpan
        timeStep = Now - StartTime
        Dim timeestimated As TimeSpan
        timeestimated = TimeSpan.FromSeconds((timeStep.TotalSeconds / outprog) * (1000 - outprog))

        If timeestimated.TotalSeconds > 120 Then
            prgpr += "   Estimated time remaining: " & CInt(timeestimated.TotalMinutes) & " minutes"
        ElseIf timeestimated.TotalSeconds > 60 Then
            prgpr += "   Estimated time remaining: 1 minute"
        Else
            prgpr += "   Estimated time remaining: less than 1 minute"
        End If
        LbProgText.Text = prgpr

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, whether it finished normally or threw.
    ''' </summary>
    Private Sub BgwExpDgn_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwExpDgn.RunWorkerCompleted
        Dim dgnp As Process = Process.GetProcessById(dgn.ProcessID)
        ShowWindow(dgnp.MainWindowHandle, SHOW_WINDOW.SW_FORCEMINIMIZE)

        ' Completion forces the bar to 100%, whatever the last reported step was; a worker that
        ' threw is reported instead.
        If e.Error Is Nothing Then
            PgbDGN.Value = 1000
            LbProgText.Text = "100.0%   Estimated time remaining: Completed"
        Else
            LbProgText.Text = "Export failed"
        End If

        'exit dgn
        dgn.ActiveDesignFile.Close()
        dgn.Quit()
        dgn = Nothing

        ' All buttons come back, including OK, which first becomes usable here after an export.
        BtBrowseDgn.Enabled = True
        BtOpenDgn.Enabled = True
        BtWriteDgn.Enabled = True
        BtOK.Enabled = True

        ' IsClosable is reset before the error box is shown, so the form can be closed after a
        ' failed run.
        IsClosable = True
        If e.Error IsNot Nothing Then MessageBox.Show(e.Error.Message, "Export to DGN", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

End Class

''' <summary>
''' Filters the records copied from frmMain.navinput and hands the result back to frmMain.navsmooth.
''' On load the form copies the input into raw and proc. Apply restores proc from raw and starts
''' BGWfilters, whose DoWork passes proc through the checked filters in a fixed order: despikeXY,
''' despikeZ, smoothXY, smoothZ. Each filter works line by line, where a line is a run of
''' consecutive records sharing the same line value. The filters share totalprog, stepprog and
''' progperc to drive one progress bar across all their steps, and OK becomes available only after a
''' run completes with every status true.
''' </summary>
Public Class frmSmooth
    ''' <summary>
    ''' Result of each of the four filters in the last run; a filter left unchecked counts as true.
    ''' </summary>
    Public status1 As Boolean = False, status2 As Boolean = False, status3 As Boolean = False, status4 As Boolean = False
    ''' <summary>
    ''' Set in DoWork when all four statuses are true; RunWorkerCompleted enables OK only when it is
    ''' true.
    ''' </summary>
    Public progOK As Boolean = False
    ''' <summary>
    ''' Filled on Load with the same copy of the input as raw.
    ''' </summary>
    Public navtmp(0) As navevent
    ''' <summary>
    ''' Copy of frmMain.navinput taken on Load; each Apply restores proc from it.
    ''' </summary>
    Public raw(0) As navevent
    ''' <summary>
    ''' Working array that the filters read and write in place; OK copies it into frmMain.navsmooth.
    ''' </summary>
    Public proc(0) As navevent
    ''' <summary>
    ''' Sum of the steps for all checked filters, set by Apply: navpoints for each despike filter
    ''' and navpoints times the iteration count for each smoothing filter. It is the divisor of
    ''' every progress percentage.
    ''' </summary>
    Public totalprog As Integer = 0
    ''' <summary>
    ''' Index of the record being processed, written by the filters on the worker thread.
    ''' </summary>
    Public progpoint As Integer = 0
    ''' <summary>
    ''' Last percentage sent to the bar. A filter reports only when its new percentage is exactly
    ''' one above this value.
    ''' </summary>
    Public progperc As Integer = 0
    ''' <summary>
    ''' Steps already finished by earlier filters (and smoothing passes) in the same run. It is added
    ''' to the point index so the bar carries on from where the previous step stopped instead of
    ''' starting again at 0.
    ''' </summary>
    Public stepprog As Integer = 0
    ''' <summary>
    ''' Highest record index, not a count: the arrays run from 0 to navpoints. It is read again on
    ''' Load because this initialiser runs when the form object is created.
    ''' </summary>
    Public navpoints As Integer = frmMain.npoints


    Private Sub frmSmooth_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The check boxes are cleared before the buttons are disabled, so a CheckedChanged raised
        ' by clearing them cannot leave Apply enabled.
        CBxyspike.Checked = False
        CBzspike.Checked = False
        CBxysmooth.Checked = False
        CBzsmooth.Checked = False
        OK_Button.Enabled = False
        BTapply.Enabled = False
        navpoints = frmMain.npoints
        ' ReDim with upper bound navpoints gives navpoints + 1 slots, matching the 0..navpoints
        ' loop below.
        ReDim navtmp(navpoints), raw(navpoints), proc(navpoints)
        For i = 0 To navpoints
            raw(i) = frmMain.navinput(i)
            navtmp(i) = raw(i)
            proc(i) = raw(i)
        Next
        ' The colour swatch shows the entry of frmMain.arrRGB selected by NumColor.
        PBcol.BackColor = frmMain.arrRGB(NumColor.Value)
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Copies the whole filtered array back to frmMain and marks the filter step done there
        ' before closing with OK.
        frmMain.filterOK = True
        For i = 0 To navpoints
            frmMain.navsmooth(i) = proc(i)
        Next
        frmMain.PB4.Image = My.Resources.statustrue
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub NumColor_ValueChanged(sender As Object, e As EventArgs) Handles NumColor.ValueChanged
        PBcol.BackColor = frmMain.arrRGB(NumColor.Value)
        ' A colour change alone makes the current result acceptable without running the filters
        ' again, but not while a change to the filter choice is still waiting for Apply.
        If BTapply.Enabled = False Then
            OK_Button.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Any change to the filter choice makes the last result stale, so Apply must run again before
    ''' OK is allowed.
    ''' </summary>
    Private Sub CBxyspike_CheckedChanged(sender As Object, e As EventArgs) Handles CBxyspike.CheckedChanged
        BTapply.Enabled = True
        OK_Button.Enabled = False
    End Sub

    ''' <summary>
    ''' Same rule as for CBxyspike.
    ''' </summary>
    Private Sub CBzspike_CheckedChanged(sender As Object, e As EventArgs) Handles CBzspike.CheckedChanged
        BTapply.Enabled = True
        OK_Button.Enabled = False
    End Sub

    Private Sub CBxysmooth_CheckedChanged(sender As Object, e As EventArgs) Handles CBxysmooth.CheckedChanged
        BTapply.Enabled = True
        OK_Button.Enabled = False
    End Sub

    Private Sub CBzsmooth_CheckedChanged(sender As Object, e As EventArgs) Handles CBzsmooth.CheckedChanged
        BTapply.Enabled = True
        OK_Button.Enabled = False
    End Sub

    Private Sub BTapply_Click(sender As Object, e As EventArgs) Handles BTapply.Click
        ' Calling RunWorkerAsync while the worker is still running throws
        ' InvalidOperationException, so a click during a run is ignored.
        If BGWfilters.IsBusy Then Exit Sub
        ' Each Apply filters the input afresh with the filters now selected.
        For i = 0 To navpoints
            proc(i) = raw(i)
        Next
        ' The progress counters restart from zero for each run.
        totalprog = 0
        stepprog = 0
        progperc = 0
        If CBxyspike.Checked = True Then
            totalprog = totalprog + navpoints
        End If
        If CBzspike.Checked = True Then
            totalprog = totalprog + navpoints
        End If
        If CBxysmooth.Checked = True Then
            ' Smoothing passes over each line once per iteration, so its step count scales with
            ' the iteration count. Example: navpoints 1000, both despike filters, and XY smoothing
            ' with 3 iterations give 1000 + 1000 + 3000 = 5000.
            totalprog = totalprog + (navpoints * CInt(NumIter1.Value))
        End If
        If CBzsmooth.Checked = True Then
            totalprog = totalprog + (navpoints * CInt(NumIter2.Value))
        End If
        ' Filtering runs on the background worker; the completion handler decides whether OK
        ' becomes available.
        BGWfilters.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Each checked filter rewrites proc in place, so spikes are removed
    ''' before smoothing, and XY is handled before Z in each pair.
    ''' </summary>
    Private Sub BGWfilters_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGWfilters.DoWork
        If CBxyspike.Checked = True Then
            ' proc is passed as both the source and the target, so values replaced earlier in a
            ' line are read again by the windows of later points in that line.
            status1 = despikeXY(proc, proc, NumTol1.Value, NumRad1.Value, navpoints)
        Else
            status1 = True
        End If
        If CBzspike.Checked = True Then
            status2 = despikeZ(proc, proc, NumTol2.Value, NumRad2.Value, navpoints)
        Else
            status2 = True
        End If
        If CBxysmooth.Checked = True Then
            status3 = smoothXY(proc, proc, NumIter1.Value, NumRad3.Value, navpoints)
        Else
            status3 = True
        End If
        If CBzsmooth.Checked = True Then
            status4 = smoothZ(proc, proc, NumIter2.Value, NumRad4.Value, navpoints)
        Else
            status4 = True
        End If
        ' Each filter shown returns True once it finishes.
        If status1 And status2 And status3 And status4 Then
            progOK = True
        End If
    End Sub

    Private Sub BGWfilters_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles _
        BGWfilters.ProgressChanged
        ' Shows the shared progperc field, which the worker may have moved on by the time this
        ' handler runs.
        PgBspike.Value = progperc
    End Sub

    Private Sub BGWfilters_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGWfilters.RunWorkerCompleted
        ' The bar is reset after every run; Apply is disabled and OK enabled only when progOK is
        ' true.
        PgBspike.Value = 0
        If progOK = True Then
            BTapply.Enabled = False
            OK_Button.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Replaces X and Y values that do not follow the local trend of their line. For each point,
    ''' the expected step is the mean difference over a window of range + 1 records beside it. The
    ''' point is kept if its step from the previous record falls in that step widened by the
    ''' fraction tollerance; otherwise it becomes the previous value plus the expected step. When
    ''' done, the function adds navpoints to stepprog.
    ''' </summary>
    Public Function despikeXY(ByVal raw() As navevent, ByRef proc() As navevent, _
                            ByVal tollerance As Double, ByVal range As Integer, ByVal navpoints As Integer) As Boolean

        Dim pntX0, pntY0, pntX1, pntY1 As Double
        ' The forward (P) and backward (N) windows hold range + 1 values each, at indices
        ' 0..range.
        Dim pntdiffP(range) As Double, pntdiffN(range) As Double
        Dim pntBegin As Integer, pntEnd As Integer, pntRange As Integer
        Dim linetrend As Double
        Dim pntUplimX As Double, pntUplimY As Double, pntLolimX As Double, pntLolimY As Double
        Dim lastpoint As Integer = 0

        For k = 0 To navpoints
            ' A line ends at k when k is the last record or the next belongs to another line. lastpoint is the
            ' first index of the current line.
            If k = navpoints OrElse raw(k).line <> raw(k + 1).line Then
                ' pntRange is the number of steps in the line, one less than its record count.
                ' Example: records 5..12 of one line give pntRange 7.
                pntEnd = k
                pntRange = pntEnd - lastpoint
                ' j starts at 1, so the first record of each line is never changed; it serves as
                ' the starting reference.
                For j = 1 To pntRange
                    progpoint = j + lastpoint
                    ' Example: totalprog 2000, stepprog 1000 and progpoint 15 give ceiling(50.75)
                    ' = 51.
                    Dim proprc As Integer = CInt(Math.Ceiling((progpoint + stepprog) / totalprog * 100))
                    ' Only a rise of exactly one is reported. A larger jump leaves progperc
                    ' unchanged, and later points are compared against that older value.
                    If proprc - progperc = 1 Then
                        progperc = proprc
                        BGWfilters.ReportProgress(progperc)
                    End If


                    ' The window depends on j: only the forward window near the line start, only
                    ' the backward window near its end, and both in between. The tests run in this
                    ' order, so in lines shorter than twice range the forward case wins. Example:
                    ' range 3 and pntRange 10 give forward for j 1..3, backward for j 7..10, and
                    ' both for j 4..6.
                    If j <= range Then
                        For ja = 0 To range
                            ' The forward window starts at the previous record (ja = 0) and runs
                            ' range steps ahead, so the point under test sits at ja = 1 and its
                            ' own step enters the trend.
                            pntBegin = lastpoint + j - 1 + ja
                            pntdiffP(ja) = raw(pntBegin).X
                        Next
                        linetrend = trend(pntdiffP, range)
                        ' The band runs from |t|(1 - tollerance) to |t|(1 + tollerance), mirrored
                        ' below zero for a falling trend, so for tollerance below 1 the allowed
                        ' step keeps the sign of the trend.
                        If linetrend >= 0 Then
                            pntLolimX = Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance
                            pntUplimX = Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance
                        Else
                            pntLolimX = -(Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance)
                            pntUplimX = -(Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance)
                        End If

                        ' Comparisons here are strict. Example: previous X 10, trend 2 and
                        ' tollerance 0.5 give the open band (11, 13), so an X of 20 falls outside
                        ' and becomes 12. With a trend of exactly 0 the band is empty, and the
                        ' point is set to the previous value.
                        If raw(progpoint).X > pntdiffP(0) + pntLolimX And raw(progpoint).X < pntdiffP(0) + pntUplimX Then
                            proc(progpoint).X = raw(progpoint).X
                        Else

                            proc(progpoint).X = pntdiffP(0) + linetrend
                        End If

                        ' The same test is repeated for Y with a fresh forward window.
                        For ja = 0 To range
                            pntBegin = lastpoint + j - 1 + ja
                            pntdiffP(ja) = raw(pntBegin).Y
                        Next
                        linetrend = trend(pntdiffP, range)
                        If linetrend >= 0 Then
                            pntLolimY = Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance
                            pntUplimY = Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance
                        Else
                            pntLolimY = -(Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance)
                            pntUplimY = -(Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance)
                        End If
                        If raw(progpoint).Y > pntdiffP(0) + pntLolimY And raw(progpoint).Y < pntdiffP(0) + pntUplimY Then
                            proc(progpoint).Y = raw(progpoint).Y
                        Else
                            proc(progpoint).Y = pntdiffP(0) + linetrend
                        End If
                    ElseIf j >= (pntRange - range) Then
                        ' The backward window runs back from the previous point, so its trend is
                        ' negated to give the step forward.
                        For ja = 0 To range
                            ' The backward window also starts at the previous record but runs away
                            ' from the point, so the point under test is not part of it.
                            pntBegin = lastpoint + j - 1 - ja
                            pntdiffN(ja) = raw(pntBegin).X
                        Next
                        linetrend = -trend(pntdiffN, range)

                        If linetrend >= 0 Then
                            pntLolimX = Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance
                            pntUplimX = Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance
                        Else
                            pntLolimX = -(Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance)
                            pntUplimX = -(Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance)
                        End If

                        ' As in the forward case, the test is strict and a rejected value becomes
                        ' the previous value plus the trend.
                        If raw(progpoint).X > pntdiffN(0) + pntLolimX And raw(progpoint).X < pntdiffN(0) + pntUplimX Then
                            proc(progpoint).X = raw(progpoint).X
                        Else
                            proc(progpoint).X = pntdiffN(0) + linetrend
                        End If

                        For ja = 0 To range
                            pntBegin = lastpoint + j - 1 - ja
                            pntdiffN(ja) = raw(pntBegin).Y
                        Next
                        linetrend = -trend(pntdiffN, range)

                        If linetrend >= 0 Then
                            pntLolimY = Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance
                            pntUplimY = Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance
                        Else
                            pntLolimY = -(Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance)
                            pntUplimY = -(Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance)
                        End If
                        If raw(progpoint).Y > pntdiffN(0) + pntLolimY And raw(progpoint).Y < pntdiffN(0) + pntUplimY Then
                            proc(progpoint).Y = raw(progpoint).Y
                        Else
                            proc(progpoint).Y = pntdiffN(0) + linetrend
                        End If
                    Else
                        ' Both windows start at the record before the point, so pntdiffP(0) and
                        ' pntdiffN(0) hold the same value.
                        For ja = 0 To range
                            pntBegin = lastpoint + j - 1 + ja
                            pntdiffP(ja) = raw(pntBegin).X
                        Next

                        For ja = 0 To range
                            pntBegin = lastpoint + j - 1 - ja
                            pntdiffN(ja) = raw(pntBegin).X
                        Next

                        ' pntX0 is the forward step and pntX1 the backward step, negated so both
                        ' run in the direction of travel. In this branch pntLolimX/pntUplimX hold
                        ' the forward band and pntLolimY/pntUplimY the backward band, both for
                        ' this X test and for the Y test below.
                        pntX0 = trend(pntdiffP, range)
                        pntX1 = -trend(pntdiffN, range)
                        If pntX0 >= 0 Then
                            pntLolimX = Math.Abs(pntX0) - Math.Abs(pntX0) * tollerance
                            pntUplimX = Math.Abs(pntX0) + Math.Abs(pntX0) * tollerance
                        Else
                            pntLolimX = -(Math.Abs(pntX0) + Math.Abs(pntX0) * tollerance)
                            pntUplimX = -(Math.Abs(pntX0) - Math.Abs(pntX0) * tollerance)
                        End If
                        If pntX1 >= 0 Then
                            pntLolimY = Math.Abs(pntX1) - Math.Abs(pntX1) * tollerance
                            pntUplimY = Math.Abs(pntX1) + Math.Abs(pntX1) * tollerance
                        Else
                            pntLolimY = -(Math.Abs(pntX1) + Math.Abs(pntX1) * tollerance)
                            pntUplimY = -(Math.Abs(pntX1) - Math.Abs(pntX1) * tollerance)
                        End If

                        ' This test is inclusive: the value is kept if it fits either band, and
                        ' only a point outside both is replaced.
                        If raw(progpoint).X >= pntdiffP(0) + pntLolimX And raw(progpoint).X <= pntdiffP(0) + pntUplimX Then
                            proc(progpoint).X = raw(progpoint).X
                        ElseIf raw(progpoint).X >= pntdiffN(0) + pntLolimY And raw(progpoint).X <= pntdiffN(0) + pntUplimY Then
                            proc(progpoint).X = raw(progpoint).X
                        Else
                            ' Because both references are the previous record, this is the
                            ' previous value plus the mean of the two steps. Example: previous 10,
                            ' forward step 2 and backward step 4 give 13.
                            proc(progpoint).X = (pntdiffP(0) + pntX0 + (pntdiffN(0) + pntX1)) / 2
                        End If
                        For ja = 0 To range
                            pntBegin = lastpoint + j - 1 + ja
                            pntdiffP(ja) = raw(pntBegin).Y
                        Next

                        For ja = 0 To range
                            pntBegin = lastpoint + j - 1 - ja
                            pntdiffN(ja) = raw(pntBegin).Y
                        Next

                        ' Y repeats the X test, reusing the limit variables in the same way.
                        pntY0 = trend(pntdiffP, range)
                        pntY1 = -trend(pntdiffN, range)
                        If pntY0 >= 0 Then
                            pntLolimX = Math.Abs(pntY0) - Math.Abs(pntY0) * tollerance
                            pntUplimX = Math.Abs(pntY0) + Math.Abs(pntY0) * tollerance
                        Else
                            pntLolimX = -(Math.Abs(pntY0) + Math.Abs(pntY0) * tollerance)
                            pntUplimX = -(Math.Abs(pntY0) - Math.Abs(pntY0) * tollerance)
                        End If
                        If pntY1 >= 0 Then
                            pntLolimY = Math.Abs(pntY1) - Math.Abs(pntY1) * tollerance
                            pntUplimY = Math.Abs(pntY1) + Math.Abs(pntY1) * tollerance
                        Else
                            pntLolimY = -(Math.Abs(pntY1) + Math.Abs(pntY1) * tollerance)
                            pntUplimY = -(Math.Abs(pntY1) - Math.Abs(pntY1) * tollerance)
                        End If

                        If raw(progpoint).Y >= pntdiffP(0) + pntLolimX And raw(progpoint).Y <= pntdiffP(0) + pntUplimX Then
                            proc(progpoint).Y = raw(progpoint).Y
                        ElseIf raw(progpoint).Y >= pntdiffN(0) + pntLolimY And raw(progpoint).Y <= pntdiffN(0) + pntUplimY Then
                            proc(progpoint).Y = raw(progpoint).Y
                        Else
                            proc(progpoint).Y = (pntdiffP(0) + pntY0 + (pntdiffN(0) + pntY1)) / 2
                        End If
                    End If
                Next
                ' The next line begins right after this line's last record.
                lastpoint = k + 1
            End If
        Next

        ' Moves the shared progress base forward by the navpoints that totalprog counts for this
        ' filter.
        stepprog = stepprog + navpoints
        Return True

    End Function

    ''' <summary>
    ''' Same scheme as despikeXY, applied to Z alone. Difference: all comparisons are inclusive.
    ''' </summary>
    Public Function despikeZ(ByVal raw() As navevent, ByRef proc() As navevent, _
                        ByVal tollerance As Double, ByVal range As Integer, ByVal navpoints As Integer) As Boolean

        Dim pntZ0, pntZ1 As Double
        Dim pntdiffP(range) As Double, pntdiffN(range) As Double
        Dim pntBegin As Integer, pntEnd As Integer, pntRange As Integer
        Dim linetrend As Double
        Dim pntUplimZ As Double, pntLolimZ As Double
        Dim pntUplimZ1 As Double, pntLolimZ1 As Double
        Dim lastpoint As Integer = 0


        For k = 0 To navpoints
            ' Line boundaries are found as in despikeXY; OrElse keeps raw(k + 1) from being read
            ' past the last record.
            If k = navpoints OrElse raw(k).line <> raw(k + 1).line Then
                pntEnd = k
                pntRange = pntEnd - lastpoint
                For j = 1 To pntRange
                    progpoint = j + lastpoint
                    Dim proprc As Integer = CInt(Math.Ceiling((progpoint + stepprog) / totalprog * 100))
                    If proprc - progperc = 1 Then
                        progperc = proprc
                        BGWfilters.ReportProgress(progperc)
                    End If


                    ' Same window choice as despikeXY: forward for j up to range, backward near
                    ' the line end, and both in between.
                    If j <= range Then
                        For ja = 0 To range
                            pntBegin = lastpoint + j - 1 + ja
                            pntdiffP(ja) = raw(pntBegin).Z
                        Next
                        linetrend = trend(pntdiffP, range)
                        If linetrend >= 0 Then
                            pntLolimZ = Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance
                            pntUplimZ = Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance
                        Else
                            pntLolimZ = -(Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance)
                            pntUplimZ = -(Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance)
                        End If

                        ' Example: previous Z 5, trend -1 and tollerance 0.2 give limits -1.2 and
                        ' -0.8, so a Z from 3.8 to 4.2 is kept and anything else becomes 4.
                        If raw(progpoint).Z >= pntdiffP(0) + pntLolimZ And raw(progpoint).Z <= pntdiffP(0) + pntUplimZ Then
                            proc(progpoint).Z = raw(progpoint).Z
                        Else

                            proc(progpoint).Z = pntdiffP(0) + linetrend
                        End If

                    ElseIf j >= (pntRange - range) Then
                        For ja = 0 To range
                            pntBegin = lastpoint + j - 1 - ja
                            pntdiffN(ja) = raw(pntBegin).Z
                        Next
                        linetrend = -trend(pntdiffN, range)
                        If linetrend >= 0 Then
                            pntLolimZ = Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance
                            pntUplimZ = Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance
                        Else
                            pntLolimZ = -(Math.Abs(linetrend) + Math.Abs(linetrend) * tollerance)
                            pntUplimZ = -(Math.Abs(linetrend) - Math.Abs(linetrend) * tollerance)
                        End If

                        If raw(progpoint).Z >= pntdiffN(0) + pntLolimZ And raw(progpoint).Z <= pntdiffN(0) + pntUplimZ Then
                            proc(progpoint).Z = raw(progpoint).Z
                        Else
                            proc(progpoint).Z = pntdiffN(0) + linetrend
                        End If

                    Else
                        For ja = 0 To range
                            pntBegin = lastpoint + j - 1 + ja
                            pntdiffP(ja) = raw(pntBegin).Z
                        Next

                        For ja = 0 To range
                            pntBegin = lastpoint + j - 1 - ja
                            pntdiffN(ja) = raw(pntBegin).Z
                        Next

                        ' pntLolimZ1/pntUplimZ1 hold the backward band, so both bands are
                        ' available for the test below.
                        pntZ0 = trend(pntdiffP, range)
                        pntZ1 = -trend(pntdiffN, range)
                        If pntZ0 >= 0 Then
                            pntLolimZ = Math.Abs(pntZ0) - Math.Abs(pntZ0) * tollerance
                            pntUplimZ = Math.Abs(pntZ0) + Math.Abs(pntZ0) * tollerance
                        Else
                            pntLolimZ = -(Math.Abs(pntZ0) + Math.Abs(pntZ0) * tollerance)
                            pntUplimZ = -(Math.Abs(pntZ0) - Math.Abs(pntZ0) * tollerance)
                        End If
                        If pntZ1 >= 0 Then
                            pntLolimZ1 = Math.Abs(pntZ1) - Math.Abs(pntZ1) * tollerance
                            pntUplimZ1 = Math.Abs(pntZ1) + Math.Abs(pntZ1) * tollerance
                        Else
                            pntLolimZ1 = -(Math.Abs(pntZ1) + Math.Abs(pntZ1) * tollerance)
                            pntUplimZ1 = -(Math.Abs(pntZ1) - Math.Abs(pntZ1) * tollerance)
                        End If

                        If raw(progpoint).Z >= pntdiffP(0) + pntLolimZ And raw(progpoint).Z <= pntdiffP(0) + pntUplimZ Then
                            proc(progpoint).Z = raw(progpoint).Z
                        ElseIf raw(progpoint).Z >= pntdiffN(0) + pntLolimZ1 And raw(progpoint).Z <= pntdiffN(0) + pntUplimZ1 Then
                            proc(progpoint).Z = raw(progpoint).Z
                        Else
                            ' Equals the previous Z plus the mean of the forward and backward
                            ' steps, since both windows start at the previous record.
                            proc(progpoint).Z = (pntdiffP(0) + pntZ0 + (pntdiffN(0) + pntZ1)) / 2
                        End If
                    End If
                Next
                lastpoint = k + 1
            End If
        Next
        ' stepprog grows by navpoints, as counted for this filter in totalprog.
        stepprog = stepprog + navpoints
        Return True

    End Function

    ''' <summary>
    ''' Centred moving average of X and Y within each line, repeated iteration times. The half-width
    ''' is range in the middle of a line and shrinks near its ends. Each pass reads the previous
    ''' pass's values from proc, writes new ones into tmpP, and then copies tmpP back into proc.
    ''' </summary>
    Public Function smoothXY(ByVal raw() As navevent, ByRef proc() As navevent, _
                         ByVal iteration As Integer, ByVal range As Integer, ByVal navpoints As Integer) As Boolean

        Dim idx0, idx1, start, limit As Integer
        ' tmpP receives the new values of the current pass, so points later in the pass still
        ' average over the old ones.
        Dim tmpP(navpoints) As navevent
        ' Holds up to 2 * range + 1 window values; avg reads only indices 0..2w for half-width w.
        Dim diffpX(range * 2 + 1) As Double, diffpY(range * 2 + 1) As Double

        ' In DoWork raw and proc are the same array, so this starts from the output of the despike
        ' filters.
        For i = 0 To navpoints
            tmpP(i) = raw(i)
            proc(i) = tmpP(i)
        Next

        Dim lastpoint As Integer = 0
        For j = 0 To navpoints
            If j = navpoints OrElse raw(j).line <> raw(j + 1).line Then
                limit = j
                ' start is the last offset in the line, one less than its record count.
                start = limit - lastpoint
                For h = 1 To iteration
                    ' i runs only to start - 1, so the last record of the line is never averaged.
                    ' The first record (i = 0) gets a window of just itself and stays unchanged.
                    For i = 0 To start - 1
                        progpoint = i + lastpoint
                        ' Progress here uses the offset i within the line rather than progpoint;
                        ' stepprog supplies the base for earlier lines and passes.
                        Dim proprc As Integer = CInt(Math.Ceiling((i + stepprog) / totalprog * 100))
                        If proprc - progperc = 1 Then
                            ' Keeps the value within the bar's 0..100 range. Here stepprog grows
                            ' by the line's steps for every line and every iteration.
                            If proprc > 100 Then proprc = 100
                            progperc = proprc
                            BGWfilters.ReportProgress(progperc)
                        End If

                        ' The half-width is i near the start, start - i near the end, and range
                        ' otherwise, tested in this order. Example: range 2 and start 10 give
                        ' widths 0 and 1 for i 0 and 1, width 2 for i 2..8, and width 1 for i 9.
                        If i < range Then
                            ' Fills diffpX(0..2i) with the records from progpoint - i to progpoint
                            ' + i, so the window begins at the line's first record.
                            For z = 0 To i
                                idx0 = progpoint + z
                                idx1 = progpoint - z
                                diffpX(i + z) = proc(idx0).X
                                diffpX(i - z) = proc(idx1).X
                                diffpY(i + z) = proc(idx0).Y
                                diffpY(i - z) = proc(idx1).Y
                            Next
                            ' avg divides by 2i + 1, the number of values filled.
                            tmpP(progpoint).X = avg(diffpX, i * 2)
                            tmpP(progpoint).Y = avg(diffpY, i * 2)
                        ElseIf i > start - range Then
                            ' The window ends exactly at the line's last record, at offset start.
                            For z = 0 To start - i
                                idx0 = progpoint + z
                                idx1 = progpoint - z
                                diffpX(start - i + z) = proc(idx0).X
                                diffpX(start - i - z) = proc(idx1).X
                                diffpY(start - i + z) = proc(idx0).Y
                                diffpY(start - i - z) = proc(idx1).Y
                            Next
                            tmpP(progpoint).X = avg(diffpX, (start - i) * 2)
                            tmpP(progpoint).Y = avg(diffpY, (start - i) * 2)
                        Else
                            ' Full window from progpoint - range to progpoint + range; because of
                            ' the test order, it stays inside the line.
                            For z = 0 To range
                                idx0 = progpoint + z
                                idx1 = progpoint - z
                                diffpX(range + z) = proc(idx0).X
                                diffpX(range - z) = proc(idx1).X
                                diffpY(range + z) = proc(idx0).Y
                                diffpY(range - z) = proc(idx1).Y
                            Next
                            tmpP(progpoint).X = avg(diffpX, range * 2)
                            tmpP(progpoint).Y = avg(diffpY, range * 2)
                        End If
                    Next
                    ' Counts this pass over the line toward the progress base.
                    stepprog = stepprog + start

                    ' Copies the whole array, not just this line, so proc enters the next pass
                    ' holding every smoothed value so far.
                    For i = 0 To navpoints
                        proc(i) = tmpP(i)
                    Next
                Next
                lastpoint = j + 1
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same window scheme as smoothXY, applied to Z alone, with one difference in where values are
    ''' read.
    ''' </summary>
    Public Function smoothZ(ByVal raw() As navevent, ByRef proc() As navevent, _
                         ByVal iteration As Integer, ByVal range As Integer, ByVal navpoints As Integer) As Boolean

        Dim idx0, idx1, start, limit As Integer
        Dim tmpP(navpoints) As navevent
        Dim diffpZ(range * 2 + 1) As Double

        For i = 0 To navpoints
            tmpP(i) = raw(i)
            proc(i) = tmpP(i)
        Next

        Dim lastpoint As Integer = 0
        For j = 0 To navpoints
            If j = navpoints OrElse raw(j).line <> raw(j + 1).line Then
                limit = j
                start = limit - lastpoint
                For h = 1 To iteration
                    For i = 0 To start - 1
                        progpoint = i + lastpoint
                        Dim proprc As Integer = CInt(Math.Ceiling((i + stepprog) / totalprog * 100))
                        If proprc - progperc = 1 Then
                            If proprc > 100 Then proprc = 100
                            progperc = proprc
                            BGWfilters.ReportProgress(progperc)
                        End If

                        If i < range Then
                            For z = 0 To i
                                idx0 = progpoint + z
                                idx1 = progpoint - z
                                ' Values are read from tmpP, which this pass is already updating,
                                ' so points behind the current one enter its average already
                                ' smoothed; smoothXY reads from proc instead.
                                diffpZ(i + z) = tmpP(idx0).Z
                                diffpZ(i - z) = tmpP(idx1).Z
                            Next
                            tmpP(progpoint).Z = avg(diffpZ, i * 2)
                        ElseIf i > start - range Then
                            For z = 0 To start - i
                                idx0 = progpoint + z
                                idx1 = progpoint - z
                                diffpZ(start - i + z) = tmpP(idx0).Z
                                diffpZ(start - i - z) = tmpP(idx1).Z
                            Next
                            tmpP(progpoint).Z = avg(diffpZ, (start - i) * 2)
                        Else
                            For z = 0 To range
                                idx0 = progpoint + z
                                idx1 = progpoint - z
                                diffpZ(range + z) = tmpP(idx0).Z
                                diffpZ(range - z) = tmpP(idx1).Z
                            Next
                            tmpP(progpoint).Z = avg(diffpZ, range * 2)
                        End If

                    Next
                    ' Progress counting and the copy back into proc follow smoothXY.
                    stepprog = stepprog + start
                    For i = 0 To navpoints
                        proc(i) = tmpP(i)
                    Next
                Next
                lastpoint = j + 1
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Mean of data(0..arrSize). arrSize is the last index, so arrSize + 1 values are summed.
    ''' Example: data {1, 2, 6} with arrSize 2 gives 9 / 3 = 3.
    ''' </summary>
    Public Function avg(ByVal data() As Double, ByVal arrSize As Integer) As Double
        Dim sum As Double = 0
        For i = 0 To arrSize
            sum = sum + data(i)
        Next
        sum = sum / (arrSize + 1)
        Return sum
    End Function

    ''' <summary>
    ''' Mean of the successive differences of data(0..arrSize), which reduces to (data(arrSize) -
    ''' data(0)) / arrSize. Example: {10, 12, 15, 16} with arrSize 3 gives differences 2, 3 and 1,
    ''' and a trend of 2.
    ''' </summary>
    Public Function trend(ByVal data() As Double, ByVal arrSize As Integer) As Double
        ' Holds arrSize differences. With arrSize 0 there are none and avg divides 0 by 0, so a
        ' range of 0 yields NaN.
        Dim trenddiff(arrSize - 1) As Double
        For i = 0 To (arrSize - 1)
            trenddiff(i) = data(i + 1) - data(i)
        Next
        trend = avg(trenddiff, arrSize - 1)
    End Function


End Class

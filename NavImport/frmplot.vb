''' <summary>
''' A dialog for editing a plot style held in TempParam, together with the colour table ColTbl whose
''' entries are picked by the numeric colour controls. UpdateForm pushes every TempParam field into
''' the controls and UpdateParam pulls them all back. Between those calls, several change handlers
''' write single fields straight into TempParam and repaint the colour swatches from ColTbl.
''' Settings can be saved and loaded either as .navcfg files through LoadConfX/SaveConfX, or as the
''' older .conf format, which holds one line per control in a fixed order. The caller must set
''' TempParam, ColTbl, IsZAvail, IsTimeAvail and RefPath before showing the form, because Load reads
''' them all.
''' </summary>
Public Class frmplot
    Public TempParam As plotstyle
    ''' <summary>
    ''' Read at load time and by the track enable handler to decide whether the track "no z"
    ''' checkbox can be used; the label and symbol handlers test frmMain.parsemod.Z instead.
    ''' </summary>
    Public IsZAvail As Boolean
    Public IsTimeAvail As Boolean
    ''' <summary>
    ''' Indexed directly by NTcolor, NLcolor and NScolor values, so it needs an entry for every
    ''' value those controls can take, or the swatch refresh throws.
    ''' </summary>
    Public ColTbl() As Color
    ''' <summary>
    ''' Starting folder for both file dialogs; when the folder does not exist the dialogs open on
    ''' the Desktop instead.
    ''' </summary>
    Public RefPath As String


    Private Sub frmplot_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.MoonStar1
        Dim ff As FontFamily
        ' The font lists must be filled before UpdateForm, which looks fonts up by name with
        ' IndexOf and falls back to the first family when a name is not found.
        For Each ff In FontFamily.Families
            CBTfont.Items.Add(ff.Name)
            CBLfont.Items.Add(ff.Name)
        Next
        ' Setting the controls here fires their CheckedChanged and ValueChanged handlers, which
        ' enable sections and index ColTbl, so ColTbl must already be assigned.
        UpdateForm(TempParam)
        ' These run after UpdateForm so the availability flags have the last word over the enabled
        ' state the CheckedChanged handlers just set.
        If IsTimeAvail = True Then CBtime.Enabled = True : BTimeFmt.Enabled = True Else CBtime.Enabled = False : BTimeFmt.Enabled = False
        If IsZAvail Then CBTnoz.Enabled = True : CBLnoz.Enabled = True : CBSnoz.Enabled = True Else CBTnoz.Enabled = False : CBLnoz.Enabled = False : CBSnoz.Enabled = False
    End Sub

    Private Sub BTload_Click(sender As Object, e As EventArgs) Handles BTload.Click
        Dim dlg As New OpenFileDialog
        With dlg
            .AddExtension = True
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = ".navcfg"
            .Filter = "NavImport plot configuration (*.navcfg)|*.navcfg|Old NavImport plot configuration (*.conf)|*.conf"
            .FilterIndex = 1
            .Multiselect = False
            .RestoreDirectory = True
            .ValidateNames = True
            If System.IO.Directory.Exists(RefPath) Then
                .InitialDirectory = RefPath
            Else
                .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End If
        End With
        ' Cancelling leaves the controls, TempParam and ColTbl untouched.
        If dlg.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim Fname As String
        Fname = dlg.FileName
        ' FilterIndex reflects the filter chosen in the dialog, so the format is decided by that
        ' choice and not by the extension of the chosen name.
        If dlg.FilterIndex = 1 Then
            LoadConfX(Fname, TempParam, ColTbl)
            UpdateForm(TempParam)
            ' A colour index that did not change raises no ValueChanged, so the swatches are
            ' refreshed from the loaded table by hand.
            PBtrack.BackColor = ColTbl(NTcolor.Value)
            PBlabels.BackColor = ColTbl(NLcolor.Value)
            PBsimb.BackColor = ColTbl(NScolor.Value)
            Exit Sub
        End If
        ' The old format is plain text with one value per line, read in exactly the order
        ' BTsave_Click writes it; changing either order breaks files written by the other.
        Using sr As New IO.StreamReader(Fname)
            With sr
                ' Boolean lines hold "True"/"False" as written by ToString and are converted back
                ' implicitly.
                CBTenable.Checked = .ReadLine
                ' CInt on a non-numeric line throws, and a number outside the control's
                ' Minimum..Maximum is rejected by the control, so a malformed file stops loading
                ' part way through.
                NTcolor.Value = CInt(.ReadLine)
                NTweight.Value = CInt(.ReadLine)
                NTstyle.Value = CInt(.ReadLine)
                CBTfont.Text = .ReadLine
                CBTalign.Text = .ReadLine
                TBTheight.Text = .ReadLine
                TBTwidth.Text = .ReadLine
                CBTplot.Text = .ReadLine
                TBTsize.Text = .ReadLine
                CBTnoz.Checked = .ReadLine
                CBLenable.Checked = .ReadLine
                NLcolor.Value = CInt(.ReadLine)
                NLweight.Value = CInt(.ReadLine)
                NLstyle.Value = CInt(.ReadLine)
                CBLfont.Text = .ReadLine
                CBLalign.Text = .ReadLine
                TBLheight.Text = .ReadLine
                TBLwidth.Text = .ReadLine
                NLstep.Value = CInt(.ReadLine)
                CBLnoz.Checked = .ReadLine
                CBSenable.Checked = .ReadLine
                NScolor.Value = CInt(.ReadLine)
                NSweight.Value = CInt(.ReadLine)
                NSstyle.Value = CInt(.ReadLine)
                CBSplot.Text = .ReadLine
                TBSsize.Text = .ReadLine
                NSstep.Value = CInt(.ReadLine)
                CBSnoz.Checked = .ReadLine
                RBOauto.Checked = .ReadLine
                RBOmanual.Checked = .ReadLine
                TBOangle.Text = .ReadLine
                ' The last two lines are read in a Try, so a file that fails on them still loads,
                ' with time labels turned off and an empty format.
                Try
                    CBtime.Checked = .ReadLine
                    BTimeFmt.Text = .ReadLine

                Catch ex As Exception
                    CBtime.Checked = False
                    BTimeFmt.Text = ""
                End Try

            End With
        End Using
        ' Only some controls write to TempParam through their own handlers, so this copies every
        ' control back and leaves TempParam in the same state as after the .navcfg path.
        UpdateParam(TempParam)
    End Sub

    Private Sub BTsave_Click(sender As Object, e As EventArgs) Handles BTsave.Click
        Dim FName As String
        Dim dlg As New SaveFileDialog
        ' Done before the dialog so SaveConfX writes the values currently on screen, including
        ' text boxes that have no change handlers.
        UpdateParam(TempParam)
        With dlg
            .CheckFileExists = False
            .CheckPathExists = True
            .CreatePrompt = False
            .DefaultExt = ".navcfg"
            .Filter = "NavImport plot configuration (*.navcfg)|*.navcfg|Old NavImport plot configuration (*.conf)|*.conf"
            .FilterIndex = 1
            .OverwritePrompt = True
            .RestoreDirectory = True
            .ValidateNames = True
            If System.IO.Directory.Exists(RefPath) Then
                .InitialDirectory = RefPath
            Else
                .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End If
        End With
        If dlg.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        FName = dlg.FileName
        If dlg.FilterIndex = 1 Then
            SaveConfX(FName, TempParam, ColTbl)
            Exit Sub
        End If
        ' False truncates an existing file instead of appending to it; OverwritePrompt has already
        ' asked the user.
        Using sw As New IO.StreamWriter(FName, False)
            With sw
                ' Thirty-four lines follow, one per setting, in the order BTload_Click reads them
                ' back.
                .WriteLine(CBTenable.Checked.ToString)
                .WriteLine(NTcolor.Value.ToString)
                .WriteLine(NTweight.Value.ToString)
                .WriteLine(NTstyle.Value.ToString)
                .WriteLine(CBTfont.Text)
                .WriteLine(CBTalign.Text)
                .WriteLine(TBTheight.Text)
                .WriteLine(TBTwidth.Text)
                .WriteLine(CBTplot.Text)
                .WriteLine(TBTsize.Text)
                .WriteLine(CBTnoz.Checked.ToString)
                .WriteLine(CBLenable.Checked.ToString)
                .WriteLine(NLcolor.Value.ToString)
                .WriteLine(NLweight.Value.ToString)
                .WriteLine(NLstyle.Value.ToString)
                .WriteLine(CBLfont.Text)
                .WriteLine(CBLalign.Text)
                .WriteLine(TBLheight.Text)
                .WriteLine(TBLwidth.Text)
                .WriteLine(NLstep.Value.ToString)
                .WriteLine(CBLnoz.Checked.ToString)
                .WriteLine(CBSenable.Checked.ToString)
                .WriteLine(NScolor.Value.ToString)
                .WriteLine(NSweight.Value.ToString)
                .WriteLine(NSstyle.Value.ToString)
                .WriteLine(CBSplot.Text)
                .WriteLine(TBSsize.Text)
                .WriteLine(NSstep.Value.ToString)
                .WriteLine(CBSnoz.Checked.ToString)
                .WriteLine(RBOauto.Checked.ToString)
                .WriteLine(RBOmanual.Checked.ToString)
                .WriteLine(TBOangle.Text)
                .WriteLine(CBtime.Checked.ToString)
                .WriteLine(BTimeFmt.Text)
            End With
        End Using
    End Sub

    Private Sub BTcoltbl_Click(sender As Object, e As EventArgs) Handles BTcoltbl.Click
        ' The current table is handed to the dialog, and a new array is taken back only on OK.
        dlgColTbl.ColorArray = ColTbl
        If dlgColTbl.ShowDialog = Windows.Forms.DialogResult.OK Then
            ColTbl = dlgColTbl.ColorArray
            ' The colour indices themselves do not change, so no ValueChanged fires and the
            ' swatches are repainted by hand from the new table.
            PBtrack.BackColor = ColTbl(NTcolor.Value)
            PBlabels.BackColor = ColTbl(NLcolor.Value)
            PBsimb.BackColor = ColTbl(NScolor.Value)
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the whole track section and records the choice in TempParam at once.
    ''' </summary>
    Private Sub CBTenable_CheckedChanged(sender As Object, e As EventArgs) Handles CBTenable.CheckedChanged
        If CBTenable.Checked = True Then
            TempParam.trackenabled = True
            NTcolor.Enabled = True
            NTstyle.Enabled = True
            NTweight.Enabled = True
            CBTalign.Enabled = True
            TBTheight.Enabled = True
            TBTwidth.Enabled = True
            CBTplot.Enabled = True
            CBTfont.Enabled = True
            PBtrack.Enabled = True
            ' The size box is used only for plot types other than "Line" and "Depths"; this rule
            ' is repeated in CBTplot_SelectedIndexChanged and both must stay in step.
            Select Case CBTplot.Text
                Case "Line"
                    TBTsize.Enabled = False
                Case "Depths"
                    TBTsize.Enabled = False
                Case Else
                    TBTsize.Enabled = True
            End Select
            ' Turning the section back on restores the "no z" box only when Z data is available.
            If IsZAvail = True Then CBTnoz.Enabled = True Else CBTnoz.Enabled = False
        Else
            TempParam.trackenabled = False
            NTcolor.Enabled = False
            NTstyle.Enabled = False
            NTweight.Enabled = False
            CBTalign.Enabled = False
            TBTheight.Enabled = False
            TBTwidth.Enabled = False
            CBTplot.Enabled = False
            CBTnoz.Enabled = False
            CBTfont.Enabled = False
            PBtrack.Enabled = False
            TBTsize.Enabled = False
        End If
    End Sub

    Private Sub CBLenable_CheckedChanged(sender As Object, e As EventArgs) Handles CBLenable.CheckedChanged
        If CBLenable.Checked = True Then
            TempParam.labelenabled = True
            NLcolor.Enabled = True
            NLstyle.Enabled = True
            NLweight.Enabled = True
            CBLalign.Enabled = True
            TBLheight.Enabled = True
            TBLwidth.Enabled = True
            NLstep.Enabled = True
            CBLfont.Enabled = True
            PBlabels.Enabled = True
            ' For labels, the "no z" box is governed by frmMain.parsemod.Z: a value of 99 keeps it
            ' disabled, and any other value enables it.
            If frmMain.parsemod.Z = 99 Then
                CBLnoz.Enabled = False
            Else
                CBLnoz.Enabled = True
            End If
        Else
            TempParam.labelenabled = False
            NLcolor.Enabled = False
            NLstyle.Enabled = False
            NLweight.Enabled = False
            CBLalign.Enabled = False
            TBLheight.Enabled = False
            TBLwidth.Enabled = False
            CBLnoz.Enabled = False
            NLstep.Enabled = False
            CBLfont.Enabled = False
            PBlabels.Enabled = False
        End If
    End Sub

    Private Sub CBSenable_CheckedChanged(sender As Object, e As EventArgs) Handles CBSenable.CheckedChanged
        If CBSenable.Checked = True Then
            TempParam.simbenabled = True
            NScolor.Enabled = True
            NSstyle.Enabled = True
            NSweight.Enabled = True
            CBSplot.Enabled = True
            NSstep.Enabled = True
            TBSsize.Enabled = True
            PBsimb.Enabled = True
            ' Uses the same frmMain.parsemod.Z test as the label section.
            If frmMain.parsemod.Z = 99 Then
                CBSnoz.Enabled = False
            Else
                CBSnoz.Enabled = True
            End If
        Else
            TempParam.simbenabled = False
            NScolor.Enabled = False
            NSstep.Enabled = False
            NSstyle.Enabled = False
            NSweight.Enabled = False
            CBSplot.Enabled = False
            CBSnoz.Enabled = False
            TBSsize.Enabled = False
            PBsimb.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two radio buttons opposite each other, and allows angle entry only in manual mode.
    ''' </summary>
    Private Sub RBOmanual_CheckedChanged(sender As Object, e As EventArgs) Handles RBOmanual.CheckedChanged
        If RBOmanual.Checked = True Then
            RBOauto.Checked = False
            TBOangle.Enabled = True
        Else
            RBOauto.Checked = True
            TBOangle.Enabled = False
        End If
        TempParam.manual = RBOmanual.Checked
    End Sub

    Private Sub CBTplot_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBTplot.SelectedIndexChanged
        Select Case CBTplot.Text
            Case "Line"
                TBTsize.Enabled = False
            Case "Depths"
                TBTsize.Enabled = False
            Case Else
                TBTsize.Enabled = True
        End Select
        ' The selected plot type is stored straight away, so TempParam follows the combo box even
        ' before OK.
        TempParam.trackplot = CBTplot.Text

    End Sub

    ''' <summary>
    ''' Opens the colour picker on the current track index and the shared table. loc1 places it
    ''' beside the swatch, so for a form at (100,50) the picker gets (227,127).
    ''' </summary>
    Private Sub PBtrack_Click(sender As Object, e As EventArgs) Handles PBtrack.Click
        Dim dlg As New frmColSel
        dlg.colsel = NTcolor.Value
        dlg.ColArray = ColTbl
        dlg.loc1.X = Me.Location.X + 127
        dlg.loc1.Y = Me.Location.Y + 77
        ' Assigning the value fires NTcolor_ValueChanged, which repaints the swatch and stores the
        ' index.
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then NTcolor.Value = dlg.colsel
    End Sub

    Private Sub PBlabels_Click(sender As Object, e As EventArgs) Handles PBlabels.Click
        Dim dlg As New frmColSel
        dlg.colsel = NLcolor.Value
        dlg.ColArray = ColTbl
        dlg.loc1.X = Me.Location.X + 127
        ' Same as the track picker but 208 pixels down, beside the label swatch.
        dlg.loc1.Y = Me.Location.Y + 208
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then NLcolor.Value = dlg.colsel

    End Sub

    Private Sub PBsimb_Click(sender As Object, e As EventArgs) Handles PBsimb.Click
        Dim dlg As New frmColSel
        dlg.colsel = NScolor.Value
        dlg.ColArray = ColTbl
        dlg.loc1.X = Me.Location.X + 127
        ' Same as the track picker but 338 pixels down, beside the symbol swatch.
        dlg.loc1.Y = Me.Location.Y + 338
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then NScolor.Value = dlg.colsel

    End Sub

    ''' <summary>
    ''' Also fires when UpdateForm or the old-format loader sets the value, so the swatch and
    ''' TempParam follow every change of index.
    ''' </summary>
    Private Sub NTcolor_ValueChanged(sender As Object, e As EventArgs) Handles NTcolor.ValueChanged
        PBtrack.BackColor = ColTbl(NTcolor.Value)
        TempParam.trackstyle.color = NTcolor.Value

    End Sub

    Private Sub NScolor_ValueChanged(sender As Object, e As EventArgs) Handles NScolor.ValueChanged
        PBsimb.BackColor = ColTbl(NScolor.Value)
        TempParam.simbstyle.color = NScolor.Value

    End Sub

    Private Sub NLcolor_ValueChanged(sender As Object, e As EventArgs) Handles NLcolor.ValueChanged
        PBlabels.BackColor = ColTbl(NLcolor.Value)
        TempParam.labelstyle.color = NLcolor.Value
    End Sub

    ''' <summary>
    ''' Commits every control into TempParam, including the height, width, size and angle text
    ''' boxes, which have no handlers and reach TempParam only through UpdateParam.
    ''' </summary>
    Private Sub BTok_Click(sender As Object, e As EventArgs) Handles BTok.Click
        UpdateParam(TempParam)
    End Sub

    Private Sub BTimeFmt_Click(sender As Object, e As EventArgs) Handles BTimeFmt.Click
        Dim stest As String
        ' The dialog gets the current format string and the present time.
        Dim dlg As New frmTimePlotFormat(BTimeFmt.Text, Date.Now)
        If dlg.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        stest = dlg.TimeFormat
        Me.BTimeFmt.Text = stest
        ' The button turns green once a format has been chosen, and the format is stored in
        ' TempParam at once.
        Me.BTimeFmt.BackColor = Color.LightGreen
        TempParam.labeltimefmt = Me.BTimeFmt.Text
    End Sub

    ''' <summary>
    ''' Copies a plot style into the controls. Combo boxes are matched by item text, and a value not
    ''' in the list selects the first item; for example, a font name that is not installed gives idx
    ''' = -1 and selects index 0. Each assignment can fire the matching handler, which writes that
    ''' field back into TempParam. Always returns True.
    ''' </summary>
    Public Function UpdateForm(ByVal ActualParam As plotstyle) As Boolean
        Dim idx As Integer
        CBTenable.Checked = ActualParam.trackenabled
        NTcolor.Value = ActualParam.trackstyle.color
        NTstyle.Value = ActualParam.trackstyle.style
        NTweight.Value = ActualParam.trackstyle.weight
        idx = CBTfont.Items.IndexOf(ActualParam.trackfont.font)
        If idx = -1 Then CBTfont.SelectedIndex = 0 Else CBTfont.SelectedIndex = idx
        idx = CBTalign.Items.IndexOf(ActualParam.trackfont.align)
        If idx = -1 Then CBTalign.SelectedIndex = 0 Else CBTalign.SelectedIndex = idx
        TBTheight.Text = ActualParam.trackfont.height
        TBTwidth.Text = ActualParam.trackfont.width
        idx = CBTplot.Items.IndexOf(ActualParam.trackplot)
        If idx = -1 Then CBTplot.SelectedIndex = 0 Else CBTplot.SelectedIndex = idx
        TBTsize.Text = ActualParam.tracksize
        ' The checkbox means "no z", so it is the inverse of the stored flag: trackz = True leaves
        ' CBTnoz unchecked.
        CBTnoz.Checked = Not ActualParam.trackz
        CBLenable.Checked = ActualParam.labelenabled
        NLcolor.Value = ActualParam.labelstyle.color
        NLstyle.Value = ActualParam.labelstyle.style
        NLweight.Value = ActualParam.labelstyle.weight
        idx = CBLfont.Items.IndexOf(ActualParam.labelfont.font)
        If idx = -1 Then CBLfont.SelectedIndex = 0 Else CBLfont.SelectedIndex = idx
        idx = CBLalign.Items.IndexOf(ActualParam.labelfont.align)
        If idx = -1 Then CBLalign.SelectedIndex = 0 Else CBLalign.SelectedIndex = idx
        TBLheight.Text = ActualParam.labelfont.height
        TBLwidth.Text = ActualParam.labelfont.width
        NLstep.Value = ActualParam.labelstep
        CBtime.Checked = ActualParam.LabelTimeEnabled
        BTimeFmt.Text = ActualParam.labeltimefmt
        CBLnoz.Checked = Not ActualParam.labelz
        CBSenable.Checked = ActualParam.simbenabled
        NScolor.Value = ActualParam.simbstyle.color
        NSstyle.Value = ActualParam.simbstyle.style
        NSweight.Value = ActualParam.simbstyle.weight
        idx = CBSplot.Items.IndexOf(ActualParam.simbplot)
        If idx = -1 Then CBSplot.SelectedIndex = 0 Else CBSplot.SelectedIndex = idx
        TBSsize.Text = ActualParam.simbsize
        NSstep.Value = ActualParam.simbstep
        CBSnoz.Checked = Not ActualParam.simbz
        ' Only the manual button is set; its CheckedChanged handler sets the auto button to the
        ' opposite value.
        RBOmanual.Checked = ActualParam.manual
        TBOangle.Text = ActualParam.angle
        Return True
    End Function

    ''' <summary>
    ''' The reverse of UpdateForm, writing every control into the caller's variable through ByRef.
    ''' NumericUpDown values are Decimal and are converted with Convert.ToInt32. Always returns
    ''' True.
    ''' </summary>
    Public Function UpdateParam(ByRef ActualParam As plotstyle) As Boolean
        ActualParam.trackenabled = CBTenable.Checked
        ActualParam.trackstyle.color = System.Convert.ToInt32(NTcolor.Value)
        ActualParam.trackstyle.style = System.Convert.ToInt32(NTstyle.Value)
        ActualParam.trackstyle.weight = System.Convert.ToInt32(NTweight.Value)
        ActualParam.trackfont.font = CBTfont.Text
        ActualParam.trackfont.align = CBTalign.Text
        ActualParam.trackfont.height = TBTheight.Text
        ActualParam.trackfont.width = TBTwidth.Text
        ActualParam.trackplot = CBTplot.Text
        ActualParam.tracksize = TBTsize.Text
        ' Inverted again, so a checked "no z" box stores trackz = False, which makes load and save
        ' round-trip.
        ActualParam.trackz = Not CBTnoz.Checked
        ActualParam.labelenabled = CBLenable.Checked
        ActualParam.labelstyle.color = System.Convert.ToInt32(NLcolor.Value)
        ActualParam.labelstyle.style = System.Convert.ToInt32(NLstyle.Value)
        ActualParam.labelstyle.weight = System.Convert.ToInt32(NLweight.Value)
        ActualParam.labelfont.font = CBLfont.Text
        ActualParam.labelfont.align = CBLalign.Text
        ActualParam.labelfont.height = TBLheight.Text
        ActualParam.labelfont.width = TBLwidth.Text
        ActualParam.labelstep = System.Convert.ToInt32(NLstep.Value)
        ActualParam.LabelTimeEnabled = CBtime.Checked
        ActualParam.labeltimefmt = BTimeFmt.Text
        ActualParam.labelz = Not CBLnoz.Checked
        ActualParam.simbenabled = CBSenable.Checked
        ActualParam.simbstyle.color = System.Convert.ToInt32(NScolor.Value)
        ActualParam.simbstyle.style = System.Convert.ToInt32(NSstyle.Value)
        ActualParam.simbstyle.weight = System.Convert.ToInt32(NSweight.Value)
        ActualParam.simbplot = CBSplot.Text
        ActualParam.simbsize = TBSsize.Text
        ActualParam.simbstep = System.Convert.ToInt32(NSstep.Value)
        ActualParam.simbz = Not CBSnoz.Checked
        ActualParam.manual = RBOmanual.Checked
        ActualParam.angle = TBOangle.Text
        Return True
    End Function

End Class

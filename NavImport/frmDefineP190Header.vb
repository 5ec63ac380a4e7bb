' Edits a P190 header in a form, starting from the header and optional XML file name given to the
' constructor and handing both back through two read-only properties. UpdateForm copies the header
' into the controls, and UpdateHeaderDefinition copies the typed survey fields back. Each file, OK
' and edit handler calls UpdateHeaderDefinition first, so typed text survives the UpdateForm that
' later rewrites the controls. Vessels, sources, streamers, offsets and the datums are changed
' through small dialogs whose results are written straight into the header. The shared IsChanged
' flag drives the save prompts, the asterisk in the title and whether HeaderFile reports a name.
Imports GeoLibrary

Public Class frmDefineP190Header
    ' File variables
    Private HdrDef As New p190header()
    ''' <summary>
    ''' Returns the header as of the last UpdateHeaderDefinition. BtOK_Click runs that copy, so
    ''' reading this after OK includes the typed survey fields.
    ''' </summary>
    Public ReadOnly Property HeaderDefinition() As p190header
        Get
            Return HdrDef
        End Get

    End Property

    ''' <summary>
    ''' Path of the XML file the header was passed with, loaded from or last saved to. It is empty
    ''' when there is none, and it is shown in the form title.
    ''' </summary>
    Private XmlName As String
    ''' <summary>
    ''' Gives the file name only while no edits are pending, so a caller never gets a name whose
    ''' file differs from HeaderDefinition. For example, a header opened from a file and then edited
    ''' returns an empty string until it is saved again.
    ''' </summary>
    Public ReadOnly Property HeaderFile() As String
        Get
            If Not IsChanged Then
                Return XmlName
            Else
                Return ""
            End If
        End Get

    End Property
    ''' <summary>
    ''' True means HdrDef holds edits that the file in XmlName does not: a header passed in without
    ''' a file, or one edited since it was opened or saved. A fresh New header holds none.
    ''' </summary>
    Private IsChanged As Boolean

    ''' <summary>
    ''' Only stores the header and file name. The controls are filled in frmDefineP190Header_Load,
    ''' which also sets IsChanged from the name.
    ''' </summary>
    Public Sub New(HeaderDefinition As p190header, Optional XmlFileName As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        HdrDef = HeaderDefinition
        XmlName = XmlFileName

    End Sub

    ''' <summary>
    ''' Rewrites every control from HdrDef, overwriting anything typed since the last
    ''' UpdateHeaderDefinition. It rebuilds the lists, which puts the vessel and offset selections
    ''' back on their first entries. Callers run it after any change to HdrDef, XmlName or
    ''' IsChanged, because it also refreshes the title. Always returns True.
    ''' </summary>
    Private Function UpdateForm() As Boolean

        ' Survey details
        TbH0100.Text = HdrDef.SrvArea
        TbH0101.Text = HdrDef.SrvDetail
        TbDetClt.Text = HdrDef.DetClt
        TbDetGeo.Text = HdrDef.DetGeo
        TbDetPosSys.Text = HdrDef.DscrPosSys
        TbDetPrc.Text = HdrDef.DetPrc
        TbLinePrx.Text = HdrDef.LinePrfx
        TbPos.Text = HdrDef.DetPos
        TbTapeVrs.Text = HdrDef.TapeVrs
        DpSrvDate.Value = HdrDef.SrvDate
        DpTapeDate.Value = HdrDef.TapeDate
        NumGmtShift.Value = HdrDef.GmtSft

        ' Vessels and sources and streamers
        LstVsl.Items.Clear()
        LstSrc.Items.Clear()
        LstStr.Items.Clear()
        For I As Integer = 0 To HdrDef.Vsls.Count - 1
            LstVsl.Items.Add(HdrDef.Vsls(I).VesselName)
        Next
        ' Requires at least one vessel. Selecting it fills the source and streamer lists through
        ' LstVsl_SelectedIndexChanged.
        LstVsl.SelectedIndex = 0

        ' Offsets
        Dim txt As String
        LstOffset.Items.Clear()
        For I As Integer = 0 To HdrDef.Ofts.Count - 1
            LstOffset.Items.Add(HdrDef.Ofts(I).OffsetName)
        Next
        ' Items.Clear leaves SelectedIndex at -1, so setting it to 0 always raises
        ' SelectedIndexChanged. That handler is what fills the vessel ID, type and X/Y labels for
        ' the first offset. A header without offsets selects none.
        If LstOffset.Items.Count > 0 Then LstOffset.SelectedIndex = 0

        ' Survey datum
        LbSrvEll.Text = HdrDef.SrvEll.Name
        LbSrvPrj.Text = HdrDef.SrvPrj.Name
        ' Each shift is joined into one display-only label line; the values change only through
        ' frmConvParam.
        txt = "dx: " & HdrDef.SrvSft.DeltaX & " dy: " & HdrDef.SrvSft.DeltaY
        txt = txt & " dz: " & HdrDef.SrvSft.DeltaZ & " rx: " & HdrDef.SrvSft.RotationXsec
        txt = txt & " ry: " & HdrDef.SrvSft.RotationYsec & " rz: " & HdrDef.SrvSft.RotationZsec
        txt = txt & " s: " & HdrDef.SrvSft.ScaleFactorPPM
        LbSrvShift.Text = txt

        ' Processed datum
        LbPrcEll.Text = HdrDef.PrcEll.Name
        LbPrcPrj.Text = HdrDef.PrcPrj.Name
        txt = "dx: " & HdrDef.PrcSft.DeltaX & " dy: " & HdrDef.PrcSft.DeltaY
        txt = txt & " dz: " & HdrDef.PrcSft.DeltaZ & " rx: " & HdrDef.PrcSft.RotationXsec
        txt = txt & " ry: " & HdrDef.PrcSft.RotationYsec & " rz: " & HdrDef.PrcSft.RotationZsec
        txt = txt & " s: " & HdrDef.PrcSft.ScaleFactorPPM
        LbPrcShift.Text = txt

        ' SurveyProcessed
        txt = "dx: " & HdrDef.SrvPrctSft.DeltaX & " dy: " & HdrDef.SrvPrctSft.DeltaY
        txt = txt & " dz: " & HdrDef.SrvPrctSft.DeltaZ & " rx: " & HdrDef.SrvPrctSft.RotationXsec
        txt = txt & " ry: " & HdrDef.SrvPrctSft.RotationYsec & " rz: " & HdrDef.SrvPrctSft.RotationZsec
        txt = txt & " s: " & HdrDef.SrvPrctSft.ScaleFactorPPM
        LbSrvPrcShift.Text = txt

        ' Set after the text fields are filled. If this changes the check state,
        ' ChkSecDatum_CheckedChanged runs UpdateHeaderDefinition, which finds the fields already
        ' equal to the header and so marks no edit; the flag it compares already matches too.
        ChkSecDatum.Checked = HdrDef.UseSecondDatum

        ' Form Title
        Me.Text = "P190 Header (" & If(IsChanged, "*", "") & XmlName & ")"

        Return True

    End Function

    ''' <summary>
    ''' Copies the twelve survey-detail controls into HdrDef after checking whether any of them
    ''' differs. It can set IsChanged but never clears it, so once a difference has been seen,
    ''' restoring the old text does not undo the flag. Lists, datums and the second-datum flag are
    ''' not read here, because their own handlers update HdrDef directly. Always returns True.
    ''' </summary>
    Private Function UpdateHeaderDefinition() As Boolean

        ' A typed value that differs from the header is an edit.
        If HdrDef.SrvArea <> TbH0100.Text OrElse HdrDef.SrvDetail <> TbH0101.Text OrElse HdrDef.DetClt <> TbDetClt.Text OrElse
           HdrDef.DetGeo <> TbDetGeo.Text OrElse HdrDef.DscrPosSys <> TbDetPosSys.Text OrElse HdrDef.DetPrc <> TbDetPrc.Text OrElse
           HdrDef.LinePrfx <> TbLinePrx.Text OrElse HdrDef.DetPos <> TbPos.Text OrElse HdrDef.TapeVrs <> TbTapeVrs.Text OrElse
           HdrDef.SrvDate <> DpSrvDate.Value OrElse HdrDef.TapeDate <> DpTapeDate.Value OrElse HdrDef.GmtSft <> NumGmtShift.Value Then
            IsChanged = True
        End If

        ' Survey details
        HdrDef.SrvArea = TbH0100.Text
        HdrDef.SrvDetail = TbH0101.Text
        HdrDef.DetClt = TbDetClt.Text
        HdrDef.DetGeo = TbDetGeo.Text
        HdrDef.DscrPosSys = TbDetPosSys.Text
        HdrDef.DetPrc = TbDetPrc.Text
        HdrDef.LinePrfx = TbLinePrx.Text
        HdrDef.DetPos = TbPos.Text
        HdrDef.TapeVrs = TbTapeVrs.Text
        HdrDef.SrvDate = DpSrvDate.Value
        HdrDef.TapeDate = DpTapeDate.Value
        HdrDef.GmtSft = NumGmtShift.Value

        Return True

    End Function

    Private Sub frmDefineP190Header_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.MoonStar1
        ' Only an empty name starts the form as changed. The first line gives True for an empty
        ' name and False otherwise; the second keeps that value when the file is missing and
        ' forces False when it exists. So a named header opens unchanged whether or not its file
        ' is found, while a header passed without a name counts as unsaved.
        IsChanged = If(XmlName <> "", False, True)
        IsChanged = If(Not IO.File.Exists(XmlName), IsChanged, False)
        UpdateForm()

        Return

    End Sub

    ''' <summary>
    ''' Commits the typed survey fields into HdrDef, so HeaderDefinition and HeaderFile reflect
    ''' them. A difference found here sets IsChanged, which makes HeaderFile return an empty string.
    ''' The handler does not close the form or set a result itself.
    ''' </summary>
    Private Sub BtOK_Click(sender As Object, e As EventArgs) Handles BtOK.Click

        UpdateHeaderDefinition()
        Return

    End Sub

    Private Sub TsmNewHeader_Click(sender As Object, e As EventArgs) Handles TsmNewHeader.Click

        ' Pulls in the typed fields first, so typing that has not been saved also triggers the
        ' prompt.
        UpdateHeaderDefinition()
        ' The save prompt appears whenever changes are pending, with or without a file name.
        ' Otherwise the current header is discarded without asking.
        If IsChanged = True Then
            If MessageBox.Show("Do you want to save the actual header definition?", "Warning",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                UpdateHeaderDefinition()
                Dim SaveFileDialog1 As New SaveFileDialog()
                SaveFileDialog1.AddExtension = True
                SaveFileDialog1.CheckPathExists = True
                SaveFileDialog1.DefaultExt = "xml"
                SaveFileDialog1.FileName = XmlName
                SaveFileDialog1.Filter = "Xml P190 Header Definition (*.xml)|*.xml"
                SaveFileDialog1.FilterIndex = 1
                SaveFileDialog1.InitialDirectory = XmlName
                SaveFileDialog1.OverwritePrompt = True
                SaveFileDialog1.RestoreDirectory = True
                SaveFileDialog1.Title = "Save as..."
                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The save result is not checked, because the header is replaced below either
                    ' way.
                    SaveP190Header(HdrDef, SaveFileDialog1.FileName)
                End If
            End If
            ' Both branches start from a fresh header with no file name, whatever the user
            ' answered. It holds nothing to lose until it is edited.
            HdrDef = New p190header()
            IsChanged = False
            XmlName = ""
        Else
            HdrDef = New p190header()
            IsChanged = False
            XmlName = ""
        End If
        UpdateForm()

        Return

    End Sub

    ''' <summary>
    ''' Offers to save pending edits, then always shows the open dialog. Declining or cancelling the
    ''' save keeps IsChanged True, so if the open dialog is then cancelled, the asterisk stays and
    ''' nothing is lost.
    ''' </summary>
    Private Sub TsmOpenHeader_Click(sender As Object, e As EventArgs) Handles TsmOpenHeader.Click

        UpdateHeaderDefinition()
        If IsChanged = True Then
            If MessageBox.Show("Do you want to save the actual header definition?", "Warning",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                UpdateHeaderDefinition()
                Dim SaveFileDialog1 As New SaveFileDialog()
                SaveFileDialog1.AddExtension = True
                SaveFileDialog1.CheckPathExists = True
                SaveFileDialog1.DefaultExt = "xml"
                SaveFileDialog1.FileName = XmlName
                SaveFileDialog1.Filter = "Xml P190 Header Definition (*.xml)|*.xml"
                SaveFileDialog1.FilterIndex = 1
                SaveFileDialog1.InitialDirectory = XmlName
                SaveFileDialog1.OverwritePrompt = True
                SaveFileDialog1.RestoreDirectory = True
                SaveFileDialog1.Title = "Save as..."
                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' After a successful save the header takes the saved file, so if the open
                    ' below is then cancelled or fails, XmlName already points at the saved copy.
                    If SaveP190Header(HdrDef, SaveFileDialog1.FileName) Then XmlName = SaveFileDialog1.FileName : IsChanged = False
                End If
            End If
            ' The same open dialog appears in both branches. It is set not to require that the
            ' chosen file exists.
            Dim OpenFileDialog1 As New OpenFileDialog()
            OpenFileDialog1.AddExtension = True
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = False
            OpenFileDialog1.DefaultExt = "xml"
            OpenFileDialog1.Filter = "Xml P190 Header Definition (*.xml)|*.xml"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.RestoreDirectory = True
            OpenFileDialog1.Title = "Open P190 Header"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' LoadP190Header fills HdrDef from the file. Only when it returns True does the
                ' file become the header's file and the flag clear. On False, XmlName and
                ' IsChanged keep their old values and the message is shown.
                If LoadP190Header(HdrDef, OpenFileDialog1.FileName) Then
                    XmlName = OpenFileDialog1.FileName
                    IsChanged = False
                Else
                    MessageBox.Show("Error in parsing the selected file." & vbNewLine &
                                    "Check the file and try again.")
                End If
            End If
            ' Redraws from HdrDef whether or not a file was opened.
            UpdateForm()

        Else
            ' No pending edits, so the file opens at once, with the same success and failure
            ' handling as above.
            Dim OpenFileDialog1 As New OpenFileDialog()
            OpenFileDialog1.AddExtension = True
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = False
            OpenFileDialog1.DefaultExt = "xml"
            OpenFileDialog1.Filter = "Xml P190 Header Definition (*.xml)|*.xml"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.RestoreDirectory = True
            OpenFileDialog1.Title = "Open P190 Header"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                If LoadP190Header(HdrDef, OpenFileDialog1.FileName) Then
                    XmlName = OpenFileDialog1.FileName
                    IsChanged = False
                Else
                    MessageBox.Show("Error in parsing the selected file." & vbNewLine &
                                    "Check the file and try again.")
                End If
            End If
            UpdateForm()

        End If

        Return

    End Sub

    ''' <summary>
    ''' Writes straight to XmlName without a dialog only when a name is known, that file exists and
    ''' edits are pending. Every other case asks for a name. For example, an unchanged header from
    ''' a.xml, or one passed with a name whose file is missing, goes through the dialog.
    ''' </summary>
    Private Sub TsmSaveHeader_Click(sender As Object, e As EventArgs) Handles TsmSaveHeader.Click

        UpdateHeaderDefinition()
        If XmlName <> "" And IsChanged = True Then
            If IO.File.Exists(XmlName) Then
                SaveP190Header(HdrDef, XmlName)
                IsChanged = False
            Else
                Dim SaveFileDialog1 As New SaveFileDialog()
                SaveFileDialog1.AddExtension = True
                SaveFileDialog1.CheckPathExists = True
                SaveFileDialog1.DefaultExt = "xml"
                SaveFileDialog1.FileName = XmlName
                SaveFileDialog1.Filter = "Xml P190 Header Definition (*.xml)|*.xml"
                SaveFileDialog1.FilterIndex = 1
                SaveFileDialog1.InitialDirectory = XmlName
                SaveFileDialog1.OverwritePrompt = True
                SaveFileDialog1.RestoreDirectory = True
                SaveFileDialog1.Title = "Save as..."
                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The saved file becomes the header's file.
                    If SaveP190Header(HdrDef, SaveFileDialog1.FileName) Then XmlName = SaveFileDialog1.FileName : IsChanged = False
                End If
            End If
        Else
            ' Also reached when nothing is pending, so Save on an unchanged header still lets the
            ' user pick a file. A successful save there moves XmlName to the chosen file.
            Dim SaveFileDialog1 As New SaveFileDialog()
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.DefaultExt = "xml"
            SaveFileDialog1.FileName = XmlName
            SaveFileDialog1.Filter = "Xml P190 Header Definition (*.xml)|*.xml"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.InitialDirectory = XmlName
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = True
            SaveFileDialog1.Title = "Save as..."
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                If SaveP190Header(HdrDef, SaveFileDialog1.FileName) Then XmlName = SaveFileDialog1.FileName : IsChanged = False
            End If
        End If
        ' Refreshes the title.
        UpdateForm()

        Return

    End Sub

    Private Sub TsmSaveAsHeader_Click(sender As Object, e As EventArgs) Handles TsmSaveAsHeader.Click

        UpdateHeaderDefinition()
        ' With a known file and pending changes, the dialog starts at that file; Save As always
        ' asks for the name.
        If XmlName <> "" And IsChanged = True Then
            Dim SaveFileDialog1 As New SaveFileDialog()
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.DefaultExt = "xml"
            SaveFileDialog1.FileName = XmlName
            SaveFileDialog1.Filter = "Xml P190 Header Definition (*.xml)|*.xml"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.InitialDirectory = XmlName
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = True
            SaveFileDialog1.Title = "Save as..."
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                If SaveP190Header(HdrDef, SaveFileDialog1.FileName) Then XmlName = SaveFileDialog1.FileName : IsChanged = False
            End If
        Else
            ' No known file, or no pending edits: the dialog suggests a fixed default name in the
            ' user's documents folder instead of the current file.
            Dim SaveFileDialog1 As New SaveFileDialog()
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.DefaultExt = "xml"
            SaveFileDialog1.FileName = "P190Header.xml"
            SaveFileDialog1.Filter = "Xml P190 Header Definition (*.xml)|*.xml"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = True
            SaveFileDialog1.Title = "Save as..."
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                If SaveP190Header(HdrDef, SaveFileDialog1.FileName) Then XmlName = SaveFileDialog1.FileName : IsChanged = False
            End If
        End If
        ' Refreshes the title.
        UpdateForm()

        Return

    End Sub

    Private Sub BtVslAdd_Click(sender As Object, e As EventArgs) Handles BtVslAdd.Click

        UpdateHeaderDefinition()
        Dim dlg As New dlgVessels("New Vessel")

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' ReDim with the old count as the new upper bound grows the array by one. With two
            ' vessels the bound becomes 2, and the new vessel lands at index 2, the last slot.
            ReDim Preserve HdrDef.Vsls(HdrDef.Vsls.Count)
            HdrDef.Vsls(HdrDef.Vsls.Count - 1) = New p190header.p190vessel(dlg.NewName)
            IsChanged = True
            ' Rebuilding the lists selects the first vessel again, not the new one.
            UpdateForm()
        End If

    End Sub

    Private Sub BtVslRen_Click(sender As Object, e As EventArgs) Handles BtVslRen.Click

        UpdateHeaderDefinition()
        Dim dlg As New dlgVessels("Rename Vessel")

        If LstVsl.SelectedIndex >= 0 Then
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The list index equals the array index because UpdateForm adds vessels in array
                ' order. Every SelectedIndex lookup into Vsls relies on this.
                HdrDef.Vsls(LstVsl.SelectedIndex).VesselName = dlg.NewName
                IsChanged = True
                UpdateForm()
            End If
        End If

    End Sub

    Private Sub BtVslDel_Click(sender As Object, e As EventArgs) Handles BtVslDel.Click

        UpdateHeaderDefinition()
        ' A header keeps at least one vessel.
        If LstVsl.SelectedIndex >= 0 And HdrDef.Vsls.Count > 1 Then
            If MessageBox.Show("Are you sure to delete the selected vessel?", "Warning",
                               MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                ' Moves each later vessel down one slot, then drops the last slot, which now holds
                ' a duplicate. Deleting index 0 of three: slots 0 and 1 take the old 1 and 2, and
                ' the ReDim to upper bound 1 keeps two.
                For I As Integer = LstVsl.SelectedIndex To HdrDef.Vsls.Count - 2
                    HdrDef.Vsls(I) = HdrDef.Vsls(I + 1)
                Next
                ReDim Preserve HdrDef.Vsls(HdrDef.Vsls.Count - 2)
                ' Offsets keep pointing at their vessel: the 1-based IDs after it move down one.
                For Each oft As p190header.p190offset In HdrDef.Ofts
                    If oft.VesselID > LstVsl.SelectedIndex + 1 Then oft.VesselID -= 1
                Next
                IsChanged = True

                UpdateForm()
            End If
        End If

    End Sub

    Private Sub LstVsl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstVsl.SelectedIndexChanged

        ' The source and streamer lists show the selected vessel's entries, which their buttons edit.
        LstSrc.Items.Clear()
        LstStr.Items.Clear()
        ' Skips the calls that come with no vessel selected, such as while the vessel list is
        ' empty.
        If LstVsl.SelectedIndex < 0 Then Return
        For I As Integer = 0 To HdrDef.Vsls(LstVsl.SelectedIndex).Sources.Count - 1
            LstSrc.Items.Add(HdrDef.Vsls(LstVsl.SelectedIndex).Sources(I))
        Next
        For I As Integer = 0 To HdrDef.Vsls(LstVsl.SelectedIndex).Streamers.Count - 1
            LstStr.Items.Add(HdrDef.Vsls(LstVsl.SelectedIndex).Streamers(I))
        Next

    End Sub

    Private Sub BtSrcAdd_Click(sender As Object, e As EventArgs) Handles BtSrcAdd.Click

        UpdateHeaderDefinition()
        Dim dlg As New dlgVessels("New Source")

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The selected vessel is the target; UpdateForm leaves the first vessel selected
            ' whenever the header has any.
            HdrDef.Vsls(LstVsl.SelectedIndex).AddSource(dlg.NewName)
            IsChanged = True
            ' After the refresh the vessel list is back on its first entry, so the new source
            ' shows only if it went to the first vessel.
            UpdateForm()
        End If

    End Sub

    Private Sub BtSrcRen_Click(sender As Object, e As EventArgs) Handles BtSrcRen.Click

        UpdateHeaderDefinition()
        Dim dlg As New dlgVessels("Rename Source")

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' LstSrc is filled in the order of the vessel's Sources, so its selected index is
            ' passed to RenameSource as the position.
            HdrDef.Vsls(LstVsl.SelectedIndex).RenameSource(LstSrc.SelectedIndex, dlg.NewName)
            IsChanged = True
            UpdateForm()
        End If

    End Sub

    Private Sub BtSrcDel_Click(sender As Object, e As EventArgs) Handles BtSrcDel.Click

        UpdateHeaderDefinition()
        If MessageBox.Show("Are you sure to delete the selected source?", "Warning",
                        MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            ' DeleteSource receives the source list's selected index exactly as the list reports
            ' it.
            HdrDef.Vsls(LstVsl.SelectedIndex).DeleteSource(LstSrc.SelectedIndex)
            IsChanged = True
            UpdateForm()
        End If

    End Sub

    Private Sub BtStrAdd_Click(sender As Object, e As EventArgs) Handles BtStrAdd.Click

        UpdateHeaderDefinition()
        Dim dlg As New dlgVessels("New Streamer")

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Adds to the selected vessel; as with sources, the refresh then shows the first
            ' vessel's streamers.
            HdrDef.Vsls(LstVsl.SelectedIndex).AddStreamer(dlg.NewName)
            IsChanged = True
            UpdateForm()
        End If

    End Sub

    Private Sub BtStrRen_Click(sender As Object, e As EventArgs) Handles BtStrRen.Click

        UpdateHeaderDefinition()
        Dim dlg As New dlgVessels("Rename Streamer")

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' LstStr is filled in Streamers order, so the list index is the position
            ' RenameStreamer receives.
            HdrDef.Vsls(LstVsl.SelectedIndex).RenameStreamer(LstStr.SelectedIndex, dlg.NewName)
            IsChanged = True
            UpdateForm()
        End If

    End Sub

    Private Sub BtStrDel_Click(sender As Object, e As EventArgs) Handles BtStrDel.Click

        UpdateHeaderDefinition()
        If MessageBox.Show("Are you sure to delete the selected streamer?", "Warning",
                       MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            ' DeleteStreamer receives the streamer list's selected index as given.
            HdrDef.Vsls(LstVsl.SelectedIndex).DeleteStreamer(LstStr.SelectedIndex)
            IsChanged = True
            UpdateForm()
        End If

    End Sub
    ''' <summary>
    ''' Fills the four detail labels for the selected offset. These labels are display only; offset
    ''' values change only through the offset dialog.
    ''' </summary>
    Private Sub LstOffset_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstOffset.SelectedIndexChanged

        If LstOffset.SelectedIndex >= 0 Then
            LbOftType.Text = If(HdrDef.Ofts(LstOffset.SelectedIndex).IsPolar, "Polar", "Rectangular")
            ' Shows the stored 1-based VesselID, so an offset on the first vessel reads 1.
            LbOftVid.Text = HdrDef.Ofts(LstOffset.SelectedIndex).VesselID.ToString
            LbOftX.Text = HdrDef.Ofts(LstOffset.SelectedIndex).X_Range
            LbOftY.Text = HdrDef.Ofts(LstOffset.SelectedIndex).Y_Angle
        End If

    End Sub

    Private Sub BtOftAdd_Click(sender As Object, e As EventArgs) Handles BtOftAdd.Click

        UpdateHeaderDefinition()

        ' An upper bound of Count-1 gives exactly one slot per vessel. The names go to the dialog
        ' in array order, so a position in that list is also a position in Vsls.
        Dim vsl(HdrDef.Vsls.Count - 1) As String
        For I As Integer = 0 To HdrDef.Vsls.Count - 1
            vsl(I) = HdrDef.Vsls(I).VesselName
        Next
        Dim dlg As New dlgOffsetDefinition(vsl)

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Grows the offset array by one, the same way as adding a vessel.
            ReDim Preserve HdrDef.Ofts(HdrDef.Ofts.Count)
            ' The +1 turns the dialog's position in vsl into the 1-based VesselID that vessel
            ' deletion renumbers: picking the first name stores 1.
            HdrDef.Ofts(HdrDef.Ofts.Count - 1) =
                        New p190header.p190offset(dlg.OffsetName, dlg.SelectedVessel + 1,
                                                  dlg.OffsetPolar, dlg.Xrange, dlg.Yangle)
            IsChanged = True
            UpdateForm()
        End If

    End Sub

    Private Sub BtOftEdit_Click(sender As Object, e As EventArgs) Handles BtOftEdit.Click

        UpdateHeaderDefinition()
        If LstOffset.SelectedIndex < 0 Then Return

        Dim vsl(HdrDef.Vsls.Count - 1) As String
        For I As Integer = 0 To HdrDef.Vsls.Count - 1
            vsl(I) = HdrDef.Vsls(I).VesselName
        Next

        ' The current offset seeds the dialog. On OK a newly built offset replaces the list entry
        ' instead of the old one being changed.
        Dim oft As p190header.p190offset = HdrDef.Ofts(LstOffset.SelectedIndex)
        Dim dlg As New dlgOffsetDefinition(vsl, oft)

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            HdrDef.Ofts(LstOffset.SelectedIndex) =
                        New p190header.p190offset(dlg.OffsetName, dlg.SelectedVessel + 1,
                                                  dlg.OffsetPolar, dlg.Xrange, dlg.Yangle)
            IsChanged = True
            UpdateForm()
        End If

    End Sub

    Private Sub BtOftDel_Click(sender As Object, e As EventArgs) Handles BtOftDel.Click

        UpdateHeaderDefinition()
        ' AndAlso skips the prompt when no offset is selected.
        If LstOffset.SelectedIndex >= 0 AndAlso MessageBox.Show("Are you sure to delete the selected offset?", "Warning",
                   MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            ' Same shift-and-truncate as vessel deletion, using the selected offset index.
            For I As Integer = LstOffset.SelectedIndex To HdrDef.Ofts.Count - 2
                HdrDef.Ofts(I) = HdrDef.Ofts(I + 1)
            Next
            ' With a single offset, the ReDim to upper bound -1 leaves an empty array, and
            ' UpdateForm then selects no offset.
            ReDim Preserve HdrDef.Ofts(HdrDef.Ofts.Count - 2)
            IsChanged = True

            UpdateForm()
        End If

    End Sub

    Private Sub BtSrvDatumLoad_Click(sender As Object, e As EventArgs) Handles BtSrvDatumLoad.Click


        ' Define initial file name for open dialog
        Dim Path As String
        Dim FileName As String

        UpdateHeaderDefinition()

        ' Set Path
        Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        ' The start folder is the first existing crs folder among three application folders under
        ' the shared application data directory, with the desktop as fallback. It only sets where
        ' the dialog opens.
        Path = Path & "\PelreRo Software\GeoCalc\crs"
        If Not IO.Directory.Exists(Path) Then
            Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            Path = Path & "\PelreRo Software\RoutePlanner\crs"
            If Not IO.Directory.Exists(Path) Then
                Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                Path = Path & "\PelreRo Software\NavImport\crs"
                If Not IO.Directory.Exists(Path) Then
                    Path = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                End If
            End If
        End If

        ' Dialog
        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DefaultExt = "*.crsx"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Coordinate Reference System files (*.crs, *.crsx)|*.crs; *.crsx"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.InitialDirectory = Path
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.Title = "Open..."
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileName = OpenFileDialog1.FileName
            ' Marked as changed as soon as a file is picked, whether or not the load below
            ' succeeds.
            IsChanged = True

            ' The last four characters choose the reader. Names ending in crsx go to LoadDatumX,
            ' and anything else, such as a .crs file, goes to LoadDatum.
            If Strings.Right(FileName, 4) = "crsx" Then

                ' Read the Coordinate Reference System definition
                If CrsFiles.LoadDatumX(FileName, HdrDef.SrvEll, HdrDef.SrvPrj, HdrDef.SrvSft) = False Then
                    MessageBox.Show("ERROR!!!!!!", "Load Source Coordinate Reference System Parameters",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Else
                ' Read the Coordinate Reference System definition
                If CrsFiles.LoadDatum(FileName, HdrDef.SrvEll, HdrDef.SrvPrj, HdrDef.SrvSft) = False Then
                    MessageBox.Show("ERROR!!!!!!", "Load Source Coordinate Reference System Parameters",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

        End If
        ' Runs even when the dialog is cancelled. It refreshes the datum labels and also puts the
        ' vessel and offset lists back on their first entries.
        UpdateForm()

    End Sub

    Private Sub BtSrvDatumSave_Click(sender As Object, e As EventArgs) Handles BtSrvDatumSave.Click

    End Sub

    Private Sub BtSrvEllEdit_Click(sender As Object, e As EventArgs) Handles BtSrvEllEdit.Click

        UpdateHeaderDefinition()
        ' The dialog starts from the current survey ellipsoid, and only an OK result is written
        ' back.
        Dim dlg As New frmEllipsoid(HdrDef.SrvEll)

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            HdrDef.SrvEll = dlg.SelectedEllipsoid
            IsChanged = True
        End If
        UpdateForm()
        Return

    End Sub

    Private Sub BtSrvPrjEdit_Click(sender As Object, e As EventArgs) Handles BtSrvPrjEdit.Click

        UpdateHeaderDefinition()
        ' Same pattern for the survey projection: the current value seeds the dialog, and OK
        ' replaces it.
        Dim dlg As New frmProjection(HdrDef.SrvPrj)

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            HdrDef.SrvPrj = dlg.SelectedProjection
            IsChanged = True
        End If
        UpdateForm()
        Return

    End Sub

    Private Sub BtSrvShiftEdit_Click(sender As Object, e As EventArgs) Handles BtSrvShiftEdit.Click

        UpdateHeaderDefinition()
        Dim dlg As New frmConvParam(HdrDef.SrvSft)

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Replaces the whole survey shift with the dialog's result, which the next UpdateForm
            ' shows as one label line.
            HdrDef.SrvSft = dlg.SelectedToWgs84
            IsChanged = True
        End If
        UpdateForm()
        Return

    End Sub

    Private Sub ChkSecDatum_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSecDatum.CheckedChanged

        UpdateHeaderDefinition()
        ' Compared before the assignment, so an event that leaves the value unchanged marks no
        ' edit.
        If HdrDef.UseSecondDatum <> ChkSecDatum.Checked Then IsChanged = True
        HdrDef.UseSecondDatum = ChkSecDatum.Checked
        ' The processed-datum buttons follow the box, and they are updated only when this event
        ' fires.
        BtPrcDatumLoad.Enabled = ChkSecDatum.Checked
        BtPrcDatumSave.Enabled = ChkSecDatum.Checked
        BtPrcEllEdit.Enabled = ChkSecDatum.Checked
        BtPrcPrjEdit.Enabled = ChkSecDatum.Checked
        BtPrcShiftEdit.Enabled = ChkSecDatum.Checked
        Return

    End Sub

    ''' <summary>
    ''' Same folder search and choice of reader by file ending as the survey datum load, but the
    ''' file fills the processed ellipsoid, projection and shift.
    ''' </summary>
    Private Sub BtPrcDatumLoad_Click(sender As Object, e As EventArgs) Handles BtPrcDatumLoad.Click

        UpdateHeaderDefinition()

        ' Define initial file name for open dialog
        Dim Path As String
        Dim FileName As String

        ' Set Path
        Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Path = Path & "\PelreRo Software\GeoCalc\crs"
        If Not IO.Directory.Exists(Path) Then
            Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            Path = Path & "\PelreRo Software\RoutePlanner\crs"
            If Not IO.Directory.Exists(Path) Then
                Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                Path = Path & "\PelreRo Software\NavImport\crs"
                If Not IO.Directory.Exists(Path) Then
                    Path = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                End If
            End If
        End If

        ' Dialog
        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DefaultExt = "*.crsx"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Coordinate Reference System files (*.crs, *.crsx)|*.crs; *.crsx"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.InitialDirectory = Path
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.Title = "Open..."
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileName = OpenFileDialog1.FileName
            ' As with the survey datum, picking a file marks an edit before the load result is
            ' known.
            IsChanged = True

            If Strings.Right(FileName, 4) = "crsx" Then

                ' Read the Coordinate Reference System definition
                If CrsFiles.LoadDatumX(FileName, HdrDef.PrcEll, HdrDef.PrcPrj, HdrDef.PrcSft) = False Then
                    MessageBox.Show("ERROR!!!!!!", "Load Source Coordinate Reference System Parameters",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Else

                ' Read the Coordinate Reference System definition
                If CrsFiles.LoadDatum(FileName, HdrDef.PrcEll, HdrDef.PrcPrj, HdrDef.PrcSft) = False Then
                    MessageBox.Show("ERROR!!!!!!", "Load Source Coordinate Reference System Parameters",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            End If

        End If
        UpdateForm()
        Return

    End Sub

    Private Sub BtPrcEllEdit_Click(sender As Object, e As EventArgs) Handles BtPrcEllEdit.Click

        UpdateHeaderDefinition()
        ' Edits the processed ellipsoid; OK writes it back and the labels are then refreshed.
        Dim dlg As New frmEllipsoid(HdrDef.PrcEll)

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            HdrDef.PrcEll = dlg.SelectedEllipsoid
            IsChanged = True
        End If
        UpdateForm()
        Return

    End Sub

    Private Sub BtPrcPrjEdit_Click(sender As Object, e As EventArgs) Handles BtPrcPrjEdit.Click

        UpdateHeaderDefinition()
        ' Edits the processed projection in the same way.
        Dim dlg As New frmProjection(HdrDef.PrcPrj)

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            HdrDef.PrcPrj = dlg.SelectedProjection
            IsChanged = True
        End If
        UpdateForm()
        Return

    End Sub

    Private Sub BtPrcShiftEdit_Click(sender As Object, e As EventArgs) Handles BtPrcShiftEdit.Click

        UpdateHeaderDefinition()
        Dim dlg As New frmConvParam(HdrDef.PrcSft)

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Replaces the whole processed shift with the dialog's result.
            HdrDef.PrcSft = dlg.SelectedToWgs84
            IsChanged = True
        End If
        UpdateForm()
        Return

    End Sub

    ''' <summary>
    ''' Edits the third parameter set, the one shown in LbSrvPrcShift, with the same dialog used for
    ''' the two datum shifts. Unlike the processed-datum buttons, this one is not switched by the
    ''' second-datum check box.
    ''' </summary>
    Private Sub BtSrvPrcShiftEdit_Click(sender As Object, e As EventArgs) Handles BtSrvPrcShiftEdit.Click

        UpdateHeaderDefinition()
        Dim dlg As New frmConvParam(HdrDef.SrvPrctSft)

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            HdrDef.SrvPrctSft = dlg.SelectedToWgs84
            IsChanged = True
        End If
        UpdateForm()
        Return

    End Sub

End Class

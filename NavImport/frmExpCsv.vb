' Lets the user pick and order CSV columns for a set of navigation events, then writes the file on
' a background worker. The constructor stores the raw and processed event arrays and a flag that
' says whether processed columns are offered. Load builds the available and selected column lists
' from that flag. Add, Remove, Up and Down edit the FieldsSel array, rebuild the selected list box
' from it and call UpdateButtons to set the buttons for the new selection. Save passes the file
' name and FieldsSel to the worker, which writes an optional header and one row per raw event; the
' completion handler reports the result and re-enables the form.
Imports System.ComponentModel
Imports System.IO

Public Class frmExpCsv

    ''' <summary>
    ''' Every column label offered in the current mode. These exact strings are the keys the Select
    ''' Case blocks in BgwExpCsv_DoWork match on, so renaming one here needs the same change there.
    ''' </summary>
    Private FieldsAll() As String
    ''' <summary>
    ''' The chosen columns in output order. It can hold duplicates because Add appends without
    ''' checking, and Remove never takes it below one entry.
    ''' </summary>
    Private FieldsSel() As String

    ''' <summary>
    ''' Set once in the constructor and read only in Load, to choose which label set to offer.
    ''' </summary>
    Private ExpProc As Boolean
    ''' <summary>
    ''' Drives the export: each element becomes one CSV row.
    ''' </summary>
    Private RawNav() As Structures.navevent
    ''' <summary>
    ''' Read at the same index as RawNav for the Processed columns, so the two arrays are paired by
    ''' position.
    ''' </summary>
    Private ProcNav() As Structures.navevent

    ''' <summary>
    ''' Stores the array references as given; ProcNavInfo is only read when a Processed column is
    ''' exported.
    ''' </summary>
    Public Sub New(RawNavInfo() As Structures.navevent, ProcNavInfo() As Structures.navevent, IsProcessed As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ExpProc = IsProcessed
        RawNav = RawNavInfo
        ProcNav = ProcNavInfo

    End Sub

    ''' <summary>
    ''' Add needs a selection in the full list. Up is off at index 0 and Down is off at the last
    ''' index, which keeps the swaps in BtUp_Click and BtDown_Click inside the array bounds. With
    ''' nothing selected in the chosen list, Remove, Up and Down are all off.
    ''' </summary>
    Private Sub UpdateButtons()

        If LstAllFields.SelectedIndex >= 0 Then
            BtAdd.Enabled = True
        Else
            BtAdd.Enabled = False
        End If

        If LstSelFields.SelectedIndex >= 0 Then
            BtRemove.Enabled = True

            'if selected index = 0 up disable
            If LstSelFields.SelectedIndex = 0 Then
                BtUp.Enabled = False
            Else
                BtUp.Enabled = True
            End If

            'if selected index = list.items.count-1 then down disable
            If LstSelFields.SelectedIndex = LstSelFields.Items.Count - 1 Then
                BtDown.Enabled = False
            Else
                BtDown.Enabled = True
            End If
        Else
            BtRemove.Enabled = False
            BtUp.Enabled = False
            BtDown.Enabled = False
        End If

    End Sub

    Private Sub frmExpCsv_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The progress bar is shown only while an export runs.
        PgbProc.Visible = False

        'Initialize data
        If ExpProc = True Then
            ' Nine labels: the three shared ones plus a raw triple and a processed triple.
            ReDim FieldsAll(8)

            FieldsAll(0) = "Date&Time"
            FieldsAll(1) = "Event Number"
            FieldsAll(2) = "Line Name"
            FieldsAll(3) = "Easting (Raw)"
            FieldsAll(4) = "Northing (Raw)"
            FieldsAll(5) = "Elevation (Raw)"
            FieldsAll(6) = "Easting (Processed)"
            FieldsAll(7) = "Northing (Processed)"
            FieldsAll(8) = "Elevation (Processed)"
        Else
            ReDim FieldsAll(5)

            FieldsAll(0) = "Date&Time"
            FieldsAll(1) = "Event Number"
            FieldsAll(2) = "Line Name"
            FieldsAll(3) = "Easting"
            FieldsAll(4) = "Northing"
            FieldsAll(5) = "Elevation"
        End If

        ' The default selection is the first six labels. In processed mode that means the raw
        ' coordinates only, so processed columns must be added by hand.
        ReDim FieldsSel(5)
        FieldsSel(0) = FieldsAll(0)
        FieldsSel(1) = FieldsAll(1)
        FieldsSel(2) = FieldsAll(2)
        FieldsSel(3) = FieldsAll(3)
        FieldsSel(4) = FieldsAll(4)
        FieldsSel(5) = FieldsAll(5)

        'Initialize lists
        LstAllFields.Items.Clear()
        LstSelFields.Items.Clear()

        'Add items to all fields
        For i = 0 To FieldsAll.Count - 1
            LstAllFields.Items.Add(FieldsAll(i))
        Next

        'Add items to selected fields
        For i = 0 To FieldsSel.Count - 1
            LstSelFields.Items.Add(FieldsSel(i))
        Next

        UpdateButtons()

    End Sub

    ''' <summary>
    ''' Both lists share this handler, so a selection change in either one refreshes all four edit
    ''' buttons.
    ''' </summary>
    Private Sub LstAllFields_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstAllFields.SelectedIndexChanged, LstSelFields.SelectedIndexChanged

        UpdateButtons()
    End Sub

    Private Sub BtAdd_Click(sender As Object, e As EventArgs) Handles BtAdd.Click

        'Add to selected fields
        ReDim Preserve FieldsSel(FieldsSel.Count)
        ' The ReDim above grows the array by one slot (Count 6 gives upper bound 6, so seven
        ' slots). The new last slot takes the label picked in the full list, even if that label is
        ' already selected.
        FieldsSel(FieldsSel.Count - 1) = FieldsAll(LstAllFields.SelectedIndex)

        'Update listbox selected
        LstSelFields.Items.Clear()
        For i = 0 To FieldsSel.Count - 1
            LstSelFields.Items.Add(FieldsSel(i))
        Next
        ' Selecting the appended entry makes it the one that Up, Down and Remove act on next.
        LstSelFields.SelectedIndex = FieldsSel.Count - 1

        UpdateButtons()

    End Sub

    Private Sub BtRemove_Click(sender As Object, e As EventArgs) Handles BtRemove.Click

        Dim OrigIndx As Integer
        OrigIndx = LstSelFields.SelectedIndex

        ' The last remaining field is never removed, so the export always has at least one column;
        ' in that case the click does nothing.
        If FieldsSel.Count <> 1 Then

            ' Shifts the entries after the selection down one place, then drops the last slot. For
            ' example, removing index 2 of six moves items 3–5 to 2–4 and leaves five.
            For i = LstSelFields.SelectedIndex To FieldsSel.Count - 2
                FieldsSel(i) = FieldsSel(i + 1)
            Next
            ReDim Preserve FieldsSel(FieldsSel.Count - 2)

            'Update listbox selected
            LstSelFields.Items.Clear()
            For i = 0 To FieldsSel.Count - 1
                LstSelFields.Items.Add(FieldsSel(i))
            Next
            ' The selection moves to the entry before the removed one. Removing index 0 sets -1,
            ' which clears the selection and disables Remove, Up and Down.
            LstSelFields.SelectedIndex = OrigIndx - 1

            UpdateButtons()
        End If

    End Sub

    Private Sub BtUp_Click(sender As Object, e As EventArgs) Handles BtUp.Click

        Dim OrigIndx As Integer
        Dim Tmp As String

        OrigIndx = LstSelFields.SelectedIndex
        ' Swaps with the previous entry. OrigIndx is at least 1 because UpdateButtons disables Up
        ' at index 0.
        Tmp = FieldsSel(OrigIndx - 1)
        FieldsSel(OrigIndx - 1) = FieldsSel(OrigIndx)
        FieldsSel(OrigIndx) = Tmp

        'Update listbox selected
        LstSelFields.Items.Clear()
        For i = 0 To FieldsSel.Count - 1
            LstSelFields.Items.Add(FieldsSel(i))
        Next
        ' Keeps the moved field selected at its new position, so repeated clicks keep moving it.
        LstSelFields.SelectedIndex = OrigIndx - 1

        UpdateButtons()

    End Sub

    Private Sub BtDown_Click(sender As Object, e As EventArgs) Handles BtDown.Click

        Dim OrigIndx As Integer
        Dim Tmp As String

        OrigIndx = LstSelFields.SelectedIndex
        ' Swaps with the next entry. Down is disabled at the last index, so OrigIndx + 1 stays in
        ' range.
        Tmp = FieldsSel(OrigIndx + 1)
        FieldsSel(OrigIndx + 1) = FieldsSel(OrigIndx)
        FieldsSel(OrigIndx) = Tmp

        'Update listbox selected
        LstSelFields.Items.Clear()
        For i = 0 To FieldsSel.Count - 1
            LstSelFields.Items.Add(FieldsSel(i))
        Next
        ' Follows the moved field down so repeated clicks keep moving it.
        LstSelFields.SelectedIndex = OrigIndx + 1

        UpdateButtons()

    End Sub

    Private Sub BtClose_Click(sender As Object, e As EventArgs) Handles BtClose.Click

        ' Close is disabled during an export (see BtSave_Click), so this runs only while no worker
        ' is active.
        Dispose()

    End Sub

    Private Sub BtSave_Click(sender As Object, e As EventArgs) Handles BtSave.Click

        Dim SaveFileDlg As New SaveFileDialog

        ' With AddExtension and DefaultExt set, a name typed without an extension gets .csv
        ' appended.
        SaveFileDlg.AddExtension = True
        SaveFileDlg.CheckPathExists = True
        SaveFileDlg.DefaultExt = "csv"
        SaveFileDlg.Filter = "Comma Separated Values file (*.csv)|*.csv"
        SaveFileDlg.FilterIndex = 1

        If SaveFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'filename is inside SaveFileDlg.FileName

            'disable form
            BtAdd.Enabled = False
            ' Every editing control stays disabled while the worker runs, so the FieldsSel array
            ' passed to it is not changed mid-export. BgwExpCsv_RunWorkerCompleted restores these
            ' controls.
            BtClose.Enabled = False
            BtDown.Enabled = False
            BtRemove.Enabled = False
            BtSave.Enabled = False
            BtUp.Enabled = False
            LstAllFields.Enabled = False
            LstSelFields.Enabled = False
            PgbProc.Visible = True

            'call background worker
            Dim BGWInfo(1) As Object
            ' The worker receives a two-element array, with the path at index 0 and the selected
            ' labels at index 1; DoWork unpacks them in that order.
            BGWInfo(0) = SaveFileDlg.FileName
            BGWInfo(1) = FieldsSel

            BgwExpCsv.RunWorkerAsync(BGWInfo)
        End If

    End Sub

    Private Sub BgwExpCsv_DoWork(sender As Object, e As DoWorkEventArgs) Handles BgwExpCsv.DoWork

        'data structures
        Dim InInfo(2) As Object
        Dim FileName As String
        Dim FieldsSel() As String
        Dim OutString As String

        'input data
        InInfo = e.Argument
        ' The local FieldsSel shadows the form field and refers to the array passed in the
        ' argument.
        FileName = InInfo(0)
        FieldsSel = InInfo(1)

        'open StreamWriter in using
        Using WFile As StreamWriter = New StreamWriter(FileName)

            ' The StreamWriter above replaces any existing file at the path and is closed by the
            ' Using block even if writing throws. The header row repeats each selected label as
            ' its column title, in selection order.
            If ChkColHeader.Checked Then
                'write column header string
                'write sentence and clear
                OutString = ""
                For i = 0 To FieldsSel.Count - 1
                    Select Case FieldsSel(i)
                        Case "Date&Time"
                            ' A comma is added in front only when OutString already holds text, so
                            ' the line starts with a value rather than a separator.
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Date&Time"
                        Case "Event Number"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Event Number"
                        Case "Line Name"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Line Name"
                        Case "Easting"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Easting"
                        Case "Northing"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Northing"
                        Case "Elevation"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Elevation"
                        Case "Easting (Raw)"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Easting (Raw)"
                        Case "Northing (Raw)"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Northing (Raw)"
                        Case "Elevation (Raw)"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Elevation (Raw)"
                        Case "Easting (Processed)"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Easting (Processed)"
                        Case "Northing (Processed)"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Northing (Processed)"
                        Case "Elevation (Processed)"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & "Elevation (Processed)"
                    End Select


                Next
                'write to file the sentence and clear
                WFile.WriteLine(OutString)
            End If


            'run thru all points adding to file
            For i = 0 To RawNav.Count - 1
                'write sentence and clear
                OutString = ""
                ' Each row follows FieldsSel order, so its values line up with the header columns
                ' written above.
                For j = 0 To FieldsSel.Count - 1
                    Select Case FieldsSel(j)
                        Case "Date&Time"
                            OutString = If(OutString = "", "", OutString & ",")
                            ' Writes the year-month-day date and 24-hour time, with no fractional
                            ' seconds.
                            OutString = OutString & Format(RawNav(i).Time, "yyyy-MM-dd HH:mm:ss")
                        Case "Event Number"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & RawNav(i).Fix
                        Case "Line Name"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & RawNav(i).RunlineName
                        ' The unsuffixed labels only exist when ExpProc is False; both spellings
                        ' read the raw coordinates. Numbers keep "." as the decimal mark, whatever
                        ' the culture, so they never add columns.
                        Case "Easting", "Easting (Raw)"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & RawNav(i).X.ToString(Globalization.CultureInfo.InvariantCulture)
                        Case "Northing", "Northing (Raw)"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & RawNav(i).Y.ToString(Globalization.CultureInfo.InvariantCulture)
                        Case "Elevation", "Elevation (Raw)"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & RawNav(i).Z.ToString(Globalization.CultureInfo.InvariantCulture)
                        Case "Easting (Processed)"
                            OutString = If(OutString = "", "", OutString & ",")
                            ' ProcNav is indexed by the RawNav row counter i, so whenever a
                            ' Processed column is selected, ProcNav needs at least as many
                            ' elements as RawNav.
                            OutString = OutString & ProcNav(i).X.ToString(Globalization.CultureInfo.InvariantCulture)
                        Case "Northing (Processed)"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & ProcNav(i).Y.ToString(Globalization.CultureInfo.InvariantCulture)
                        Case "Elevation (Processed)"
                            OutString = If(OutString = "", "", OutString & ",")
                            OutString = OutString & ProcNav(i).Z.ToString(Globalization.CultureInfo.InvariantCulture)
                    End Select
                Next
                'write to file the sentence and clear
                WFile.WriteLine(OutString)
            Next

        End Using

    End Sub

    Private Sub BgwExpCsv_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BgwExpCsv.RunWorkerCompleted

        ' An exception thrown in DoWork, such as the file failing to open, arrives here in e.Error
        ' and is shown in an error box.
        If e.Error Is Nothing Then
            MessageBox.Show("Export Completed!")
        Else
            MessageBox.Show(e.Error.Message, "Export to CSV", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        BtClose.Enabled = True
        BtSave.Enabled = True
        LstAllFields.Enabled = True
        LstSelFields.Enabled = True
        PgbProc.Visible = False

        ' Add, Remove, Up and Down are recomputed from the current list selections rather than
        ' simply re-enabled.
        UpdateButtons()

    End Sub
End Class

' Lets the user describe the layout of a delimited navigation text file before it is imported.
' Loading the form shows up to the first 100 raw lines. Pressing View splits those lines with the
' chosen delimiter into the grid and fills seven drop-downs with "None" plus "Column 1" to "Column
' n". CBchecks turns the drop-down choices into zero-based indexes in NavFormat, where 99 means no
' column is assigned. Changing a date column marks the time example orange until the format dialog
' is accepted, and OK will not close while it is orange; the caller reads NavFormat and InvertElev
' after an OK result.
Imports System.IO

Public Class frmParse

    ''' <summary>
    ''' Highest zero-based column index; after the first parsed line, the grid and drop-downs get
    ''' colNumber + 1 columns.
    ''' </summary>
    Public colNumber As Int32 = 0
    Public NavFile As String 'current input file
    ''' <summary>
    ''' Column indexes, delimiter and time format chosen on this form; each index uses 99 for "not
    ''' assigned".
    ''' </summary>
    Public NavFormat As Structures.parse 'output structure
    ''' <summary>
    ''' Copied from the checkbox only when OK runs with a Z column assigned; otherwise it keeps its
    ''' earlier value.
    ''' </summary>
    Public InvertElev As Boolean

    ''' <summary>
    ''' Only stores the path; the file is first opened in the Load handler, so it must exist and be
    ''' readable by then.
    ''' </summary>
    Public Sub New(ByVal ExampleNavFile As String)

        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        NavFile = ExampleNavFile

    End Sub


    Private Sub frmParse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strTemp As String

        Dim tempNum As Integer = 0
        Me.Icon = My.Resources.MoonStar1


        TBpre.Text = ""

        Using reader As New System.IO.StreamReader(NavFile)

            ' Seeds the loop test with a non-empty value so the body runs at least once.
            strTemp = "0,1,2,3,4,5,6"

            ' Stops after a blank line (which is itself shown), at the end of the file, or after
            ' 100 lines.
            Do Until strTemp = "" Or reader.EndOfStream Or tempNum = 100

                strTemp = reader.ReadLine()

                ' Show the first lines of the file
                TBpre.AppendText(strTemp & vbCrLf)

                ' increasing counter
                tempNum = tempNum + 1

            Loop
        End Using

        ' Controls that depend on parsed columns stay disabled until View succeeds; OK stays
        ' enabled, but with every drop-down at "None" it stops at the missing X check.
        CBdel.SelectedIndex = 0
        CB1.Enabled = False
        CB2.Enabled = False
        CB3.Enabled = False
        CB4.Enabled = False
        CB5.Enabled = False
        CbInvertElev.Enabled = False
        CBdatetime.Enabled = False
        CBtime2.Enabled = False

        BTdatetime.Enabled = False

        CB1.Text = "None"
        CB2.Text = "None"
        CB3.Text = "None"
        CB4.Text = "None"
        CB5.Text = "None"
        CBdatetime.Text = "None"
        CBtime2.Text = "None"

        BTok.Enabled = True
        BTcancel.Enabled = True

        BTview.Enabled = True
        CBdel.Enabled = True
        DGV1.Enabled = False

        'initialize the DGV
        DGV1.AutoGenerateColumns = True
        DGV1.Rows.Clear()
        DGV1.Columns.Clear()


    End Sub

    ' Main function to parse a file
    Private Sub BTview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTview.Click

        Dim selDel As String
        Dim tempNum As Integer = 0, error1 As String
        Dim Temp() As String = New String(99) {}

        Dim strTemp As String
        Dim Test As Boolean
        Dim i As Integer
        Dim newDGVr() As String

        'initialite DGV and DGV Columns
        DGV1.Rows.Clear()

        ' Every index is reset to the 99 sentinel before a new parse, so an earlier mapping does
        ' not survive a delimiter change.
        NavFormat.X = 99
        NavFormat.Y = 99
        NavFormat.Z = 99
        NavFormat.FIX = 99
        NavFormat.NAME = 99
        NavFormat.TIME1 = 99
        NavFormat.TIME2 = 99
        NavFormat.TIMEFMT = "yyyy-MM-dd HH:mm:ss"
        NavFormat.standard = False

        selDel = CBdel.Text
        Select Case selDel
            Case "Comma"
                NavFormat.delimiter = ","
            Case "Tab"
                NavFormat.delimiter = vbTab
            Case "Space"
                NavFormat.delimiter = " "
            Case "Semicolon"
                NavFormat.delimiter = ";"
            ' Any other delimiter text returns before the file is opened, leaving the grid empty.
            Case Else
                ' early quit
                MessageBox.Show("Select a field delimiter!", _
                                "Warning!", MessageBoxButtons.OK)
                Exit Sub
        End Select

        Using reader As New System.IO.StreamReader(NavFile)

            strTemp = "0,1,2,3,4,5,6"

            ' Reads at most 100 lines and stops at a blank line, the same limits as the preview,
            ' so the grid holds a sample rather than the whole file.
            Do Until strTemp = "" Or reader.EndOfStream Or tempNum = 100

                ' Each line is split into Temp, which has 100 slots, using the chosen delimiter
                ' and the NAME index, which is 99 here after the reset above.
                strTemp = reader.ReadLine()

                ' parse the input line
                Test = nav_parseInputString(Temp, strTemp, NavFormat.delimiter, NavFormat.NAME, colNumber)

                ' stop at the first line that can't be parsed
                If Not (Test) Then
                    MessageBox.Show("Error during the parse of input file:" & vbCrLf & _
                                    NavFile & vbCrLf & _
                                    "Error at line: " & CStr((tempNum + 1)))
                    ' Returning here leaves the drop-downs disabled, so another delimiter can be
                    ' chosen and View pressed again.
                    Exit Sub

                End If

                'fill the preview only for the first line
                If tempNum = 0 Then
                    ' read the number of column for the input file
                    ' and assign them to the DGV and ComboBoxes
                    DGV1.Columns.Clear()
                    ' The column list is built only once, from the first line.
                    CB1.Items.Clear()
                    CB2.Items.Clear()
                    CB3.Items.Clear()
                    CB4.Items.Clear()
                    CB5.Items.Clear()
                    CBdatetime.Items.Clear()
                    CBtime2.Items.Clear()

                    'initialite the combo box
                    CB1.Items.Add("None")
                    CB2.Items.Add("None")
                    CB3.Items.Add("None")
                    CB4.Items.Add("None")
                    CB5.Items.Add("None")
                    CBdatetime.Items.Add("None")
                    CBtime2.Items.Add("None")


                    ' Labels are one-based ("Column 1" is index 0); CBchecks converts them back.
                    ' For example, colNumber = 3 gives four columns, "Column 1" to "Column 4".
                    For i = 1 To colNumber + 1

                        Dim col As New DataGridViewTextBoxCell
                        Dim AddCol As New DataGridViewColumn

                        AddCol.CellTemplate = col
                        AddCol.Name = ("col" & CStr(i))
                        AddCol.HeaderText = ("Column " & CStr(i))

                        DGV1.Columns.Add(AddCol)
                        ' assign columns to the drop down menu
                        CB1.Items.Add("Column " & CStr(i))
                        CB2.Items.Add("Column " & CStr(i))
                        CB3.Items.Add("Column " & CStr(i))
                        CB4.Items.Add("Column " & CStr(i))
                        CB5.Items.Add("Column " & CStr(i))
                        CBdatetime.Items.Add("Column " & CStr(i))
                        CBtime2.Items.Add("Column " & CStr(i))
                    Next
                End If

                If Test Then

                    ' ReDim to colNumber gives colNumber + 1 entries, indexes 0 to colNumber, one
                    ' per grid column.
                    ReDim newDGVr(colNumber)

                    For i = 0 To colNumber

                        newDGVr(i) = Temp(i)

                    Next

                    DGV1.Rows.Add(newDGVr)
                Else
                    error1 = "Error during the parse of input file." & vbCrLf
                    error1 = error1 & "Error at line: " & CStr((tempNum + 1))

                    MessageBox.Show(error1, "PARSE ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' increasing counter
                tempNum = tempNum + 1

            Loop

        End Using

        ' Each mapping starts over at "None" after a new parse, because the old column labels may
        ' no longer match.
        CB1.Text = "None"
        CB2.Text = "None"
        CB3.Text = "None"
        CB4.Text = "None"
        CB5.Text = "None"
        CBdatetime.Text = "None"
        CBtime2.Text = "None"

        CB1.Enabled = True
        CB2.Enabled = True
        CB3.Enabled = True
        CB4.Enabled = True
        CB5.Enabled = True
        CbInvertElev.Enabled = True
        CBdatetime.Enabled = True
        CBtime2.Enabled = True
        BTok.Enabled = True
        DGV1.Enabled = True



    End Sub

    ''' <summary>
    ''' Rebuilds the X, Y, Z, FIX and NAME indexes from the drop-downs; TIME1, TIME2 and TIMEFMT are
    ''' not reset here, so they keep what the date controls last set.
    ''' </summary>
    Private Sub BTok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTok.Click

        Dim selDel As String
        Dim PassXY As Boolean = True
        Dim PassZ As Boolean, PassF As Boolean
        Dim PassN As Boolean, PassT As Boolean

        NavFormat.X = 99
        NavFormat.Y = 99
        NavFormat.Z = 99
        NavFormat.FIX = 99
        NavFormat.NAME = 99
        NavFormat.standard = False

        ' set the delimiter 
        selDel = CBdel.Text
        ' With no Case Else, unrecognised delimiter text keeps the delimiter from the last View.
        Select Case selDel
            Case "Comma"
                NavFormat.delimiter = ","
            Case "Tab"
                NavFormat.delimiter = vbTab
            Case "Space"
                NavFormat.delimiter = " "
            Case "Semicolon"
                NavFormat.delimiter = ";"

        End Select

        ' assign variables index

        NavFormat.X = CBchecks(CB1.Text)
        NavFormat.Y = CBchecks(CB2.Text)
        NavFormat.Z = CBchecks(CB3.Text)
        NavFormat.FIX = CBchecks(CB4.Text)
        NavFormat.NAME = CBchecks(CB5.Text)

        'vital element: X and Y

        If NavFormat.X = 99 Then
            ' X and Y are required; a missing one ends the handler with the form still open.
            PassXY = False
            MessageBox.Show("No X selected", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If NavFormat.Y = 99 Then
            PassXY = False
            MessageBox.Show("No Y selected", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Z, FIX, NAME and time are optional: Yes continues with the index left at 99, and No
        ' returns to the form.
        If NavFormat.Z = 99 Then
            If MessageBox.Show("No Z selected" & vbCrLf & _
                                "Do you want to continue?", "Error", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.Yes Then
                PassZ = True
            Else
                PassZ = False
                Exit Sub
            End If
        Else
            PassZ = True
            InvertElev = CbInvertElev.Checked
        End If

        If NavFormat.FIX = 99 Then
            If MessageBox.Show("No FIX selected" & vbCrLf & _
                               "Do you want to continue?", "Error", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.Yes Then
                PassF = True
            Else
                PassF = False
                Exit Sub
            End If
        Else
            PassF = True
        End If

        If NavFormat.NAME = 99 Then
            If MessageBox.Show("No NAME selected" & vbCrLf & _
                               "Do you want to continue?", "Error", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.Yes Then
                PassN = True
            Else
                PassN = False
                Exit Sub
            End If
        Else
            PassN = True
        End If

        'check Time format
        If NavFormat.TIME1 = 99 Then
            ' TIME1 is stored only when the format dialog is accepted, so a date column picked
            ' without confirming a format still arrives here as 99.
            If MessageBox.Show("No TIME selected" & vbCrLf & _
                               "Do you want to continue?", "Error", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.Yes Then
                PassT = True
            Else
                PassT = False
                Exit Sub
            End If
        Else
            ' Orange means a date column changed after the last confirmed format, so TIME1 may
            ' still hold an older column; OK refuses until the dialog is accepted again.
            If TimeExample.BackColor = Color.Orange Then
                MessageBox.Show("Time format not defined.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                PassT = False
                Exit Sub
            Else
                PassT = True
            End If
        End If

        If PassXY And PassZ And PassF And PassN And PassT Then

            ' A ShowDialog caller sees OK and can then read NavFormat and InvertElev.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub BTcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTcancel.Click

        ' NavFormat keeps whatever the last View or OK put into it; only the Cancel result tells
        ' the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Maps a drop-down label to a zero-based column index, with "None" or empty text giving 99.
    ''' </summary>
    Public Function CBchecks(ByVal selcol As String) As Integer


        If selcol = "None" Then
            CBchecks = 99
        ElseIf selcol = "" Then
            CBchecks = 99
        Else
            ' Len - 7 skips the seven characters of "Column "; for "Column 12", length 9 leaves
            ' "12", giving index 11. Any other label text makes the conversion fail.
            CBchecks = CInt(Microsoft.VisualBasic.Right(selcol, Microsoft.VisualBasic.Len(selcol) - 7)) - 1
        End If

    End Function

    Private Sub BTdatetime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTdatetime.Click

        ' The dialog receives the current format and the sample text shown in TimeExample.
        Dim frmTimeFormat As New frmDateTimeFormat(NavFormat.TIMEFMT, Me.TimeExample.Text)

        If frmTimeFormat.ShowDialog = DialogResult.OK Then

            ' Both time indexes are stored only on acceptance, so they match the columns the
            ' format was confirmed against.
            NavFormat.TIME1 = CBchecks(CBdatetime.Text) ' set first only
            NavFormat.TIME2 = CBchecks(CBtime2.Text) ' set second only
            NavFormat.TIMEFMT = frmTimeFormat.TimeFormat
            ' Green clears the orange mark that OK checks.
            TimeExample.BackColor = Color.LightGreen

        End If

    End Sub

    Private Sub CBdatetime_SelectedIndexChanged(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) _
                                                Handles CBdatetime.SelectedIndexChanged, _
                                                CBtime2.SelectedIndexChanged

        Dim t1 As Integer
        Dim t2 As Integer

        t1 = CBchecks(CBdatetime.Text)

        ' two different fields for time/date
        ' as in xyz files  
        t2 = CBchecks(CBtime2.Text)


        ' A change of either date column invalidates the confirmed format until the dialog is
        ' accepted again.
        TimeExample.BackColor = Color.Orange

        If t1 <> 99 Then
            ' The sample comes from the first grid row, so this relies on View having added a row.
            ' For example, "Column 2" and "Column 3" show cells 1 and 2 of row 0 joined by a
            ' space.
            TimeExample.Text = DGV1.Item(t1, 0).Value.ToString()
            ' The second column is used only together with the first; with the date column at
            ' "None", a chosen second column is ignored.
            If t2 <> 99 Then
                TimeExample.Text = TimeExample.Text & " " & DGV1.Item(t2, 0).Value.ToString()
            End If
            BTdatetime.Enabled = True
        Else
            'disabling timeformat button 
            TimeExample.Text = "Not Available"
            ' No date column: no time is read, so OK asks "No TIME selected" instead.
            NavFormat.TIME1 = 99
            BTdatetime.Enabled = False
        End If

    End Sub


End Class

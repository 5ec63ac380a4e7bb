' A dialog for building a date/time format string by clicking labels that splice tokens into
' TextBox1, then testing it against a sample time string. The constructor stores the starting
' format and sample, and Load shows both and runs an initial parse. ParseDateTime uses the
' invariant culture to fill the month calendar and the hour, minute and second labels, or shows
' 1970-01-01 00:00:00 when parsing fails. OK stays disabled until the parse button succeeds on the
' current text, and every edit disables it again.
Imports System.Globalization

Public Class frmDateTimeFormat

    Private DateTimeFormat As String
    Private ExampleTime As String
    Private TempDate As DateTime

    ''' <summary>
    ''' Returns the constructor's format until ButtonOK is clicked, which overwrites it with the
    ''' text box contents.
    ''' </summary>
    Public ReadOnly Property TimeFormat() As String
        Get
            Return DateTimeFormat
        End Get
    End Property

    Public Sub New(DTformat As String, TimeString As String)

        ' This call is required by the designer.
        InitializeComponent()
        DateTimeFormat = DTformat
        ExampleTime = TimeString

    End Sub

    Private Sub frmDateTimeFormat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = DateTimeFormat
        LbInTime.Text = ExampleTime

        ' The result is ignored; the call only fills the calendar and time labels for the starting
        ' format.
        If ParseDateTime(ExampleTime, DateTimeFormat) Then

        End If
        ' OK starts disabled even if the starting format parses, so the user must press the parse
        ' button first.
        ButtonOK.Enabled = False
    End Sub


    Private Sub LabelClick(sender As Object, e As EventArgs) Handles _
        Label1.Click, Label2.Click, Label3.Click, Label4.Click, Label5.Click, Label6.Click, Label7.Click, Label8.Click, Label9.Click, Label10.Click, Label11.Click, Label14.Click, Label15.Click, Label16.Click, Label17.Click

        Dim SelEndIN, SelEndin2 As Integer
        Dim StartBit, EndBit, TextToInsert, TextFirst As String
        ' Replaces the current selection with the clicked token. For example, with "dd-MM" and "-"
        ' selected (start 2, length 1), Label7 yields "dd" + "/" + "MM" = "dd/MM".
        SelEndIN = TextBox1.SelectionStart
        SelEndin2 = SelEndIN + TextBox1.SelectionLength
        TextFirst = Microsoft.VisualBasic.Left(TextBox1.Text, SelEndIN)

        If SelEndin2 >= TextBox1.TextLength Then
            EndBit = ""
        Else
            EndBit = Mid(TextBox1.Text, SelEndin2 + 1)
        End If

        If sender Is Label1 Then
            TextToInsert = "dd"
        ElseIf sender Is Label2 Then
            TextToInsert = "MM"
        ElseIf sender Is Label3 Then
            TextToInsert = "yyyy"
        ElseIf sender Is Label4 Then
            TextToInsert = "HH"
        ElseIf sender Is Label5 Then
            TextToInsert = "mm"
        ElseIf sender Is Label6 Then
            TextToInsert = "ss"
        ElseIf sender Is Label7 Then
            TextToInsert = "/"
        ElseIf sender Is Label8 Then
            TextToInsert = "-"
        ElseIf sender Is Label9 Then
            TextToInsert = ":"
        ElseIf sender Is Label10 Then
            TextToInsert = "."
        ElseIf sender Is Label11 Then
            TextToInsert = " "
        ElseIf sender Is Label14 Then
            TextToInsert = "fff"
        ElseIf sender Is Label15 Then
            TextToInsert = ","
        ElseIf sender Is Label16 Then
            TextToInsert = ";"
        ElseIf sender Is Label17 Then
            ' In .NET custom formats, a backslash makes the next character a literal.
            TextToInsert = "\"
        Else
            TextToInsert = ""
        End If

        StartBit = TextFirst + TextToInsert + EndBit
        ' Setting Text raises TextChanged, which disables OK.
        TextBox1.Text = StartBit
        TextBox1.SelectionLength = 0
        ' Placing the caret after the inserted token lets repeated clicks build the format left to
        ' right.
        TextBox1.SelectionStart = SelEndIN + Len(TextToInsert)

    End Sub

    Public Function ParseDateTime(DateTimeString As String, FormatString As String) As Boolean

        ' The whole string must match the format exactly. TempDate is a field, so it keeps the
        ' last parsed or fallback value.
        If DateTime.TryParseExact(DateTimeString, FormatString, CultureInfo.InvariantCulture, DateTimeStyles.AssumeLocal, TempDate) Then
            MonthCalendar1.TodayDate = TempDate
            MonthCalendar1.SetDate(TempDate)
            OutHour.Text = "Hours: " & Format(TempDate, "HH")
            OutMinute.Text = "Minutes: " & Format(TempDate, "mm")
            OutSecond.Text = "Seconds: " & Format(TempDate, "ss")
            Return True
        Else
            ' On failure, the controls show a fixed midnight date instead of keeping stale values.
            TempDate = DateTime.ParseExact("1970-01-01 00:00:00", "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            MonthCalendar1.TodayDate = TempDate
            MonthCalendar1.SetDate(TempDate)
            OutHour.Text = "Hours: " & Format(TempDate, "HH")
            OutMinute.Text = "Minutes: " & Format(TempDate, "mm")
            OutSecond.Text = "Seconds: " & Format(TempDate, "ss")
            Return False
        End If

    End Function

    Private Sub BTparse_Click(sender As Object, e As EventArgs) Handles BTparse.Click
        If ParseDateTime(ExampleTime, TextBox1.Text) Then
            BTparse.BackColor = Drawing.Color.Green
            ButtonOK.Enabled = True
        Else
            BTparse.BackColor = Drawing.Color.Red
            ButtonOK.Enabled = False
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' An edited format has to pass Try Parse again before OK.
        ButtonOK.Enabled = False
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        ' The format is committed only here, so cancelling leaves TimeFormat unchanged.
        DateTimeFormat = TextBox1.Text
    End Sub

End Class

Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once for all tests, as a user does, and runs test steps on its UI thread,
''' where its forms, their default instances and their workers' completion events live.
''' </summary>
Friend Module Ui

    Private Host As Form

    ''' <summary>The main form's state as the program's start left it, read before any test step.</summary>
    Public StartState As Dictionary(Of String, Object)

    ''' <summary>
    ''' Runs NavImport's own Main on a thread of its own: that makes NavImport.exe the entry
    ''' assembly and shows frmMain's default instance as the main form.
    ''' </summary>
    Private Sub Start()
        Dim exe As String = GetType(frmMain).Assembly.Location
        Dim t As New Thread(Sub() AppDomain.CurrentDomain.ExecuteAssembly(exe))
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do While Host Is Nothing
            If sw.Elapsed.TotalSeconds > 60 Then Throw New TimeoutException("NavImport did not start")
            Thread.Sleep(100)
            Host = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault(Function(f) f.Visible AndAlso f.IsHandleCreated AndAlso f.InvokeRequired)
        Loop
        StartState = Run(Function()
                             Dim m As frmMain = DirectCast(Host, frmMain)
                             Dim state As New Dictionary(Of String, Object)
                             state("Text") = m.Text
                             For Each c As Control In {m.BTin, m.BTPlotPref, m.BTparse, m.BTsmooth, m.BTreset, m.BTview, m.BtExpDGN, m.BtExportKml}
                                 state(c.Name) = c.Enabled
                             Next
                             For Each pb As PictureBox In {m.PB1, m.PB2, m.PB4}
                                 state(pb.Name) = DirectCast(pb.Image, Bitmap).GetPixel(8, 8).ToArgb()
                             Next
                             Return state
                         End Function)
    End Sub

    ''' <summary>What an action started with Post threw; the next step on the UI thread throws it on.</summary>
    Private PostError As Exception

    ''' <summary>Runs f on the UI thread and returns its result.</summary>
    Public Function Run(Of T)(f As Func(Of T)) As T
        If Host Is Nothing Then Start()
        ' Without the test's execution context the step sees the program's own default
        ' instances (frmMain, frmSmooth ...), not new ones.
        Dim result As T
        Using ExecutionContext.SuppressFlow()
            result = DirectCast(Host.Invoke(f), T)
        End Using
        Dim posted As Exception = Interlocked.Exchange(PostError, Nothing)
        If posted IsNot Nothing Then Throw New InvalidOperationException("A posted step threw: " & posted.Message, posted)
        Return result
    End Function

    Public Sub Run(a As Action)
        Run(Function()
                a()
                Return True
            End Function)
    End Sub

    ''' <summary>
    ''' Starts a on the UI thread without waiting, for actions that open a modal dialog, and returns
    ''' a condition that holds once a has ended. What a throws is kept for the next step, as
    ''' BeginInvoke would drop it.
    ''' </summary>
    Public Function Post(a As Action) As Func(Of Boolean)
        If Host Is Nothing Then Start()
        Dim ended As Boolean
        Using ExecutionContext.SuppressFlow()
            Host.BeginInvoke(Sub()
                                 Try
                                     a()
                                 Catch ex As Exception
                                     PostError = ex
                                 Finally
                                     ended = True
                                 End Try
                             End Sub)
        End Using
        Return Function() ended
    End Function

    ''' <summary>
    ''' Runs a with the named culture on this thread and on the program's UI thread, whose workers
    ''' take it on, then restores both. a must wait until the completion handlers it causes have
    ''' ended, as they put their worker's culture back on the UI thread when they end.
    ''' </summary>
    Public Sub WithCulture(name As String, a As Action)
        Dim culture As New Globalization.CultureInfo(name)
        Dim before As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
        Dim uiBefore As Globalization.CultureInfo = Run(Function() Thread.CurrentThread.CurrentCulture)
        Run(Sub() Thread.CurrentThread.CurrentCulture = culture)
        Thread.CurrentThread.CurrentCulture = culture
        Try
            a()
        Finally
            Thread.CurrentThread.CurrentCulture = before
            Run(Sub() Thread.CurrentThread.CurrentCulture = uiBefore)
        End Try
    End Sub

    ''' <summary>Waits until cond, evaluated on the UI thread, holds.</summary>
    Public Sub WaitFor(cond As Func(Of Boolean), Optional seconds As Integer = 60)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do Until Run(cond)
            If sw.Elapsed.TotalSeconds > seconds Then Throw New TimeoutException("UI condition not met")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Waits for a visible form of type T (a dialog the program opened) and returns it.</summary>
    Public Function WaitForm(Of T As Form)() As T
        Dim found As T = Nothing
        WaitFor(Function()
                    found = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                    Return found IsNot Nothing
                End Function)
        Return found
    End Function

    ''' <summary>The program's main form, frmMain's default instance on the program's UI thread.</summary>
    Public Function Main() As frmMain
        Return Run(Function() Global.NavImport.My.MyProject.Forms.frmMain)
    End Function

    ''' <summary>
    ''' Answers the message box the program shows next by pressing the given button, and returns
    ''' the box's caption.
    ''' </summary>
    Public Function AnswerMessageBox(answer As DialogResult) As String
        Dim box As Form = Nothing
        WaitFor(Function()
                    box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm")
                    Return box IsNot Nothing
                End Function)
        Dim caption As String = Run(Function()
                                        Dim button As Button = box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = answer.ToString())
                                        button.PerformClick()
                                        Return box.Text
                                    End Function)
        WaitFor(Function() Not box.Visible)
        Return caption
    End Function

    ''' <summary>Answers the file dialog the program shows next: Cancel, or the given file name and OK.</summary>
    Public Sub AnswerFileDialog(Optional fileName As String = Nothing)
        Dim dialog As Form = Nothing
        WaitFor(Function()
                    dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "DialogForm")
                    Return dialog IsNot Nothing
                End Function)
        Run(Sub()
                Dim buttons As IEnumerable(Of Button) = dialog.Controls.OfType(Of Button)()
                If fileName Is Nothing Then
                    buttons.First(Function(b) b.Text = "Cancel").PerformClick()
                Else
                    dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                    buttons.First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                End If
            End Sub)
        WaitFor(Function() Not dialog.Visible)
    End Sub

    ''' <summary>Shows the dialog make creates, modally, lets drive work it and waits until it closes.</summary>
    Public Function ShowDialog(Of T As Form)(make As Func(Of T), drive As Action(Of T)) As T
        Dim dialog As T = Nothing
        Post(Sub()
                 dialog = make()
                 dialog.ShowDialog()
             End Sub)
        WaitFor(Function() dialog IsNot Nothing AndAlso dialog.Visible)
        Run(Sub() drive(dialog))
        WaitFor(Function() Not dialog.Visible)
        Return dialog
    End Function

End Module

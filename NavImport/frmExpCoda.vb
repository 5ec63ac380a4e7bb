' Exports navigation records as tab-separated .cnv text files, one file per line range. The
' constructor receives the full record array and the ranges. Choosing an output folder enables the
' export button. The export then runs on a BackgroundWorker, which copies each range out of the
' shared record array, writes it with CreateCnvFile and collects the paths that failed. The
' completion handler reports on the form's thread either success or the list of failed paths.
Imports GeoLibrary
Imports System.IO

Public Class frmExpCoda
    ''' <summary>
    ''' Full record array from the constructor; each range's StartIndex and EndIndex point into it.
    ''' </summary>
    Dim OutNav() As Structures.navevent
    Dim LineRng() As Structures.NavRange

    Public Sub New(ExportNav() As Structures.navevent, LineRanges() As Structures.NavRange)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        OutNav = ExportNav
        LineRng = LineRanges
    End Sub


    Private Sub frmExpCoda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = My.Resources.MoonStar1

        ' Resetta la label con il path di output
        LbDestPath.Text = ""
        LbDestPath.Enabled = False
        ' Export stays disabled until a folder is picked in BtSelFolder_Click, which fills the
        ' label that BtExport_Click passes to the worker.
        BtExport.Enabled = False

    End Sub

    Private Sub BtSelFolder_Click(sender As Object, e As EventArgs) Handles BtSelFolder.Click
        Dim objSelFolder As New FolderBrowserDialog
        Dim OutFolder As String

        With objSelFolder
            .Description = "Select the output folder"
            .RootFolder = Environment.SpecialFolder.MyComputer
            .SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            .ShowNewFolderButton = True
        End With
        If objSelFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Predispone il nome della cartella di outputpath
            OutFolder = objSelFolder.SelectedPath
            ' DoWork joins the folder and the range name directly, so a trailing backslash is
            ' needed: "C:\Out" becomes "C:\Out\".
            If Strings.Right(OutFolder, 1) <> "\" Then
                OutFolder = OutFolder & "\"
            End If

            LbDestPath.Text = OutFolder

            BtExport.Enabled = True
        End If

    End Sub

    Private Sub BtExport_Click(sender As Object, e As EventArgs) Handles BtExport.Click
        ' Three slots are allocated, but only slot 0 (the output folder) is filled and read.
        Dim WMain(2) As Object


        ' Parametri della elaborazione in view
        WMain(0) = LbDestPath.Text

        ' The path travels as the worker argument, so DoWork does not read the label. A running
        ' export is not started again.
        If BgwExpCoda.IsBusy Then Exit Sub
        BgwExpCoda.RunWorkerAsync(WMain)

    End Sub

    Private Sub BgwExpCoda_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgwExpCoda.DoWork



        Dim Parms(2) As Object
        Dim OutPath As String

        Parms = e.Argument
        ' out folder
        OutPath = CType(Parms(0), String)


        Dim CodaNav() As Structures.navevent
        ' Each failed path is appended after a CRLF, so this stays "" only when every file was
        ' written, and RunWorkerCompleted uses that to choose the success message.
        Dim Failed As String = ""


        ' Per ogni Linea di rilievi testati
        For i = 0 To LineRng.Count - 1
            ' Ridimensiona l'array di out file
            ReDim CodaNav(LineRng(i).EndIndex - LineRng(i).StartIndex)
            ' copia le registrazioni 
            For j = 0 To LineRng(i).EndIndex - LineRng(i).StartIndex
                ' Ranges are inclusive: with StartIndex 10 and EndIndex 14, CodaNav is resized to
                ' upper bound 4 (5 items) and j = 0..4 copies OutNav(10..14).
                CodaNav(j) = OutNav(j + LineRng(i).StartIndex)
            Next
            ' Predispone il nome del file con il path
            Dim CnvName As String

            CnvName = OutPath & LineRng(i).Name
            ' The last four characters of the name are replaced with ".cnv", e.g. "C:\Out\" &
            ' "L01.nav" gives "C:\Out\L01.cnv".
            CnvName = Strings.Left(CnvName, Len(CnvName) - 4) & ".cnv"
            ' Export in formato coda RDL
            If Not CreateCnvFile(CodaNav, CnvName) Then Failed &= vbCrLf & CnvName

        Next

        ' The files that could not be written go to RunWorkerCompleted, which reports on the form's
        ' thread.
        e.Result = Failed

    End Sub

    Private Sub BgwExpCoda_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwExpCoda.RunWorkerCompleted
        ' Exceptions raised in DoWork outside CreateCnvFile arrive here as e.Error; write failures
        ' are caught inside CreateCnvFile and arrive only as paths in e.Result.
        If e.Error IsNot Nothing Then
            System.Windows.Forms.MessageBox.Show(e.Error.Message, "Export to Coda", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf CStr(e.Result) = "" Then
            System.Windows.Forms.MessageBox.Show("Export completed!")
        Else
            System.Windows.Forms.MessageBox.Show("These files could not be written:" & CStr(e.Result), "Export to Coda", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Writes one header row, then one row per record with eleven tab-separated columns in header
    ''' order. It returns False instead of throwing, so one failed file does not stop the remaining
    ''' ranges.
    ''' </summary>
    Private Function CreateCnvFile(ByVal ContentNav() As Structures.navevent, ByVal CnvName As String) As Boolean
        Try

            ' Dichiara le variabili locali
            Dim CnvRow As String

            ' A StreamWriter opened on a path overwrites any existing file, and Using closes it
            ' even when a write throws.
            Using CnvWriter As New StreamWriter(CnvName)
                With CnvWriter
                    CnvRow = "DATE_UTC" & vbTab
                    CnvRow = CnvRow & "FIXNO" & vbTab
                    CnvRow = CnvRow & "EASTING" & vbTab
                    CnvRow = CnvRow & "NORTHING" & vbTab
                    CnvRow = CnvRow & "HEADING" & vbTab
                    CnvRow = CnvRow & "KP" & vbTab
                    CnvRow = CnvRow & "DCC" & vbTab
                    CnvRow = CnvRow & "LAYBACK" & vbTab
                    CnvRow = CnvRow & "OFFSET" & vbTab
                    CnvRow = CnvRow & "FISH_HEIGHT" & vbTab
                    CnvRow = CnvRow & "WATER_DEPTH"
                    .WriteLine(CnvRow)
                    For k = 0 To ContentNav.Count - 1
                        ' FormatNumber arguments are decimals, leading zero on, parentheses for
                        ' negatives off and digit grouping off, so no thousands separators break
                        ' the columns; the decimal separator follows the current culture.
                        CnvRow = FormatNumber(FormatPosixTime(ContentNav(k).Time), 3, True, False, False) & vbTab
                        CnvRow = CnvRow & FormatNumber(ContentNav(k).Fix, 0, True, False, False) & vbTab
                        CnvRow = CnvRow & FormatNumber(ContentNav(k).X, 3, True, False, False) & vbTab
                        CnvRow = CnvRow & FormatNumber(ContentNav(k).Y, 3, True, False, False) & vbTab
                        ' A NaN value is written as "*", so every row keeps the same number of
                        ' columns.
                        If Double.IsNaN(ContentNav(k).Heading) Then
                            CnvRow = CnvRow & "*" & vbTab
                        Else
                            CnvRow = CnvRow & FormatNumber(ContentNav(k).Heading, 6, True, False, False) & vbTab
                        End If
                        If Double.IsNaN(ContentNav(k).KP) Then
                            CnvRow = CnvRow & "*" & vbTab
                        Else
                            ' KP is divided by 1000 before formatting, e.g. 12345 is written as
                            ' 12.345000.
                            CnvRow = CnvRow & FormatNumber(ContentNav(k).KP / 1000, 6, True, False, False) & vbTab
                        End If
                        If Double.IsNaN(ContentNav(k).DCC) Then
                            CnvRow = CnvRow & "*" & vbTab
                        Else
                            CnvRow = CnvRow & FormatNumber(ContentNav(k).DCC, 3, True, False, False) & vbTab
                        End If
                        If Double.IsNaN(ContentNav(k).Layback) Then
                            CnvRow = CnvRow & "*" & vbTab
                        Else
                            CnvRow = CnvRow & FormatNumber(ContentNav(k).Layback, 3, True, False, False) & vbTab
                        End If
                        If Double.IsNaN(ContentNav(k).FishOffset) Then
                            CnvRow = CnvRow & "*" & vbTab
                        Else
                            CnvRow = CnvRow & FormatNumber(ContentNav(k).FishOffset, 3, True, False, False) & vbTab
                        End If
                        If Double.IsNaN(ContentNav(k).FishHeight) Then
                            CnvRow = CnvRow & "*" & vbTab
                        Else
                            CnvRow = CnvRow & FormatNumber(ContentNav(k).FishHeight, 3, True, False, False) & vbTab
                        End If
                        If Double.IsNaN(ContentNav(k).Z) Then
                            CnvRow = CnvRow & "*"
                        Else
                            ' Water depth is written as a positive number, e.g. Z = -42.5 gives
                            ' 42.500; this last column has no trailing tab.
                            CnvRow = CnvRow & FormatNumber(Math.Abs(ContentNav(k).Z), 3, True, False, False)
                        End If
                        .WriteLine(CnvRow)
                    Next
                End With
            End Using


            CreateCnvFile = True
        Catch ex As Exception
            ' The exception is discarded; DoWork only records the file path as failed.
            CreateCnvFile = False
        End Try

    End Function
End Class

''' <summary>
''' Composes the format of the time labels the plots write, showing the sample time formatted with
''' it. Unlike frmDateTimeFormat, which parses input text, any format that formats is accepted.
''' </summary>
Public Class frmTimePlotFormat

    Private LabelFormat As String
    Private SampleTime As Date

    Public ReadOnly Property TimeFormat() As String
        Get
            Return LabelFormat
        End Get
    End Property

    Public Sub New(TFormat As String, Sample As Date)

        ' This call is required by the designer.
        InitializeComponent()
        LabelFormat = TFormat
        SampleTime = Sample

    End Sub

    Private Sub frmTimePlotFormat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TbSample.ReadOnly = True
        TbFormat.Text = LabelFormat
    End Sub

    Private Sub TbFormat_TextChanged(sender As Object, e As EventArgs) Handles TbFormat.TextChanged
        Try
            TbSample.Text = Format(SampleTime, TbFormat.Text)
            BtOK.Enabled = TbFormat.Text <> ""
        Catch ex As FormatException
            TbSample.Text = "Invalid format"
            BtOK.Enabled = False
        End Try
    End Sub

    Private Sub BtOK_Click(sender As Object, e As EventArgs) Handles BtOK.Click
        ' Only OK updates the format, so after Cancel TimeFormat still returns the one passed in.
        LabelFormat = TbFormat.Text
        DialogResult = DialogResult.OK
    End Sub

End Class

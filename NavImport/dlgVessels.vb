''' <summary>
''' Asks for a name: a new or renamed vessel, source or streamer. The title says which.
''' </summary>
Public Class dlgVessels

    Private EnteredName As String = ""

    Public ReadOnly Property NewName As String
        Get
            Return EnteredName
        End Get
    End Property

    Public Sub New(Title As String)

        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = Title

    End Sub

    Private Sub BtOK_Click(sender As Object, e As EventArgs) Handles BtOK.Click
        ' An empty name is refused; the dialog stays open.
        If Trim(TbName.Text) = "" Then Exit Sub
        EnteredName = Trim(TbName.Text)
        DialogResult = DialogResult.OK
    End Sub

End Class

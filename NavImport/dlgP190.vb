''' <summary>
''' Asks for a year and a depth-inversion choice, which the caller reads through SelectedYear and
''' InvertDepth after ShowDialog returns.
''' </summary>
Public Class dlgP190

    Public ReadOnly Property SelectedYear As Integer
        Get
            ' The up-down control holds a Decimal, which is narrowed to Integer on return.
            Return NumYear.Value
        End Get
    End Property

    Public ReadOnly Property InvertDepth As Boolean
        Get
            Return CbInvertDepth.Checked
        End Get
    End Property


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class

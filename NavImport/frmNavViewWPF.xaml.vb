' Lets Environment members such as NewLine be used without the class name.
Imports System.Environment
Class frmNavViewWPF


    Private Sub DrawNav()

    End Sub

End Class

''' <summary>
''' Picks an ellipsoid from the EPSG list or takes one typed in. Cancel leaves the caller's value.
''' </summary>
Public Class frmEllipsoid

    Private Ellipsoids() As Ellipsoid
    Private Result As Ellipsoid

    Public ReadOnly Property SelectedEllipsoid As Ellipsoid
        Get
            Return Result
        End Get
    End Property

    Public Sub New(ActualEllipsoid As Ellipsoid)

        ' This call is required by the designer.
        InitializeComponent()

        Result = ActualEllipsoid
        ' Items are added in array order, so item i is Ellipsoids(i), which
        ' CbEllipsoid_SelectedIndexChanged relies on.
        EPSGellipsoids.PopulateArray(Ellipsoids)
        For Each ell As Ellipsoid In Ellipsoids
            CbEllipsoid.Items.Add(ell.ID & " - " & ell.Name)
            ' Selecting the entry raises SelectedIndexChanged, which shows the list values.
            ' ShowEllipsoid below then shows the caller's own values, so a typed-in ellipsoid that
            ' shares an EPSG code keeps its numbers.
            If ell.ID = ActualEllipsoid.ID Then CbEllipsoid.SelectedIndex = CbEllipsoid.Items.Count - 1
        Next
        ShowEllipsoid(ActualEllipsoid)

    End Sub

    Private Sub ShowEllipsoid(ell As Ellipsoid)
        TbCode.Text = CStr(ell.ID)
        TbName.Text = ell.Name
        TbSemiMajor.Text = CStr(ell.SemiMayorAxis)
        TbInvFlat.Text = CStr(ell.InvFlattening)
    End Sub

    Private Sub CbEllipsoid_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbEllipsoid.SelectedIndexChanged
        ShowEllipsoid(Ellipsoids(CbEllipsoid.SelectedIndex))
    End Sub

    Private Sub BtOK_Click(sender As Object, e As EventArgs) Handles BtOK.Click
        Try
            ' OK always builds a new Ellipsoid from the text boxes, whether it was picked or
            ' typed. A non-numeric field throws InvalidCastException and keeps the dialog open.
            Result = New Ellipsoid(CInt(TbCode.Text), TbName.Text, CDbl(TbSemiMajor.Text), CDbl(TbInvFlat.Text))
            DialogResult = DialogResult.OK
        Catch ex As InvalidCastException
            MessageBox.Show("Code, semi major axis and inverse flattening must be numbers.", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class

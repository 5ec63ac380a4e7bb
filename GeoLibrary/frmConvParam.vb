''' <summary>
''' Edits the conversion to WGS 84: method, shifts, rotations in arc-seconds, scale in ppm, the
''' reference point of Molodensky-Badekas and the datum name. Cancel leaves the caller's value.
''' </summary>
Public Class frmConvParam

    ''' <summary>
    ''' This starts as the caller's own instance, so Cancel hands back that object. OK replaces it
    ''' with a new one from SetConversion instead of changing it.
    ''' </summary>
    Private Result As ConversionParameters

    Public ReadOnly Property SelectedToWgs84 As ConversionParameters
        Get
            Return Result
        End Get
    End Property

    Public Sub New(ActualConversion As ConversionParameters)

        ' This call is required by the designer.
        InitializeComponent()

        Result = ActualConversion
        ' The item order matches both "GPCM" below and the SelectedIndex cases: 0 translation, 1
        ' position vector, 2 coordinate frame, 3 Molodensky-Badekas.
        CbMethod.Items.AddRange({"Geocentric Translation", "Position Vector", "Coordinate Frame", "Molodensky-Badekas"})
        With ActualConversion
            TbDX.Text = CStr(.DeltaX)
            TbDY.Text = CStr(.DeltaY)
            TbDZ.Text = CStr(.DeltaZ)
            TbRX.Text = CStr(.RotationXsec)
            TbRY.Text = CStr(.RotationYsec)
            TbRZ.Text = CStr(.RotationZsec)
            TbScale.Text = CStr(.ScaleFactorPPM)
            TbXp.Text = CStr(.RotationPointX)
            TbYp.Text = CStr(.RotationPointY)
            TbZp.Text = CStr(.RotationPointZ)
            TbDatum.Text = .DatumName
            ' IndexOf gives −1 for an unknown first letter, and Max turns that into 0. For
            ' example, "Coordinate Frame" gives C, which is index 2. Setting SelectedIndex raises
            ' SelectedIndexChanged, which sets which fields are enabled.
            CbMethod.SelectedIndex = Math.Max(0, "GPCM".IndexOf(UCase(Strings.Left(.Method, 1))))
        End With

    End Sub

    Private Sub CbMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbMethod.SelectedIndexChanged
        ' Only the fields the method uses are editable.
        Dim rotations As Boolean = CbMethod.SelectedIndex > 0
        Dim refPoint As Boolean = CbMethod.SelectedIndex = 3
        TbRX.Enabled = rotations
        TbRY.Enabled = rotations
        TbRZ.Enabled = rotations
        TbScale.Enabled = rotations
        TbXp.Enabled = refPoint
        TbYp.Enabled = refPoint
        TbZp.Enabled = refPoint
    End Sub

    Private Sub BtOK_Click(sender As Object, e As EventArgs) Handles BtOK.Click
        Try
            ' A non-numeric text makes CDbl throw InvalidCastException, and DialogResult is then
            ' never set, so the dialog stays open. Each case reads only the fields its method
            ' uses.
            Dim dx As Double = CDbl(TbDX.Text), dy As Double = CDbl(TbDY.Text), dz As Double = CDbl(TbDZ.Text)
            Select Case CbMethod.SelectedIndex
                Case 0
                    Result = ConversionParameters.SetConversion(dx, dy, dz, TbDatum.Text)
                Case 1, 2
                    ' SelectedIndex = 1 is the isPositionVector argument, so index 2 stores
                    ' "Coordinate Frame".
                    Result = ConversionParameters.SetConversion(dx, dy, dz, DegRad(CDbl(TbRX.Text) / 3600), DegRad(CDbl(TbRY.Text) / 3600),
                                                                DegRad(CDbl(TbRZ.Text) / 3600), CDbl(TbScale.Text),
                                                                CbMethod.SelectedIndex = 1, TbDatum.Text)
                Case 3
                    Result = ConversionParameters.SetConversion(dx, dy, dz, DegRad(CDbl(TbRX.Text) / 3600), DegRad(CDbl(TbRY.Text) / 3600),
                                                                DegRad(CDbl(TbRZ.Text) / 3600), CDbl(TbScale.Text),
                                                                CDbl(TbXp.Text), CDbl(TbYp.Text), CDbl(TbZp.Text), TbDatum.Text)
            End Select
            ' Setting DialogResult on a modal form closes it.
            DialogResult = DialogResult.OK
        Catch ex As InvalidCastException
            MessageBox.Show("Every enabled field must be a number.", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class

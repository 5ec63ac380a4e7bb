''' <summary>
''' Edits a projection: method, UTM zone and hemisphere, origin (degrees), scale, false easting
''' and northing, the two parallels of LCC2, and a name. Cancel leaves the caller's value.
''' </summary>
Public Class frmProjection

    ''' <summary>
    ''' This starts as the caller's instance, so Cancel returns it unchanged. OK replaces it with a
    ''' new object.
    ''' </summary>
    Private Result As ProjectionParam

    Public ReadOnly Property SelectedProjection As ProjectionParam
        Get
            Return Result
        End Get
    End Property

    Public Sub New(ActualProjection As ProjectionParam)

        ' This call is required by the designer.
        InitializeComponent()

        Result = ActualProjection
        ' These are exactly the Method strings the Set functions store, so the case-sensitive
        ' IndexOf below finds them. Any other text falls back to index 0, UTM.
        CbMethod.Items.AddRange({"UTM", "TMerc", "Merc", "LCC1", "LCC2"})
        With ActualProjection
            ' Projections not built by SetUTM carry UTMzone 0, so the value is kept between 1 and
            ' 60 before the zone box gets it.
            NudZone.Value = Math.Max(1, Math.Min(60, .UTMzone))
            CkNorth.Checked = .IsNorthHemisphere
            ' Angles are shown in degrees here, and BtOK_Click converts them back with DegRad.
            TbLatOrigin.Text = CStr(RadDeg(.LatOrigin))
            TbLongOrigin.Text = CStr(RadDeg(.LongOrigin))
            TbScale.Text = CStr(.OriginScale)
            TbFalseE.Text = CStr(.FalseEasting)
            TbFalseN.Text = CStr(.FalseNorthing)
            TbParallel1.Text = CStr(RadDeg(.FirstParallel))
            TbParallel2.Text = CStr(RadDeg(.SecondParallel))
            TbName.Text = .Name
            ' Setting SelectedIndex raises CbMethod_SelectedIndexChanged, which sets the enabled
            ' fields.
            CbMethod.SelectedIndex = Math.Max(0, CbMethod.Items.IndexOf(.Method))
        End With

    End Sub

    Private Sub CbMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbMethod.SelectedIndexChanged
        ' Only the fields the method uses are editable.
        Dim method As String = CStr(CbMethod.SelectedItem)
        NudZone.Enabled = (method = "UTM")
        CkNorth.Enabled = (method = "UTM")
        TbLatOrigin.Enabled = (method = "TMerc" Or method = "LCC1" Or method = "LCC2")
        TbLongOrigin.Enabled = (method <> "UTM")
        ' Scale is locked for UTM, where SetUTM fixes 0.9996, and for LCC2, where EN2LL uses 1.
        TbScale.Enabled = (method = "TMerc" Or method = "Merc" Or method = "LCC1")
        TbFalseE.Enabled = (method <> "UTM")
        TbFalseN.Enabled = (method <> "UTM")
        TbParallel1.Enabled = (method = "LCC2")
        TbParallel2.Enabled = (method = "LCC2")
    End Sub

    Private Sub BtOK_Click(sender As Object, e As EventArgs) Handles BtOK.Click
        Try
            ' Each case parses only the fields enabled for its method. UTM takes the zone from the
            ' numeric control and parses no text, so it cannot fail here. For any other method,
            ' bad text throws InvalidCastException, and the dialog stays open with a message.
            Select Case CStr(CbMethod.SelectedItem)
                Case "UTM"
                    Result = ProjectionParam.SetUTM(CInt(NudZone.Value), CkNorth.Checked, TbName.Text)
                Case "TMerc"
                    Result = ProjectionParam.SetTMerc(DegRad(CDbl(TbLatOrigin.Text)), DegRad(CDbl(TbLongOrigin.Text)), CDbl(TbScale.Text),
                                                      CDbl(TbFalseE.Text), CDbl(TbFalseN.Text), TbName.Text)
                Case "Merc"
                    Result = ProjectionParam.SetMerc(DegRad(CDbl(TbLongOrigin.Text)), CDbl(TbScale.Text),
                                                     CDbl(TbFalseE.Text), CDbl(TbFalseN.Text), TbName.Text)
                Case "LCC1"
                    Result = ProjectionParam.SetLambertConical1parallel(DegRad(CDbl(TbLatOrigin.Text)), DegRad(CDbl(TbLongOrigin.Text)), CDbl(TbScale.Text),
                                                                        CDbl(TbFalseE.Text), CDbl(TbFalseN.Text), TbName.Text)
                Case "LCC2"
                    Result = ProjectionParam.SetLambertConical2parallels(DegRad(CDbl(TbLatOrigin.Text)), DegRad(CDbl(TbLongOrigin.Text)),
                                                                         DegRad(CDbl(TbParallel1.Text)), DegRad(CDbl(TbParallel2.Text)),
                                                                         CDbl(TbFalseE.Text), CDbl(TbFalseN.Text), TbName.Text)
            End Select
            DialogResult = DialogResult.OK
        Catch ex As InvalidCastException
            MessageBox.Show("Every enabled field must be a number.", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class

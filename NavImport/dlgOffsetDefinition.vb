''' <summary>
''' Defines an offset of the P1/90 header: name, vessel, polar or rectangular, and its two values.
''' </summary>
Public Class dlgOffsetDefinition

    Private EnteredName As String = ""
    Private EnteredVessel As Integer
    Private EnteredPolar As Boolean
    Private EnteredX As Double
    Private EnteredY As Double

    Public ReadOnly Property OffsetName As String
        Get
            Return EnteredName
        End Get
    End Property

    ''' <summary>0-based index into the vessel names given to the dialog.</summary>
    Public ReadOnly Property SelectedVessel As Integer
        Get
            Return EnteredVessel
        End Get
    End Property

    Public ReadOnly Property OffsetPolar As Boolean
        Get
            Return EnteredPolar
        End Get
    End Property

    Public ReadOnly Property Xrange As Double
        Get
            Return EnteredX
        End Get
    End Property

    Public ReadOnly Property Yangle As Double
        Get
            Return EnteredY
        End Get
    End Property

    ''' <summary>Adds a new offset.</summary>
    Public Sub New(VesselNames As String())

        ' This call is required by the designer.
        InitializeComponent()

        CbVessel.Items.AddRange(VesselNames)
        If CbVessel.Items.Count > 0 Then CbVessel.SelectedIndex = 0
        TbX.Text = "0"
        TbY.Text = "0"

    End Sub

    ''' <summary>Edits an offset: the dialog starts from its values.</summary>
    Public Sub New(VesselNames As String(), Offset As p190header.p190offset)

        Me.New(VesselNames)
        TbName.Text = Offset.OffsetName
        If Offset.VesselID >= 1 And Offset.VesselID <= CbVessel.Items.Count Then CbVessel.SelectedIndex = Offset.VesselID - 1
        CkPolar.Checked = Offset.IsPolar
        TbX.Text = CStr(Offset.X_Range)
        TbY.Text = CStr(Offset.Y_Angle)

    End Sub

    Private Sub BtOK_Click(sender As Object, e As EventArgs) Handles BtOK.Click
        If Trim(TbName.Text) = "" Or Not IsNumeric(TbX.Text) Or Not IsNumeric(TbY.Text) Then
            MessageBox.Show("Give the offset a name and numeric values.", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        EnteredName = Trim(TbName.Text)
        EnteredVessel = CbVessel.SelectedIndex
        EnteredPolar = CkPolar.Checked
        EnteredX = CDbl(TbX.Text)
        EnteredY = CDbl(TbY.Text)
        DialogResult = DialogResult.OK
    End Sub

End Class

Imports GeoLibrary

''' <summary>
''' Header of a UKOOA P1/90 file: survey details, vessels with their sources and streamers,
''' offsets, the surveyed and processed datums and the shift between them. New() gives a usable
''' header: one vessel with one source and one streamer, one offset, WGS 84 / UTM zone 31N.
''' SaveP190Header and LoadP190Header (Func_P190.vb) write and read it as XML.
''' </summary>
Public Class p190header

    Public SrvArea As String = ""
    Public SrvDetail As String = ""
    Public SrvDate As Date = Date.Today
    Public TapeDate As Date = Date.Today
    Public TapeVrs As String = ""
    Public LinePrfx As String = ""
    Public DetClt As String = ""
    Public DetGeo As String = ""
    Public DetPos As String = ""
    Public DetPrc As String = ""
    Public DscrPosSys As String = ""
    ''' <summary>Hours from GMT, -12 to 12.</summary>
    Public GmtSft As Decimal = 0D
    ''' <summary>Vertical datum and its unit.</summary>
    Public VertDat As String() = {"MSL", "m"}
    Public Vsls As p190vessel() = {New p190vessel("Vessel 1")}
    Public Ofts As p190offset() = {New p190offset("CRP", 1, False, 0, 0)}
    Public SrvEll As Ellipsoid = New Ellipsoid()
    Public SrvPrj As ProjectionParam = ProjectionParam.SetUTM(31, True)
    Public SrvSft As ConversionParameters = ConversionParameters.SetConversion(0, 0, 0, "WGS 84")
    Public PrcEll As Ellipsoid = New Ellipsoid()
    Public PrcPrj As ProjectionParam = ProjectionParam.SetUTM(31, True)
    Public PrcSft As ConversionParameters = ConversionParameters.SetConversion(0, 0, 0, "WGS 84")
    Public SrvPrctSft As ConversionParameters = ConversionParameters.SetConversion(0, 0, 0, "WGS 84")
    Public UseSecondDatum As Boolean = False

    ''' <summary>A vessel with its sources and streamers; a new one has one of each.</summary>
    Public Class p190vessel
        Public VesselName As String
        Public ReadOnly Sources As New List(Of String)
        Public ReadOnly Streamers As New List(Of String)

        Public Sub New(Name As String)
            VesselName = Name
            Sources.Add("Source 1")
            Streamers.Add("Streamer 1")
        End Sub

        Public Sub AddSource(Name As String)
            Sources.Add(Name)
        End Sub

        Public Sub RenameSource(Index As Integer, Name As String)
            Sources(Index) = Name
        End Sub

        Public Sub DeleteSource(Index As Integer)
            Sources.RemoveAt(Index)
        End Sub

        Public Sub AddStreamer(Name As String)
            Streamers.Add(Name)
        End Sub

        Public Sub RenameStreamer(Index As Integer, Name As String)
            Streamers(Index) = Name
        End Sub

        Public Sub DeleteStreamer(Index As Integer)
            Streamers.RemoveAt(Index)
        End Sub
    End Class

    ''' <summary>
    ''' An offset of a vessel (1-based VesselID): X and Y, or range and angle when polar.
    ''' </summary>
    Public Class p190offset
        Public OffsetName As String
        Public VesselID As Integer
        Public IsPolar As Boolean
        Public X_Range As Double
        Public Y_Angle As Double

        Public Sub New(Name As String, VesselID As Integer, IsPolar As Boolean, XRange As Double, YAngle As Double)
            OffsetName = Name
            Me.VesselID = VesselID
            Me.IsPolar = IsPolar
            X_Range = XRange
            Y_Angle = YAngle
        End Sub
    End Class

End Class

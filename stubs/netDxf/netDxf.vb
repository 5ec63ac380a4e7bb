' Small working replacement for the netDxf library, which no registry here serves. It holds only
' the members NavImport's DXF export calls and writes a plain ASCII DXF (AutoCAD 2007 layout):
' header, line type, layer, text style and block record tables, model and paper space blocks,
' the entities (TEXT, LINE, CIRCLE, 3D POLYLINE) and the root dictionary.
Imports System.Globalization
Imports System.IO
Imports netDxf.Entities
Imports netDxf.Tables

''' <summary>
''' Collects drawing entities and named table records in memory, and on Save writes them as one
''' ASCII DXF text file. AddEntity appends under a lock, and Save works on a copy taken under the
''' same lock. Save first adds to the layer and text style tables any layer or style an entity
''' refers to. Handles come from one counter that starts at hex 20 and goes up by one on each call
''' to nextHandle. The tables, the blocks and every entity's Write share that counter, so the VERTEX
''' and SEQEND records of a POLYLINE take handles after the POLYLINE's own. The body is built before
''' the header because $HANDSEED needs the last handle used, and the two strings are then joined
''' with the header first.
''' </summary>
Public Structure Vector3
    Public X As Double
    Public Y As Double
    Public Z As Double

    Public Sub New(x As Double, y As Double, z As Double)
        Me.X = x
        Me.Y = y
        Me.Z = z
    End Sub
End Structure

Public Class AciColor
    ''' <summary>24-bit RGB value, written as the entity's true colour (group 420).</summary>
    Public ReadOnly Property TrueColor As Integer

    Private Sub New(rgb As Integer)
        TrueColor = rgb And &HFFFFFF
    End Sub

    Public Shared Function FromTrueColor(rgb As Integer) As AciColor
        Return New AciColor(rgb)
    End Function
End Class

Public Enum DrawingUnits As Short
    Unitless = 0
    Meters = 6
End Enum

''' <summary>A table of named records; adding a name already present keeps the first record.</summary>
Public Class TableObjects(Of T As TableObject)
    Inherits List(Of T)

    Public Shadows Function Add(item As T) As T
        For Each existing As T In Me
            If String.Equals(existing.Name, item.Name, StringComparison.OrdinalIgnoreCase) Then Return existing
        Next
        MyBase.Add(item)
        Return item
    End Function
End Class

Public Class DxfDocument
    Private ReadOnly Version As Header.DxfVersion
    Private ReadOnly Entities As New List(Of EntityObject)
    Private ReadOnly EntityLock As New Object

    Public ReadOnly Property DrawingVariables As New Header.HeaderVariables
    Public ReadOnly Property Layers As New TableObjects(Of Layer)
    Public ReadOnly Property TextStyles As New TableObjects(Of TextStyle)

    Public Sub New(version As Header.DxfVersion)
        Me.Version = version
        Layers.Add(New Layer("0"))
        TextStyles.Add(New TextStyle("Standard", "txt"))
    End Sub

    Public Sub AddEntity(entity As EntityObject)
        SyncLock EntityLock
            Entities.Add(entity)
        End SyncLock
    End Sub

    ''' <summary>Writes the drawing; binary DXF is not written by this replacement.</summary>
    Public Function Save(file As String, isBinary As Boolean) As Boolean
        If isBinary Then Return False
        Dim w As New DxfWriter()
        Dim allEntities As List(Of EntityObject)
        SyncLock EntityLock
            allEntities = New List(Of EntityObject)(Entities)
        End SyncLock
        ' Every layer an entity names is listed in the layer table, as well as those added.
        For Each ent As EntityObject In allEntities
            If ent.Layer IsNot Nothing Then Layers.Add(New Layer(ent.Layer.Name))
            If TypeOf ent Is Text AndAlso DirectCast(ent, Text).Style IsNot Nothing Then TextStyles.Add(DirectCast(ent, Text).Style)
        Next

        Dim body As New DxfWriter()
        Dim h As Integer = &H20
        Dim nextHandle = Function() As String
                             h += 1
                             Return h.ToString("X")
                         End Function

        ' Tables
        Dim ltypeTable = nextHandle(), layerTable = nextHandle(), styleTable = nextHandle(), blockTable = nextHandle()
        Dim msRecord = nextHandle(), psRecord = nextHandle(), dictRoot = nextHandle(), dictGroup = nextHandle()
        body.Pair(0, "SECTION") : body.Pair(2, "TABLES")
        body.TableStart("LTYPE", ltypeTable, 3)
        For Each lt As String In {"ByBlock", "ByLayer", "Continuous"}
            body.Pair(0, "LTYPE") : body.Pair(5, nextHandle()) : body.Pair(330, ltypeTable)
            body.Pair(100, "AcDbSymbolTableRecord") : body.Pair(100, "AcDbLinetypeTableRecord")
            body.Pair(2, lt) : body.Pair(70, 0) : body.Pair(3, If(lt = "Continuous", "Solid line", ""))
            body.Pair(72, 65) : body.Pair(73, 0) : body.Pair(40, 0.0)
        Next
        body.Pair(0, "ENDTAB")
        body.TableStart("LAYER", layerTable, Layers.Count)
        For Each ly As Layer In Layers
            body.Pair(0, "LAYER") : body.Pair(5, nextHandle()) : body.Pair(330, layerTable)
            body.Pair(100, "AcDbSymbolTableRecord") : body.Pair(100, "AcDbLayerTableRecord")
            body.Pair(2, ly.Name) : body.Pair(70, 0) : body.Pair(62, 7) : body.Pair(6, "Continuous")
        Next
        body.Pair(0, "ENDTAB")
        body.TableStart("STYLE", styleTable, TextStyles.Count)
        For Each st As TextStyle In TextStyles
            body.Pair(0, "STYLE") : body.Pair(5, nextHandle()) : body.Pair(330, styleTable)
            body.Pair(100, "AcDbSymbolTableRecord") : body.Pair(100, "AcDbTextStyleTableRecord")
            body.Pair(2, st.Name) : body.Pair(70, 0) : body.Pair(40, 0.0) : body.Pair(41, 1.0)
            body.Pair(50, 0.0) : body.Pair(71, 0) : body.Pair(42, 2.5) : body.Pair(3, st.FontFile) : body.Pair(4, "")
        Next
        body.Pair(0, "ENDTAB")
        body.TableStart("BLOCK_RECORD", blockTable, 2)
        Dim spaces As String()() = {({"*Model_Space", msRecord}), ({"*Paper_Space", psRecord})}
        For Each br In spaces
            body.Pair(0, "BLOCK_RECORD") : body.Pair(5, br(1)) : body.Pair(330, blockTable)
            body.Pair(100, "AcDbSymbolTableRecord") : body.Pair(100, "AcDbBlockTableRecord") : body.Pair(2, br(0))
        Next
        body.Pair(0, "ENDTAB")
        body.Pair(0, "ENDSEC")

        ' Blocks
        body.Pair(0, "SECTION") : body.Pair(2, "BLOCKS")
        For Each br In spaces
            body.Pair(0, "BLOCK") : body.Pair(5, nextHandle()) : body.Pair(330, br(1))
            body.Pair(100, "AcDbEntity") : body.Pair(8, "0") : body.Pair(100, "AcDbBlockBegin")
            body.Pair(2, br(0)) : body.Pair(70, 0) : body.Point(10, 0, 0, 0) : body.Pair(3, br(0)) : body.Pair(1, "")
            body.Pair(0, "ENDBLK") : body.Pair(5, nextHandle()) : body.Pair(330, br(1))
            body.Pair(100, "AcDbEntity") : body.Pair(8, "0") : body.Pair(100, "AcDbBlockEnd")
        Next
        body.Pair(0, "ENDSEC")

        ' Entities
        body.Pair(0, "SECTION") : body.Pair(2, "ENTITIES")
        For Each ent As EntityObject In allEntities
            ent.Write(body, nextHandle, msRecord)
        Next
        body.Pair(0, "ENDSEC")

        ' Objects: the root dictionary with its group dictionary.
        body.Pair(0, "SECTION") : body.Pair(2, "OBJECTS")
        body.Pair(0, "DICTIONARY") : body.Pair(5, dictRoot) : body.Pair(330, "0")
        body.Pair(100, "AcDbDictionary") : body.Pair(281, 1) : body.Pair(3, "ACAD_GROUP") : body.Pair(350, dictGroup)
        body.Pair(0, "DICTIONARY") : body.Pair(5, dictGroup) : body.Pair(330, dictRoot)
        body.Pair(100, "AcDbDictionary") : body.Pair(281, 1)
        body.Pair(0, "ENDSEC")
        body.Pair(0, "EOF")

        ' Header, written last because it holds the next free handle.
        With DrawingVariables
            w.Pair(0, "SECTION") : w.Pair(2, "HEADER")
            w.Pair(9, "$ACADVER") : w.Pair(1, Header.DxfVersionCode.Of(Version))
            w.Pair(9, "$DWGCODEPAGE") : w.Pair(3, "ANSI_1252")
            w.Pair(9, "$INSUNITS") : w.Pair(70, CInt(.InsUnits))
            w.Pair(9, "$LASTSAVEDBY") : w.Pair(1, .LastSavedBy)
            w.Pair(9, "$TDCREATE") : w.Pair(40, .TdCreate.ToOADate() + 2415018.5)
            w.Pair(9, "$AUPREC") : w.Pair(70, CInt(.AUprec))
            w.Pair(9, "$LUPREC") : w.Pair(70, CInt(.LUprec))
            w.Pair(9, "$HANDSEED") : w.Pair(5, (h + 1).ToString("X"))
            w.Pair(0, "ENDSEC")
        End With
        IO.File.WriteAllText(file, w.ToString() & body.ToString())
        Return True
    End Function
End Class

''' <summary>Group code / value pairs in the ASCII DXF layout, numbers in the invariant culture.</summary>
Friend Class DxfWriter
    Private ReadOnly Sb As New System.Text.StringBuilder

    Public Sub Pair(code As Integer, value As String)
        Sb.Append(code.ToString().PadLeft(3)).Append(vbCrLf).Append(value).Append(vbCrLf)
    End Sub

    Public Sub Pair(code As Integer, value As Integer)
        Pair(code, value.ToString(CultureInfo.InvariantCulture))
    End Sub

    Public Sub Pair(code As Integer, value As Double)
        Pair(code, value.ToString("0.0###############", CultureInfo.InvariantCulture))
    End Sub

    Public Sub Point(code As Integer, x As Double, y As Double, z As Double)
        Pair(code, x) : Pair(code + 10, y) : Pair(code + 20, z)
    End Sub

    Public Sub TableStart(name As String, handle As String, count As Integer)
        Pair(0, "TABLE") : Pair(2, name) : Pair(5, handle) : Pair(330, "0")
        Pair(100, "AcDbSymbolTable") : Pair(70, count)
    End Sub

    Public Overrides Function ToString() As String
        Return Sb.ToString()
    End Function
End Class

Namespace Header
    Public Class HeaderVariables
        Public Property InsUnits As DrawingUnits = DrawingUnits.Unitless
        Public Property LastSavedBy As String = ""
        Public Property TdCreate As Date = Date.Now
        Public Property AUprec As Short = 0
        Public Property LUprec As Short = 4
    End Class

    Public Enum DxfVersion
        AutoCad2000
        AutoCad2004
        AutoCad2007
    End Enum

    Friend Module DxfVersionCode
        Public Function [Of](version As DxfVersion) As String
            Select Case version
                Case DxfVersion.AutoCad2000 : Return "AC1015"
                Case DxfVersion.AutoCad2004 : Return "AC1018"
                Case Else : Return "AC1021"
            End Select
        End Function
    End Module
End Namespace

Namespace Tables
    Public MustInherit Class TableObject
        Public ReadOnly Property Name As String

        Protected Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Layer
        Inherits TableObject

        Public Sub New(name As String)
            MyBase.New(name)
        End Sub
    End Class

    Public Class TextStyle
        Inherits TableObject

        Public ReadOnly Property FontFile As String

        Public Sub New(name As String, font As String)
            MyBase.New(name)
            FontFile = font
        End Sub
    End Class
End Namespace

Namespace Entities
    Public MustInherit Class EntityObject
        Public Property Color As AciColor
        Public Property Layer As Layer

        Friend Sub Write(w As DxfWriter, nextHandle As Func(Of String), owner As String)
            Dim handle As String = nextHandle()
            w.Pair(0, DxfName) : w.Pair(5, handle) : w.Pair(330, owner)
            WriteCommon(w)
            WriteBody(w, nextHandle, handle)
        End Sub

        Friend Sub WriteCommon(w As DxfWriter)
            w.Pair(100, "AcDbEntity")
            w.Pair(8, If(Layer Is Nothing, "0", Layer.Name))
            If Color IsNot Nothing Then w.Pair(420, Color.TrueColor)
        End Sub

        Friend MustOverride ReadOnly Property DxfName As String
        Friend MustOverride Sub WriteBody(w As DxfWriter, nextHandle As Func(Of String), handle As String)
    End Class

    Public Enum TextAlignment
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Class Text
        Inherits EntityObject

        Public Property Alignment As TextAlignment = TextAlignment.BottomLeft
        Public Property Height As Double = 1
        Public Property WidthFactor As Double = 1
        Public Property Value As String = ""
        ''' <summary>Degrees, counter-clockwise from the X axis.</summary>
        Public Property Rotation As Double
        Public Property Style As TextStyle
        Public Property Position As Vector3

        Friend Overrides ReadOnly Property DxfName As String = "TEXT"

        Friend Overrides Sub WriteBody(w As DxfWriter, nextHandle As Func(Of String), handle As String)
            ' Horizontal (72) and vertical (73) justification; every alignment but baseline-left
            ' places the text by its alignment point (11/21/31).
            Dim index As Integer = CInt(Alignment)
            Dim horizontal As Integer = index Mod 3
            Dim vertical As Integer = 3 - index \ 3
            w.Pair(100, "AcDbText")
            w.Point(10, Position.X, Position.Y, Position.Z)
            w.Pair(40, Height)
            w.Pair(1, Value)
            w.Pair(50, Rotation)
            w.Pair(41, WidthFactor)
            w.Pair(7, If(Style Is Nothing, "Standard", Style.Name))
            w.Pair(72, horizontal)
            w.Point(11, Position.X, Position.Y, Position.Z)
            w.Pair(100, "AcDbText")
            w.Pair(73, vertical)
        End Sub
    End Class

    Public Class Line
        Inherits EntityObject

        Public Property StartPoint As Vector3
        Public Property EndPoint As Vector3

        Friend Overrides ReadOnly Property DxfName As String = "LINE"

        Friend Overrides Sub WriteBody(w As DxfWriter, nextHandle As Func(Of String), handle As String)
            w.Pair(100, "AcDbLine")
            w.Point(10, StartPoint.X, StartPoint.Y, StartPoint.Z)
            w.Point(11, EndPoint.X, EndPoint.Y, EndPoint.Z)
        End Sub
    End Class

    Public Class Circle
        Inherits EntityObject

        Public Property Center As Vector3
        Public Property Radius As Double = 1

        Friend Overrides ReadOnly Property DxfName As String = "CIRCLE"

        Friend Overrides Sub WriteBody(w As DxfWriter, nextHandle As Func(Of String), handle As String)
            w.Pair(100, "AcDbCircle")
            w.Point(10, Center.X, Center.Y, Center.Z)
            w.Pair(40, Radius)
        End Sub
    End Class

    Public Class PolylineVertex
        Public Property Position As Vector3

        Public Sub New(x As Double, y As Double, z As Double)
            Position = New Vector3(x, y, z)
        End Sub
    End Class

    ''' <summary>A 3D polyline: POLYLINE, one VERTEX per point, SEQEND.</summary>
    Public Class Polyline
        Inherits EntityObject

        Public ReadOnly Property Vertexes As New List(Of PolylineVertex)
        Public Property IsClosed As Boolean

        Friend Overrides ReadOnly Property DxfName As String = "POLYLINE"

        Friend Overrides Sub WriteBody(w As DxfWriter, nextHandle As Func(Of String), handle As String)
            w.Pair(100, "AcDb3dPolyline")
            w.Pair(66, 1)
            w.Point(10, 0, 0, 0)
            w.Pair(70, If(IsClosed, 9, 8))
            For Each v As PolylineVertex In Vertexes
                w.Pair(0, "VERTEX") : w.Pair(5, nextHandle()) : w.Pair(330, handle)
                WriteCommon(w)
                w.Pair(100, "AcDbVertex") : w.Pair(100, "AcDb3dPolylineVertex")
                w.Point(10, v.Position.X, v.Position.Y, v.Position.Z)
                w.Pair(70, 32)
            Next
            w.Pair(0, "SEQEND") : w.Pair(5, nextHandle()) : w.Pair(330, handle)
            WriteCommon(w)
        End Sub
    End Class
End Namespace

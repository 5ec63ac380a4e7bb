' Places points around a centre point and an angle for MicroStation geometry. Each input is copied
' into a jaktools point, offset with jaktools.EMath.RangeBearing, and copied back. MsCross yields
' the four arm ends of a diagonal cross, and MsTextPoint shifts a text origin by alignment.
Option Strict On
Imports MicroStationDGN
Imports GeoLibrary.EMath

Module Func_Microstation
    Public Function MsCross(pt1 As Point3d, angleR As Double, ByRef point1 As Point3d, ByRef point2 As Point3d,
                            ByRef point3 As Point3d, ByRef point4 As Point3d, size As Double) As Boolean
        ' size bredden på korset
        Dim e As jaktools.Point3D
        e.X = pt1.X
        e.Y = pt1.Y
        e.Z = pt1.Z
        ' Each arm end lies size/2 from pt1, so opposite ends span size. Point1 (−45°) pairs with
        ' point2 (+135°), and point3 (−135°) pairs with point4 (+45°), giving two lines crossing
        ' at pt1.
        Dim pA = jaktools.EMath.RangeBearing(e, size / 2, AngleFit2pi(angleR - (Math.PI / 4), True), True)
        point1.X = pA.X
        point1.Y = pA.Y
        point1.Z = pA.Z
        Dim pD = jaktools.EMath.RangeBearing(e, size / 2, AngleFit2pi(angleR + (Math.PI / 4), True), True)
        point4.X = pD.X
        point4.Y = pD.Y
        point4.Z = pD.Z
        Dim pC = jaktools.EMath.RangeBearing(e, size / 2, AngleFit2pi(angleR - (Math.PI * 3 / 4), True), True)
        point3.X = pC.X
        point3.Y = pC.Y
        point3.Z = pC.Z
        Dim pB = jaktools.EMath.RangeBearing(e, size / 2, AngleFit2pi(angleR + (Math.PI * 3 / 4), True), True)
        point2.X = pB.X
        point2.Y = pB.Y
        point2.Z = pB.Z
        ' Always True; the points come back through the ByRef arguments.
        Return True
    End Function
    Public Function MsTextPoint(pnt0 As Point3d, angleR As Double, shift As Double, align As String) As Point3d
        '*******align = (l)eft, (r)ight (center)
        align = Left(align, 1)
        Dim e As jaktools.Point3D
        Dim i As Point3d
        Select Case LCase(align)
            Case "l"
                e.X = pnt0.X
                e.Y = pnt0.Y
                e.Z = pnt0.Z
                Dim pnt1 = jaktools.EMath.RangeBearing(e, shift, AngleFit2pi(angleR, True), True)
                i.X = pnt1.X
                i.Y = pnt1.Y
                i.Z = pnt1.Z
                Return i
            Case "r"
                e.X = pnt0.X
                e.Y = pnt0.Y
                e.Z = pnt0.Z
                ' Right alignment shifts the same distance in the opposite direction, angleR minus
                ' π.
                Dim pnt1 = jaktools.EMath.RangeBearing(e, shift, AngleFit2pi(angleR - Math.PI, True), True)
                i.X = pnt1.X
                i.Y = pnt1.Y
                i.Z = pnt1.Z
                Return i
            Case Else
                ' Any other letter, such as "c", returns pnt0 unmoved.
                Return pnt0
        End Select
    End Function
End Module

''' <summary>
''' Values 0, 1 and 2 follow X, Y, Z order.
''' </summary>
Enum Axis As Integer
X = 0
Y = 1
Z = 2
End Enum

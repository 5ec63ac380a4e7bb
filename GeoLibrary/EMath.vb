''' <summary>
''' Angle helpers. Angles are radians; "angle" means counter-clockwise from east (the X axis),
''' "bearing" clockwise from north.
''' </summary>
Public Module EMath

    Public Function DegRad(degrees As Double) As Double
        Return degrees * Math.PI / 180
    End Function

    Public Function RadDeg(radians As Double) As Double
        Return radians * 180 / Math.PI
    End Function

    Public Function IsFinite(value As Double) As Boolean
        Return Not (Double.IsNaN(value) OrElse Double.IsInfinity(value))
    End Function

    ''' <summary>Brings an angle into 0 to 2π (radians) or 0 to 360 (degrees when IsRadians is False).</summary>
    Public Function AngleFit2pi(angle As Double, IsRadians As Boolean) As Double
        Dim turn As Double = If(IsRadians, 2 * Math.PI, 360)
        angle = angle Mod turn
        If angle < 0 Then angle += turn
        Return angle
    End Function

    ''' <summary>Clockwise-from-north bearing to counter-clockwise-from-east angle.</summary>
    Public Function BearingToAngle(bearing As Double) As Double
        Return AngleFit2pi(Math.PI / 2 - bearing, True)
    End Function

    ''' <summary>Angle of the segment from (x1, y1) to (x2, y2); 0 for two equal points.</summary>
    Public Function CalcHeading(x1 As Double, y1 As Double, x2 As Double, y2 As Double) As Double
        Return AngleFit2pi(Math.Atan2(y2 - y1, x2 - x1), True)
    End Function

    ''' <summary>The point at range from (x, y) along angle (radians, or degrees when IsRadians is False).</summary>
    Public Function RangeBearing(x As Double, y As Double, range As Double, angle As Double, IsRadians As Boolean) As Point3D
        Dim a As Double = If(IsRadians, angle, DegRad(angle))
        Dim p As Point3D
        p.X = x + range * Math.Cos(a)
        p.Y = y + range * Math.Sin(a)
        Return p
    End Function

    ''' <summary>As the (x, y) form; the result keeps the point's Z.</summary>
    Public Function RangeBearing(point As Point3D, range As Double, angle As Double, IsRadians As Boolean) As Point3D
        Dim p As Point3D = RangeBearing(point.X, point.Y, range, angle, IsRadians)
        p.Z = point.Z
        Return p
    End Function

End Module

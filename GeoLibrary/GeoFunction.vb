''' <summary>
''' Coordinate conversions: grid to geographic (inverse projection), geographic to and from
''' geocentric, and datum shifts between geocentric systems. Geographic points hold longitude in X
''' and latitude in Y, in radians, and the ellipsoidal height in Z.
''' </summary>
Public Class GeoFunction

    ''' <summary>Grid easting/northing to longitude/latitude for the projection's method; Z is passed on.</summary>
    Public Shared Function EN2LL(ell As Ellipsoid, prj As ProjectionParam, pt As Point3D) As Point3D
        Dim a As Double = ell.SemiMayorAxis
        Dim e2 As Double = Eccentricity2(ell)
        Dim e As Double = Math.Sqrt(e2)
        Dim x As Double = pt.X - prj.FalseEasting
        Dim y As Double = pt.Y - prj.FalseNorthing
        Dim k0 As Double = prj.OriginScale
        Dim result As Point3D
        result.Z = pt.Z

        Select Case UCase(prj.Method)
            Case "UTM", "TMERC"
                ' Transverse Mercator, series about the footpoint latitude.
                Dim ep2 As Double = e2 / (1 - e2)
                Dim mu As Double = (MeridianArc(a, e2, prj.LatOrigin) + y / k0) /
                                   (a * (1 - e2 / 4 - 3 * e2 ^ 2 / 64 - 5 * e2 ^ 3 / 256))
                Dim e1 As Double = (1 - Math.Sqrt(1 - e2)) / (1 + Math.Sqrt(1 - e2))
                Dim phi1 As Double = mu + (3 * e1 / 2 - 27 * e1 ^ 3 / 32) * Math.Sin(2 * mu) +
                                     (21 * e1 ^ 2 / 16 - 55 * e1 ^ 4 / 32) * Math.Sin(4 * mu) +
                                     (151 * e1 ^ 3 / 96) * Math.Sin(6 * mu) + (1097 * e1 ^ 4 / 512) * Math.Sin(8 * mu)
                Dim sin1 As Double = Math.Sin(phi1)
                Dim cos1 As Double = Math.Cos(phi1)
                Dim t1 As Double = Math.Tan(phi1) ^ 2
                Dim c1 As Double = ep2 * cos1 ^ 2
                Dim n1 As Double = a / Math.Sqrt(1 - e2 * sin1 ^ 2)
                Dim r1 As Double = a * (1 - e2) / (1 - e2 * sin1 ^ 2) ^ 1.5
                Dim d As Double = x / (n1 * k0)
                result.Y = phi1 - (n1 * Math.Tan(phi1) / r1) *
                           (d ^ 2 / 2 - (5 + 3 * t1 + 10 * c1 - 4 * c1 ^ 2 - 9 * ep2) * d ^ 4 / 24 +
                            (61 + 90 * t1 + 298 * c1 + 45 * t1 ^ 2 - 252 * ep2 - 3 * c1 ^ 2) * d ^ 6 / 720)
                result.X = prj.LongOrigin + (d - (1 + 2 * t1 + c1) * d ^ 3 / 6 +
                           (5 - 2 * c1 + 28 * t1 - 3 * c1 ^ 2 + 8 * ep2 + 24 * t1 ^ 2) * d ^ 5 / 120) / cos1
            Case "MERC"
                ' Mercator (1SP): scale k0 on the equator.
                result.Y = LatitudeFromT(Math.Exp(-y / (a * k0)), e)
                result.X = prj.LongOrigin + x / (a * k0)
            Case "LCC1", "LCC2"
                ' Lambert Conformal Conic: one standard parallel at the origin with scale k0, or
                ' two standard parallels with the false origin at LatOrigin/LongOrigin.
                Dim n, bigF, r0 As Double
                If UCase(prj.Method) = "LCC1" Then
                    n = Math.Sin(prj.LatOrigin)
                    bigF = ConicM(prj.LatOrigin, e2) / (n * ConicT(prj.LatOrigin, e) ^ n)
                Else
                    Dim m1 As Double = ConicM(prj.FirstParallel, e2)
                    Dim m2 As Double = ConicM(prj.SecondParallel, e2)
                    Dim t1 As Double = ConicT(prj.FirstParallel, e)
                    Dim t2 As Double = ConicT(prj.SecondParallel, e)
                    n = (Math.Log(m1) - Math.Log(m2)) / (Math.Log(t1) - Math.Log(t2))
                    bigF = m1 / (n * t1 ^ n)
                    k0 = 1
                End If
                r0 = a * bigF * k0 * ConicT(prj.LatOrigin, e) ^ n
                Dim dy As Double = r0 - y
                Dim r As Double = Math.Sign(n) * Math.Sqrt(x ^ 2 + dy ^ 2)
                Dim theta As Double = If(n > 0, Math.Atan2(x, dy), Math.Atan2(-x, -dy))
                result.Y = LatitudeFromT((r / (a * k0 * bigF)) ^ (1 / n), e)
                result.X = theta / n + prj.LongOrigin
            Case Else
                result.X = Double.NaN
                result.Y = Double.NaN
        End Select
        Return result
    End Function

    ''' <summary>Geographic (longitude X, latitude Y, height Z) to geocentric X, Y, Z.</summary>
    Public Shared Function LL2XYZ(ell As Ellipsoid, pt As Point3D) As Point3D
        Dim a As Double = ell.SemiMayorAxis
        Dim e2 As Double = Eccentricity2(ell)
        Dim nu As Double = a / Math.Sqrt(1 - e2 * Math.Sin(pt.Y) ^ 2)
        Dim result As Point3D
        result.X = (nu + pt.Z) * Math.Cos(pt.Y) * Math.Cos(pt.X)
        result.Y = (nu + pt.Z) * Math.Cos(pt.Y) * Math.Sin(pt.X)
        result.Z = (nu * (1 - e2) + pt.Z) * Math.Sin(pt.Y)
        Return result
    End Function

    ''' <summary>Geocentric X, Y, Z to geographic (longitude X, latitude Y, height Z).</summary>
    Public Shared Function XYZ2LL(ell As Ellipsoid, pt As Point3D) As Point3D
        Dim a As Double = ell.SemiMayorAxis
        Dim e2 As Double = Eccentricity2(ell)
        Dim p As Double = Math.Sqrt(pt.X ^ 2 + pt.Y ^ 2)
        Dim lat As Double = Math.Atan2(pt.Z, p * (1 - e2))
        Dim nu As Double
        For i As Integer = 1 To 10
            nu = a / Math.Sqrt(1 - e2 * Math.Sin(lat) ^ 2)
            lat = Math.Atan2(pt.Z + e2 * nu * Math.Sin(lat), p)
        Next
        nu = a / Math.Sqrt(1 - e2 * Math.Sin(lat) ^ 2)
        Dim result As Point3D
        result.X = Math.Atan2(pt.Y, pt.X)
        result.Y = lat
        If Math.Abs(Math.Cos(lat)) > 0.000001 Then
            result.Z = p / Math.Cos(lat) - nu
        Else
            result.Z = Math.Abs(pt.Z) / Math.Abs(Math.Sin(lat)) - nu * (1 - e2)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Applies the datum shift to a geocentric point: towards WGS 84 when ToWgs84 is True, the
    ''' reverse (parameters negated) otherwise. P and C are Helmert transformations whose rotations
    ''' have opposite signs; M rotates and scales about the reference point (coordinate frame signs).
    ''' </summary>
    Public Shared Function XYZ2XYZ(conv As ConversionParameters, pt As Point3D, ToWgs84 As Boolean) As Point3D
        Dim sg As Double = If(ToWgs84, 1, -1)
        Dim result As Point3D
        Dim method As String = UCase(Left(conv.Method, 1))
        If method <> "P" AndAlso method <> "C" AndAlso method <> "M" Then
            result.X = pt.X + sg * conv.DeltaX
            result.Y = pt.Y + sg * conv.DeltaY
            result.Z = pt.Z + sg * conv.DeltaZ
            Return result
        End If
        Dim rs As Double = If(method = "P", -sg, sg)
        Dim rx As Double = rs * conv.RotationXrad
        Dim ry As Double = rs * conv.RotationYrad
        Dim rz As Double = rs * conv.RotationZrad
        Dim m As Double = 1 + sg * conv.ScaleFactorPPM * 0.000001
        Dim xp, yp, zp As Double
        If method = "M" Then
            xp = conv.RotationPointX
            yp = conv.RotationPointY
            zp = conv.RotationPointZ
        End If
        Dim x As Double = pt.X - xp
        Dim y As Double = pt.Y - yp
        Dim z As Double = pt.Z - zp
        result.X = m * (x + rz * y - ry * z) + xp + sg * conv.DeltaX
        result.Y = m * (-rz * x + y + rx * z) + yp + sg * conv.DeltaY
        result.Z = m * (ry * x - rx * y + z) + zp + sg * conv.DeltaZ
        Return result
    End Function

    ''' <summary>First eccentricity squared, from the inverse flattening.</summary>
    Private Shared Function Eccentricity2(ell As Ellipsoid) As Double
        Dim f As Double = 1 / ell.InvFlattening
        Return f * (2 - f)
    End Function

    Private Shared Function MeridianArc(a As Double, e2 As Double, phi As Double) As Double
        Return a * ((1 - e2 / 4 - 3 * e2 ^ 2 / 64 - 5 * e2 ^ 3 / 256) * phi -
                    (3 * e2 / 8 + 3 * e2 ^ 2 / 32 + 45 * e2 ^ 3 / 1024) * Math.Sin(2 * phi) +
                    (15 * e2 ^ 2 / 256 + 45 * e2 ^ 3 / 1024) * Math.Sin(4 * phi) -
                    (35 * e2 ^ 3 / 3072) * Math.Sin(6 * phi))
    End Function

    Private Shared Function ConicM(phi As Double, e2 As Double) As Double
        Return Math.Cos(phi) / Math.Sqrt(1 - e2 * Math.Sin(phi) ^ 2)
    End Function

    Private Shared Function ConicT(phi As Double, e As Double) As Double
        Return Math.Tan(Math.PI / 4 - phi / 2) / ((1 - e * Math.Sin(phi)) / (1 + e * Math.Sin(phi))) ^ (e / 2)
    End Function

    ''' <summary>Latitude whose conformal t value is t (iterated to convergence).</summary>
    Private Shared Function LatitudeFromT(t As Double, e As Double) As Double
        Dim phi As Double = Math.PI / 2 - 2 * Math.Atan(t)
        For i As Integer = 1 To 20
            phi = Math.PI / 2 - 2 * Math.Atan(t * ((1 - e * Math.Sin(phi)) / (1 + e * Math.Sin(phi))) ^ (e / 2))
        Next
        Return phi
    End Function

End Class

''' <summary>
''' A point or a coordinate triple: easting, northing, height in a projection, longitude, latitude
''' (radians), height on an ellipsoid, or geocentric X, Y, Z.
''' </summary>
Public Structure Point3D
    ''' <summary>
    ''' Point3D is a structure, so assigning one copies its three values. GeoFunction's methods fill
    ''' a local Point3D and return it. EN2LL sets X and Y to NaN when the projection method is not
    ''' one it knows.
    ''' </summary>
    Public X As Double
    Public Y As Double
    Public Z As Double
End Structure

''' <summary>
''' Reference ellipsoid: EPSG code, name, semi-major axis and inverse flattening. New() gives WGS 84.
''' </summary>
Public Class Ellipsoid
    Public Property ID As Integer
    Public Property Name As String
    ''' <summary>
    ''' The spelling is used by every caller as it stands. GeoFunction gets e² from InvFlattening as
    ''' f(2 − f) with f = 1/InvFlattening; for WGS 84, f ≈ 0.0033528 and e² ≈ 0.0066944. An
    ''' InvFlattening of Double.PositiveInfinity gives f = 0, so the ellipsoid is a sphere.
    ''' </summary>
    Public Property SemiMayorAxis As Double
    Public Property InvFlattening As Double
    ''' <summary>
    ''' Neither constructor sets Unit, so it keeps this default.
    ''' </summary>
    Public Property Unit As String = "metre"

    ''' <summary>
    ''' This chains to the four-argument constructor, so both constructors assign the same four
    ''' properties.
    ''' </summary>
    Public Sub New()
        Me.New(7030, "WGS 84", 6378137, 298.257223563)
    End Sub

    Public Sub New(code As Integer, name As String, semiMajorAxis As Double, invFlattening As Double)
        ID = code
        ' VB names are case-insensitive, so the parameter name hides the property and Me is needed
        ' here and for InvFlattening. SemiMayorAxis is spelled differently from its parameter and
        ' needs no Me.
        Me.Name = name
        SemiMayorAxis = semiMajorAxis
        Me.InvFlattening = invFlattening
    End Sub
End Class

''' <summary>
''' Map projection. Method is "UTM", "TMerc", "Merc", "LCC1" or "LCC2"; angles are in radians.
''' </summary>
Public Class ProjectionParam
    ''' <summary>
    ''' EN2LL compares UCase(Method), so case does not matter there. frmProjection looks the text up
    ''' case-sensitively and falls back to UTM when it finds no match.
    ''' </summary>
    Public Property Method As String
    Public Property Name As String
    ''' <summary>
    ''' EN2LL never reads UTMzone or IsNorthHemisphere. SetUTM turns them into LongOrigin and
    ''' FalseNorthing, so changing only these two later has no effect on conversions.
    ''' </summary>
    Public Property UTMzone As Integer
    Public Property IsNorthHemisphere As Boolean = True
    ''' <summary>
    ''' For UTM this stays 0, and MeridianArc at 0 is 0. Merc ignores it. For LCC2 it is the
    ''' latitude of the false origin, used for r0.
    ''' </summary>
    Public Property LatOrigin As Double
    Public Property LongOrigin As Double
    ''' <summary>
    ''' Only LCC2 reads these. The cone constant n comes from the log ratio of ConicM and ConicT at
    ''' the two parallels.
    ''' </summary>
    Public Property FirstParallel As Double
    Public Property SecondParallel As Double
    ''' <summary>
    ''' EN2LL sets k0 to 1 for LCC2 whatever this holds. SetLambertConical2parallels leaves it at
    ''' this default.
    ''' </summary>
    Public Property OriginScale As Double = 1
    Public Property FalseEasting As Double
    Public Property FalseNorthing As Double

    ''' <summary>
    ''' The central meridian is 6·zone − 183 degrees, passed through DegRad: zone 31 gives 3°, zone
    ''' 1 gives −177° and zone 60 gives 177°. The south hemisphere adds a false northing of
    ''' 10,000,000. An empty name becomes, for example, "UTM zone 31N".
    ''' </summary>
    Public Shared Function SetUTM(zone As Integer, isNorth As Boolean, Optional name As String = "") As ProjectionParam
        Return New ProjectionParam With {.Method = "UTM", .Name = If(name = "", "UTM zone " & zone & If(isNorth, "N", "S"), name),
                                         .UTMzone = zone, .IsNorthHemisphere = isNorth,
                                         .LongOrigin = DegRad(6 * zone - 183), .OriginScale = 0.9996,
                                         .FalseEasting = 500000, .FalseNorthing = If(isNorth, 0, 10000000)}
    End Function

    ''' <summary>
    ''' The mixed-case "TMerc" matches the list in frmProjection, and EN2LL uppercases it. UTMzone
    ''' stays 0 here.
    ''' </summary>
    Public Shared Function SetTMerc(latOrigin As Double, longOrigin As Double, scale As Double, falseEasting As Double, falseNorthing As Double, Optional name As String = "") As ProjectionParam
        Return New ProjectionParam With {.Method = "TMerc", .Name = name, .LatOrigin = latOrigin, .LongOrigin = longOrigin,
                                         .OriginScale = scale, .FalseEasting = falseEasting, .FalseNorthing = falseNorthing}
    End Function

    ''' <summary>
    ''' No LatOrigin is taken: the Merc branch of EN2LL puts scale k0 on the equator and reads only
    ''' LongOrigin.
    ''' </summary>
    Public Shared Function SetMerc(longOrigin As Double, scale As Double, falseEasting As Double, falseNorthing As Double, Optional name As String = "") As ProjectionParam
        Return New ProjectionParam With {.Method = "Merc", .Name = name, .LongOrigin = longOrigin,
                                         .OriginScale = scale, .FalseEasting = falseEasting, .FalseNorthing = falseNorthing}
    End Function

    ''' <summary>
    ''' LatOrigin is also the single standard parallel: EN2LL uses n = sin(LatOrigin).
    ''' </summary>
    Public Shared Function SetLambertConical1parallel(latOrigin As Double, longOrigin As Double, scale As Double, falseEasting As Double, falseNorthing As Double, Optional name As String = "") As ProjectionParam
        Return New ProjectionParam With {.Method = "LCC1", .Name = name, .LatOrigin = latOrigin, .LongOrigin = longOrigin,
                                         .OriginScale = scale, .FalseEasting = falseEasting, .FalseNorthing = falseNorthing}
    End Function

    ''' <summary>
    ''' No scale argument is taken, because EN2LL fixes k0 at 1 for two parallels.
    ''' </summary>
    Public Shared Function SetLambertConical2parallels(latOrigin As Double, longOrigin As Double, parallel1 As Double, parallel2 As Double, falseEasting As Double, falseNorthing As Double, Optional name As String = "") As ProjectionParam
        Return New ProjectionParam With {.Method = "LCC2", .Name = name, .LatOrigin = latOrigin, .LongOrigin = longOrigin,
                                         .FirstParallel = parallel1, .SecondParallel = parallel2,
                                         .FalseEasting = falseEasting, .FalseNorthing = falseNorthing}
    End Function
End Class

''' <summary>
''' Datum shift towards WGS 84. Method starts with G (geocentric translation, 3 parameters), P
''' (position vector, 7), C (coordinate frame, 7) or M (Molodensky-Badekas, 10). Rotations are in
''' radians; the ...sec properties give them in arc-seconds.
''' </summary>
Public Class ConversionParameters
    ''' <summary>
    ''' XYZ2XYZ and ShortMethod read only the uppercased first letter. P, C and M pick the rotation
    ''' methods, and any other first letter, including an empty Method, gives a translation only.
    ''' </summary>
    Public Property Method As String = "Geocentric Translation"
    Public Property DatumName As String = ""
    Public Property DeltaX As Double
    Public Property DeltaY As Double
    Public Property DeltaZ As Double
    ''' <summary>
    ''' Stored with the coordinate frame sign. For a method starting with P, XYZ2XYZ negates the
    ''' rotations before applying them.
    ''' </summary>
    Public Property RotationXrad As Double
    Public Property RotationYrad As Double
    Public Property RotationZrad As Double
    ''' <summary>
    ''' XYZ2XYZ scales by 1 + sg·ppm·10⁻⁶. For example, 2.5 ppm gives 1.0000025 towards WGS 84 and
    ''' 0.9999975 back.
    ''' </summary>
    Public Property ScaleFactorPPM As Double
    ''' <summary>
    ''' Only M reads these. For P and C, XYZ2XYZ uses 0, so the rotation is about the geocentre.
    ''' </summary>
    Public Property RotationPointX As Double
    Public Property RotationPointY As Double
    Public Property RotationPointZ As Double

    ''' <summary>
    ''' Uses the same first-letter rule as XYZ2XYZ, so "molodensky" gives "MB10p" and any unknown
    ''' method gives "GC3p".
    ''' </summary>
    Public ReadOnly Property ShortMethod As String
        Get
            Select Case UCase(Left(Method, 1))
                Case "P" : Return "PV7p"
                Case "C" : Return "CF7p"
                Case "M" : Return "MB10p"
                Case Else : Return "GC3p"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Radians to degrees, then times 3600: 1e-6 rad ≈ 0.206265″. frmConvParam shows this and
    ''' converts it back with DegRad(value / 3600).
    ''' </summary>
    Public ReadOnly Property RotationXsec As Double
        Get
            Return RadDeg(RotationXrad) * 3600
        End Get
    End Property

    Public ReadOnly Property RotationYsec As Double
        Get
            Return RadDeg(RotationYrad) * 3600
        End Get
    End Property

    Public ReadOnly Property RotationZsec As Double
        Get
            Return RadDeg(RotationZrad) * 3600
        End Get
    End Property

    ''' <summary>
    ''' Rotations, scale and reference point stay 0, so XYZ2XYZ only adds or subtracts the shifts.
    ''' </summary>
    Public Shared Function SetConversion(dx As Double, dy As Double, dz As Double, Optional datumName As String = "") As ConversionParameters
        Return New ConversionParameters With {.Method = "Geocentric Translation", .DatumName = datumName,
                                              .DeltaX = dx, .DeltaY = dy, .DeltaZ = dz}
    End Function

    ''' <summary>
    ''' Both method names store the rotations exactly as given; the sign difference between them is
    ''' applied in XYZ2XYZ.
    ''' </summary>
    Public Shared Function SetConversion(dx As Double, dy As Double, dz As Double, rx As Double, ry As Double, rz As Double, ppm As Double,
                                         isPositionVector As Boolean, Optional datumName As String = "") As ConversionParameters
        Return New ConversionParameters With {.Method = If(isPositionVector, "Position Vector", "Coordinate Frame"), .DatumName = datumName,
                                              .DeltaX = dx, .DeltaY = dy, .DeltaZ = dz,
                                              .RotationXrad = rx, .RotationYrad = ry, .RotationZrad = rz, .ScaleFactorPPM = ppm}
    End Function

    ''' <summary>
    ''' The reference point is stored in geocentric coordinates and subtracted before the rotation
    ''' and scale, then added back.
    ''' </summary>
    Public Shared Function SetConversion(dx As Double, dy As Double, dz As Double, rx As Double, ry As Double, rz As Double, ppm As Double,
                                         xp As Double, yp As Double, zp As Double, Optional datumName As String = "") As ConversionParameters
        Return New ConversionParameters With {.Method = "Molodensky-Badekas", .DatumName = datumName,
                                              .DeltaX = dx, .DeltaY = dy, .DeltaZ = dz,
                                              .RotationXrad = rx, .RotationYrad = ry, .RotationZrad = rz, .ScaleFactorPPM = ppm,
                                              .RotationPointX = xp, .RotationPointY = yp, .RotationPointZ = zp}
    End Function
End Class

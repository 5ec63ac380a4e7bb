''' <summary>
''' Ellipsoids of the EPSG registry: code, name, semi-major axis (metres), inverse flattening.
''' </summary>
Public Class EPSGellipsoids

    ''' <summary>Fills the array with the known ellipsoids and returns how many there are.</summary>
    Public Shared Function PopulateArray(ByRef ellipsoids() As Ellipsoid) As Integer
        ' The caller's array is replaced outright by a new one, whatever it held before, and its
        ' old contents are not kept. Entries run in rising code order except WGS 84 (7030), which
        ' comes last after 7043, so a search by code cannot assume sorted order.
        ellipsoids = {New Ellipsoid(7001, "Airy 1830", 6377563.396, 299.3249646),
                      New Ellipsoid(7002, "Airy Modified 1849", 6377340.189, 299.3249646),
                      New Ellipsoid(7003, "Australian National Spheroid", 6378160, 298.25),
                      New Ellipsoid(7004, "Bessel 1841", 6377397.155, 299.1528128),
                      New Ellipsoid(7005, "Bessel Modified", 6377492.018, 299.1528128),
                      New Ellipsoid(7006, "Bessel Namibia", 6377483.865, 299.1528128),
                      New Ellipsoid(7008, "Clarke 1866", 6378206.4, 294.9786982),
                      New Ellipsoid(7011, "Clarke 1880 (IGN)", 6378249.2, 293.4660213),
                      New Ellipsoid(7012, "Clarke 1880 (RGS)", 6378249.145, 293.465),
                      New Ellipsoid(7015, "Everest 1830 (1937 Adjustment)", 6377276.345, 300.8017),
                      New Ellipsoid(7019, "GRS 1980", 6378137, 298.257222101),
                      New Ellipsoid(7020, "Helmert 1906", 6378200, 298.3),
                      New Ellipsoid(7022, "International 1924", 6378388, 297),
                      New Ellipsoid(7024, "Krassowsky 1940", 6378245, 298.3),
                      New Ellipsoid(7036, "GRS 1967", 6378160, 298.247167427),
                      New Ellipsoid(7043, "WGS 72", 6378135, 298.26),
                      New Ellipsoid(7030, "WGS 84", 6378137, 298.257223563)}
        ' The count is read from the array just built, so it always matches the entries above: 17
        ' at present. Callers can loop from 0 to this count minus 1.
        Return ellipsoids.Length
    End Function

End Class

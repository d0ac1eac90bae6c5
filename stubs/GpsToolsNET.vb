' Stand-in for GpsToolsNET, the GPS library the device program licensed: its licence object,
' a position that converts between WGS84 latitude/longitude and a national grid, and the grid codes.
' The projections themselves are handed to ProjNET (the ProjNET package).
Imports ProjNet.CoordinateSystems
Imports ProjNet.CoordinateSystems.Transformations

Namespace GpsToolsNET

    ''' <summary>The library's licence holder: keeps the key it is given.</summary>
    Public Class License
        Public Property LicenseKey() As String
    End Class

    ''' <summary>
    ''' The numeric grid codes the program assigns (DrillingHelpers.SetGridFromCommand). The program
    ''' names its grids only in hidden texts, so which code is which grid cannot be read from it. This
    ''' stand-in gives a projection to the grids the program's own texts name: latitude/longitude (code
    ''' 0, the code the program uses for distances and for its degree notations), UTM, the Dutch RD grid
    ''' and Belgian Lambert 72. The other codes have no projection here: their easting and northing are
    ''' NaN.
    ''' </summary>
    Public Enum Grid
        Wgs84 = 0
        Utm = 1
        Grid2 = 2
        Grid3 = 3
        Grid4 = 4
        Grid6 = 6
        Grid7 = 7
        Grid8 = 8
        Grid9 = 9
        Grid10 = 10
        Grid11 = 11
        Grid12 = 12
        BelgianLambert72 = 13
        Grid14 = 14
        Grid15 = 15
        Grid16 = 16
        Grid17 = 17
        Grid18 = 18
        Grid19 = 19
        Grid20 = 20
        Grid21 = 21
        Grid22 = 22
        Grid23 = 23
        Grid24 = 24
        Grid25 = 25
        Grid26 = 26
        Grid27 = 27
        DutchRD = 28
        Grid29 = 29
        Grid30 = 30
        Grid31 = 31
        Grid34 = 34
        Grid35 = 35
        Grid36 = 36
        Grid37 = 37
        Grid38 = 38
        Grid39 = 39
        Grid40 = 40
        Grid41 = 41
        Grid42 = 42
        Grid43 = 43
        Grid44 = 44
        Grid45 = 45
        Grid46 = 46
        Grid47 = 47
        Grid48 = 48
        Grid49 = 49
        Grid50 = 50
        Grid51 = 51
        Grid53 = 53
    End Enum

    ''' <summary>
    ''' A position in WGS84 degrees (negative = south/west) and in the grid chosen by its code.
    ''' Setting Latitude or Longitude recomputes Easting and Northing; setting Easting or Northing
    ''' recomputes Latitude and Longitude; setting Grid recomputes Easting and Northing from the
    ''' latitude and longitude. For grid 0 the easting is the longitude and the northing the latitude.
    ''' A point the grid cannot project gives NaN.
    ''' </summary>
    Public Class Position

        Private _grid As Grid
        Private _latitude, _longitude, _easting, _northing As Double

        ''' <summary>Amersfoort / RD New (EPSG 28992), with its datum shift to WGS84.</summary>
        Private Const RdWkt As String = _
            "PROJCS[""Amersfoort / RD New"",GEOGCS[""Amersfoort"",DATUM[""Amersfoort"",SPHEROID[""Bessel 1841"",6377397.155,299.1528128]," & _
            "TOWGS84[565.2369,50.0087,465.658,-0.406857,0.350733,-1.87035,4.0812]],PRIMEM[""Greenwich"",0],UNIT[""degree"",0.0174532925199433]]," & _
            "PROJECTION[""Oblique_Stereographic""],PARAMETER[""latitude_of_origin"",52.15616055555555],PARAMETER[""central_meridian"",5.38763888888889]," & _
            "PARAMETER[""scale_factor"",0.9999079],PARAMETER[""false_easting"",155000],PARAMETER[""false_northing"",463000],UNIT[""metre"",1]]"

        ''' <summary>Belge 1972 / Belgian Lambert 72 (EPSG 31370), with its datum shift to WGS84.</summary>
        Private Const Lambert72Wkt As String = _
            "PROJCS[""Belge 1972 / Belgian Lambert 72"",GEOGCS[""Belge 1972"",DATUM[""Reseau_National_Belge_1972"",SPHEROID[""International 1924"",6378388,297]," & _
            "TOWGS84[-106.8686,52.2978,-103.7239,0.3366,-0.457,1.8422,-1.2747]],PRIMEM[""Greenwich"",0],UNIT[""degree"",0.0174532925199433]]," & _
            "PROJECTION[""Lambert_Conformal_Conic_2SP""],PARAMETER[""standard_parallel_1"",51.16666723333333],PARAMETER[""standard_parallel_2"",49.8333339]," & _
            "PARAMETER[""latitude_of_origin"",90],PARAMETER[""central_meridian"",4.367486666666666],PARAMETER[""false_easting"",150000.013]," & _
            "PARAMETER[""false_northing"",5400088.438],UNIT[""metre"",1]]"

        Public Property Grid() As Grid
            Get
                Return _grid
            End Get
            Set(ByVal value As Grid)
                _grid = value
                ToGrid()
            End Set
        End Property

        Public Property Latitude() As Double
            Get
                Return _latitude
            End Get
            Set(ByVal value As Double)
                _latitude = value
                ToGrid()
            End Set
        End Property

        Public Property Longitude() As Double
            Get
                Return _longitude
            End Get
            Set(ByVal value As Double)
                _longitude = value
                ToGrid()
            End Set
        End Property

        Public Property Easting() As Double
            Get
                Return _easting
            End Get
            Set(ByVal value As Double)
                _easting = value
                FromGrid()
            End Set
        End Property

        Public Property Northing() As Double
            Get
                Return _northing
            End Get
            Set(ByVal value As Double)
                _northing = value
                FromGrid()
            End Set
        End Property

        ''' <summary>
        ''' Great-circle distance to another position over the WGS84 mean radius. Unit 1, the one the
        ''' program asks for, is metres.
        ''' </summary>
        Public Function Distance(ByVal other As Position, ByVal unit As Integer) As Double
            Const EarthRadius As Double = 6371008.8
            Dim lat1 As Double = _latitude * Math.PI / 180
            Dim lat2 As Double = other.Latitude * Math.PI / 180
            Dim dLat As Double = lat2 - lat1
            Dim dLon As Double = (other.Longitude - _longitude) * Math.PI / 180
            Dim a As Double = Math.Sin(dLat / 2) ^ 2 + Math.Cos(lat1) * Math.Cos(lat2) * Math.Sin(dLon / 2) ^ 2
            Return 2 * EarthRadius * Math.Asin(Math.Min(1, Math.Sqrt(a)))
        End Function

        ''' <summary>Latitude/longitude to easting/northing in the current grid.</summary>
        Private Sub ToGrid()
            If _grid = GpsToolsNET.Grid.Wgs84 Then
                _easting = _longitude
                _northing = _latitude
            Else
                Dim xy() As Double = Transform(True, _longitude, _latitude)
                _easting = xy(0)
                _northing = xy(1)
            End If
        End Sub

        ''' <summary>Easting/northing in the current grid to latitude/longitude.</summary>
        Private Sub FromGrid()
            If _grid = GpsToolsNET.Grid.Wgs84 Then
                _longitude = _easting
                _latitude = _northing
            Else
                Dim lonLat() As Double = Transform(False, _easting, _northing)
                _longitude = lonLat(0)
                _latitude = lonLat(1)
            End If
        End Sub

        ''' <summary>
        ''' Runs ProjNET between WGS84 and the current grid (toGrid False runs the inverse). A grid
        ''' without a projection, or a point the projection cannot take, gives NaN.
        ''' </summary>
        Private Function Transform(ByVal toGrid As Boolean, ByVal x As Double, ByVal y As Double) As Double()
            Try
                Dim target As CoordinateSystem = GridSystem(If(toGrid, x, Double.NaN))
                If target Is Nothing Then Return New Double() {Double.NaN, Double.NaN}
                Dim transformation As ICoordinateTransformation = New CoordinateTransformationFactory().CreateFromCoordinateSystems(GeographicCoordinateSystem.WGS84, target)
                Dim mt As MathTransform = transformation.MathTransform
                If Not toGrid Then mt = mt.Inverse()
                Return mt.Transform(New Double() {x, y})
            Catch ex As Exception
                Return New Double() {Double.NaN, Double.NaN}
            End Try
        End Function

        ''' <summary>
        ''' The coordinate system of the current grid, or Nothing. UTM takes its zone from the
        ''' longitude being converted, or, for a conversion back, from the position's longitude.
        ''' </summary>
        Private Function GridSystem(ByVal longitude As Double) As CoordinateSystem
            Select Case _grid
                Case GpsToolsNET.Grid.Utm
                    If Double.IsNaN(longitude) Then longitude = _longitude
                    Dim zone As Integer = CInt(Math.Floor((((longitude + 180) Mod 360 + 360) Mod 360) / 6)) + 1
                    Return ProjectedCoordinateSystem.WGS84_UTM(Math.Min(zone, 60), _latitude >= 0 OrElse Double.IsNaN(_latitude))
                Case GpsToolsNET.Grid.DutchRD
                    Return CType(New CoordinateSystemFactory().CreateFromWkt(RdWkt), CoordinateSystem)
                Case GpsToolsNET.Grid.BelgianLambert72
                    Return CType(New CoordinateSystemFactory().CreateFromWkt(Lambert72Wkt), CoordinateSystem)
                Case Else
                    Return Nothing
            End Select
        End Function

    End Class

End Namespace

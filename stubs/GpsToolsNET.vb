' Stand-in for GpsToolsNET, the GPS library the device program licensed: its licence object,
' a position that converts between WGS84 latitude/longitude and a national grid, and the grid codes.
Namespace GpsToolsNET

    ''' <summary>The library's licence holder: keeps the key it is given.</summary>
    Public Class License
        Public Property LicenseKey() As String
    End Class

    ''' <summary>A position in WGS84 degrees and in the grid chosen by its code.</summary>
    Public Class Position
        Public Property Grid() As Integer
        Public Property Latitude() As Double
        Public Property Longitude() As Double
        Public Property Easting() As Double
        Public Property Northing() As Double
    End Class

End Namespace

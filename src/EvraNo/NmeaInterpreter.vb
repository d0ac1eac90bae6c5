Namespace EvraNo

    ''' <summary>
    ''' Reads NMEA 0183 sentences from the GPS receiver and raises an event for each piece of
    ''' position and quality information they carry.
    ''' </summary>
    Public Class NmeaInterpreter

        Public Event PositionReceived(ByVal Latitude As String, ByVal Longitude As String, ByVal Altitude As String)
        Public Event FixObtained()
        Public Event FixLost()
        Public Event HDOPReceived(ByVal NewHDOP As Double, ByVal satellites As String)
        Public Event PDOPReceived(ByVal NewPDOP As Double)
        Public Event VDOPReceived(ByVal NewVDOP As Double)
        Public Event TrackedSatellites(ByVal TrackedSatellites As String)

        Public Function Parse(ByVal sentence As String) As Boolean
            Return False
        End Function

    End Class

End Namespace

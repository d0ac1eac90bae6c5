Imports System.Globalization

Namespace EvraNo

    ''' <summary>
    ''' Reads NMEA 0183 sentences from the GPS receiver and raises an event for each piece of
    ''' position and quality information they carry: RMC (position and fix), GGA (altitude, HDOP and
    ''' satellites used), GSA (PDOP and VDOP) and GSV (satellites in view). A sentence is read only
    ''' when its "*hh" checksum is present and right, so a sentence cut off at the end of a read is
    ''' skipped.
    ''' </summary>
    Public Class NmeaInterpreter

        Public Event PositionReceived(ByVal Latitude As String, ByVal Longitude As String, ByVal Altitude As String)
        Public Event FixObtained()
        Public Event FixLost()
        Public Event HDOPReceived(ByVal NewHDOP As Double, ByVal satellites As String)
        Public Event PDOPReceived(ByVal NewPDOP As Double)
        Public Event VDOPReceived(ByVal NewVDOP As Double)
        Public Event TrackedSatellites(ByVal TrackedSatellites As String)

        ''' <summary>
        ''' Altitude in metres from the last GGA sentence, handed on with the next position.
        ''' </summary>
        Private strAltitude As String = ""

        ''' <summary>
        ''' Parses one sentence, with or without its leading "$" and trailing line end. Returns True
        ''' when the sentence was one of the four kinds and was read; never throws.
        ''' </summary>
        Public Function Parse(ByVal sentence As String) As Boolean
            Try
                If sentence Is Nothing Then Return False
                Dim strBody As String = sentence.Trim().TrimStart("$"c)
                Dim intStar As Integer = strBody.IndexOf("*"c)
                If intStar < 0 OrElse strBody.Length < intStar + 3 Then Return False
                If Not IsValidChecksum(strBody.Substring(0, intStar), strBody.Substring(intStar + 1, 2)) Then Return False

                Dim arrWords() As String = strBody.Substring(0, intStar).Split(","c)
                If arrWords(0).Length < 3 Then Return False
                Select Case arrWords(0).Substring(arrWords(0).Length - 3)
                    Case "RMC"
                        Return ParseRMC(arrWords)
                    Case "GGA"
                        Return ParseGGA(arrWords)
                    Case "GSA"
                        Return ParseGSA(arrWords)
                    Case "GSV"
                        Return ParseGSV(arrWords)
                End Select
            Catch ex As Exception
            End Try
            Return False
        End Function

        ''' <summary>
        ''' RMC: status A raises FixObtained and, with a position present, PositionReceived; status V
        ''' raises FixLost.
        ''' </summary>
        Private Function ParseRMC(ByVal arrWords() As String) As Boolean
            If arrWords.Length < 7 Then Return False
            If arrWords(2) = "A" Then
                RaiseEvent FixObtained()
                If arrWords(3) <> "" And arrWords(4) <> "" And arrWords(5) <> "" And arrWords(6) <> "" Then
                    RaiseEvent PositionReceived(FormatCoordinate(arrWords(3), arrWords(4)), FormatCoordinate(arrWords(5), arrWords(6)), strAltitude)
                End If
            Else
                RaiseEvent FixLost()
            End If
            Return True
        End Function

        ''' <summary>
        ''' GGA: keeps the altitude and raises HDOPReceived with the number of satellites used.
        ''' </summary>
        Private Function ParseGGA(ByVal arrWords() As String) As Boolean
            If arrWords.Length < 10 Then Return False
            If arrWords(6) = "" Or arrWords(6) = "0" Then Return True
            If arrWords(9) <> "" Then
                strAltitude = ToDouble(arrWords(9)).ToString()
            End If
            If arrWords(8) <> "" Then
                RaiseEvent HDOPReceived(ToDouble(arrWords(8)), CStr(CInt(ToDouble(arrWords(7)))))
            End If
            Return True
        End Function

        ''' <summary>
        ''' GSA: raises PDOPReceived and VDOPReceived (fields 15 and 17) when the fix is 2D or 3D.
        ''' </summary>
        Private Function ParseGSA(ByVal arrWords() As String) As Boolean
            If arrWords.Length < 18 Then Return False
            If arrWords(2) <> "2" And arrWords(2) <> "3" Then Return True
            If arrWords(15) <> "" Then RaiseEvent PDOPReceived(ToDouble(arrWords(15)))
            If arrWords(17) <> "" Then RaiseEvent VDOPReceived(ToDouble(arrWords(17)))
            Return True
        End Function

        ''' <summary>
        ''' GSV: raises TrackedSatellites with the satellites in view (field 3), once per cycle on
        ''' its first message.
        ''' </summary>
        Private Function ParseGSV(ByVal arrWords() As String) As Boolean
            If arrWords.Length < 4 Then Return False
            If arrWords(2) = "1" And arrWords(3) <> "" Then
                RaiseEvent TrackedSatellites(CStr(CInt(ToDouble(arrWords(3)))))
            End If
            Return True
        End Function

        ''' <summary>
        ''' Turns "ddmm.mmmm" (or "dddmm.mmmm") and its hemisphere letter into the letter followed by
        ''' decimal degrees with seven decimals in the current culture, e.g. "5209.31046", "N" gives
        ''' "N52.1551743".
        ''' </summary>
        Private Function FormatCoordinate(ByVal strValue As String, ByVal strHemisphere As String) As String
            Dim dblValue As Double = ToDouble(strValue)
            Dim dblDegrees As Double = Math.Floor(dblValue / 100)
            Dim dblDecimal As Double = dblDegrees + (dblValue - dblDegrees * 100) / 60
            Return strHemisphere & dblDecimal.ToString("0.0000000")
        End Function

        ''' <summary>NMEA numbers always use a point as decimal separator.</summary>
        Private Function ToDouble(ByVal strValue As String) As Double
            Return Double.Parse(strValue, NumberStyles.Float, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' The checksum is the exclusive-or of every character between "$" and "*", written as two
        ''' hexadecimal digits.
        ''' </summary>
        Private Function IsValidChecksum(ByVal strBody As String, ByVal strChecksum As String) As Boolean
            Dim intSum As Integer = 0
            For Each c As Char In strBody
                intSum = intSum Xor AscW(c)
            Next
            Return String.Equals(intSum.ToString("X2"), strChecksum, StringComparison.OrdinalIgnoreCase)
        End Function

    End Class

End Namespace

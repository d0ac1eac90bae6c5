Imports System.Windows.Forms
Imports System.Data
Imports Microsoft.WindowsCE.Forms
Imports System.Xml.Serialization
Imports System.Reflection
Imports System.Reflection.MethodBase
Imports GpsToolsNET
Imports EvraNo


Namespace [Shared]
    Partial Friend Module DrillingHelpers

        ''' <summary>
        ''' Collects validation start and end times, the measured start and end calibration
        ''' coordinates, the measuring time, the sample coordinates and the matching calibration
        ''' point from one record kind. It then joins a fixed prefix, a coordinate part and a time
        ''' part into one status string. intType 0 reads an individual sample, 1 a SIKB2000 drilling
        ''' and 2 a water-bottom traverse profile, where ID picks bank 1 or 2. Any other intType or
        ''' bank ID leaves the strings Nothing, the dates at DateTime.MinValue and p as the empty
        ''' point made on the next declaration.
        ''' </summary>
        Public Function BuildMeasurementStatus(ByVal intType As Integer, ByVal o As Object, Optional ByVal ID As Integer = 0) As String
            Dim strStartLat As String = Nothing
            Dim strStartLon As String = Nothing
            Dim strEndLat As String = Nothing
            Dim strEndLon As String = Nothing
            Dim strLat As String = Nothing
            Dim strLon As String = Nothing
            Dim p As New B2B6DataGPSCalibrationPoint
            Dim dtStart As DateTime
            Dim dtEnd As DateTime
            Dim dtMeasuring As DateTime
            Dim strCoordinateStatus As String
            Dim strTimeStatus As String

            Select Case intType
                Case 0
                    Dim d As New B2B6DataProjectIndividualSample
                    ' The assignment converts the Object at run time, so an o of another record
                    ' type throws InvalidCastException here rather than giving wrong values later.
                    d = o
                    dtStart = ParseDateSafe(d.GPSValidationMeasuringStartTime)
                    strStartLat = d.GPSCalibrationPointStartMeasuredLattitude
                    strStartLon = d.GPSCalibrationPointStartMeasuredLongitude
                    dtEnd = ParseDateSafe(d.GPSValidationMeasuringEndTime)
                    strEndLat = d.GPSCalibrationPointEndMeasuredLattitude
                    strEndLon = d.GPSCalibrationPointEndMeasuredLongitude
                    dtMeasuring = ParseDateSafe(d.GPSMeasuringTime)
                    strLat = d.Lattitude
                    strLon = d.Longitude
                    ' The lookup never returns Nothing, so the later reads of p.RealLattitude need
                    ' no null check even when no calibration point has this ID.
                    p = FindCalibrationPoint2(CInt(d.GPSCalibrationPointID), SharedState.myB2B6Data)
                Case 1
                    Dim d As New B2B6DataProjectSIKB2000Drilling
                    d = o
                    dtStart = ParseDateSafe(d.GPSValidationMeasuringStartTime)
                    strStartLat = d.GPSCalibrationPointStartMeasuredLattitude
                    strStartLon = d.GPSCalibrationPointStartMeasuredLongitude
                    dtEnd = ParseDateSafe(d.GPSValidationMeasuringEndTime)
                    strEndLat = d.GPSCalibrationPointEndMeasuredLattitude
                    strEndLon = d.GPSCalibrationPointEndMeasuredLongitude
                    dtMeasuring = ParseDateSafe(d.GPSMeasuringTime)
                    strLat = d.Lattitude
                    strLon = d.Longitude
                    p = FindCalibrationPoint2(CInt(d.GPSCalibrationPointID), SharedState.myB2B6Data)
                Case 2
                    Dim d As New B2B6DataProjectWaterBottomTraverseProfile
                    d = o
                    Select Case ID
                        Case 1
                            dtStart = ParseDateSafe(d.Bank1GPSValidationMeasuringStartTime)
                            strStartLat = d.Bank1GPSCalibrationPointStartMeasuredLattitude
                            strStartLon = d.Bank1GPSCalibrationPointStartMeasuredLongitude
                            dtEnd = ParseDateSafe(d.Bank1GPSValidationMeasuringEndTime)
                            strEndLat = d.Bank1GPSCalibrationPointEndMeasuredLattitude
                            strEndLon = d.Bank1GPSCalibrationPointEndMeasuredLongitude
                            dtMeasuring = ParseDateSafe(d.Bank1GPSMeasuringTime)
                            strLat = d.Bank1Lattitude
                            strLon = d.Bank1Longitude
                            p = FindCalibrationPoint2(CInt(d.Bank1GPSCalibrationPointID), SharedState.myB2B6Data)
                        Case 2
                            dtStart = ParseDateSafe(d.Bank2GPSValidationMeasuringStartTime)
                            strStartLat = d.Bank2GPSCalibrationPointStartMeasuredLattitude
                            strStartLon = d.Bank2GPSCalibrationPointStartMeasuredLongitude
                            dtEnd = ParseDateSafe(d.Bank2GPSValidationMeasuringEndTime)
                            strEndLat = d.Bank2GPSCalibrationPointEndMeasuredLattitude
                            strEndLon = d.Bank2GPSCalibrationPointEndMeasuredLongitude
                            dtMeasuring = ParseDateSafe(d.Bank2GPSMeasuringTime)
                            strLat = d.Bank2Lattitude
                            strLon = d.Bank2Longitude
                            p = FindCalibrationPoint2(CInt(d.Bank2GPSCalibrationPointID), SharedState.myB2B6Data)
                    End Select
            End Select

            ' The coordinate part is only reconsidered when its starting value equals the value
            ' tested next; then it depends on whether both sample coordinates are present.
            strCoordinateStatus = Resources.StringDecoder.GetString(1261223266)
            If strCoordinateStatus = Resources.CharTable.Decrypt(1261223250) Then
                ' VB string comparison treats Nothing and an empty string as equal, so an empty
                ' latitude or longitude counts as missing here and in every later "= Nothing"
                ' test.
                If strLat <> Nothing And strLon <> Nothing Then
                    strCoordinateStatus = Resources.StringDecoder.GetString(1261223266)
                Else
                    strCoordinateStatus = Resources.StringDecoder2.Decode(1261223156)
                End If
            End If

            ' Each following step changes the time part only while it still equals the value that
            ' step tests for, so the order of the steps decides which problem is reported when
            ' several apply.
            strTimeStatus = Resources.StringDecoder2.Decode(1261223891)
            If strTimeStatus = StringDecoder3.DecodeString(490694700) Then
                ' An unset start time is recognised by its default DateTime.MinValue.
                If dtStart = DateTime.MinValue Then
                    strTimeStatus = Resources.StringDecoder.GetString(1261223295)
                End If
            End If
            If strTimeStatus = Resources.StringDecoder2.Decode(1261223891) Then
                If dtEnd = DateTime.MinValue Then
                    strTimeStatus = Resources.StringDecoder3.GetString(1261223261)
                End If
            End If
            If strTimeStatus = Resources.CharTable.Decrypt(1261223250) Then
                ' A start reading counts as missing when either of its two coordinates is Nothing
                ' or empty.
                If strStartLat = Nothing Or strStartLon = Nothing Then
                    strTimeStatus = Resources.CharTable.Decrypt(1261223052)
                End If
            End If
            If strTimeStatus = StringDecoder3.DecodeString(490694700) Then
                If strEndLat = Nothing Or strEndLon = Nothing Then
                    strTimeStatus = Resources.StringDecoder2.Decode(1261223156)
                End If
            End If
            If strTimeStatus = StringDecoder.Decode(490694692) Then
                ' This also fires for the empty point that FindCalibrationPoint2 returns when no
                ' ID matches.
                If p.RealLattitude = Nothing Or p.RealLongitude = Nothing Then
                    strTimeStatus = StringDecoder2.DecodeString(490694948)
                End If
            End If
            ' This check has no guard on the current time part, so a start reading more than 2000
            ' (in the unit CalculateDistance returns) from the reference point overrides any
            ' earlier time result.
            If p.RealLattitude IsNot Nothing And p.RealLongitude IsNot Nothing And strStartLat <> Nothing And strStartLon <> Nothing Then
                If CalculateDistance(p.RealLattitude, p.RealLongitude, strStartLat, strStartLon) > 2000 Then
                    strTimeStatus = Resources.StringDecoder3.GetString(1261223261)
                End If
            End If
            If strTimeStatus = Resources.StringDecoder2.Decode(1261223891) Then
                ' Example: start 10:00, end 10:30 and measuring time 10:45 lies after dtEnd, so
                ' the out-of-window value is set.
                If dtMeasuring < dtStart Or dtMeasuring > dtEnd Then
                    strTimeStatus = StringDecoder3.DecodeString(490694915)
                End If
            End If

            Return StringDecoder3.DecodeString(490695664) & strCoordinateStatus & strTimeStatus
        End Function

        ''' <summary>
        ''' Searches the loaded calibration points linearly and returns the first whose
        ''' CalibrationPointId equals ID. If the list is Nothing or no entry matches, it returns a
        ''' newly created point, so callers always receive an object.
        ''' </summary>
        Private Function FindCalibrationPoint2(ByVal ID As Integer, ByVal myB2B6Data As B2B6Data) As B2B6DataGPSCalibrationPoint
            Dim myGPSCalibrationPoint As New B2B6DataGPSCalibrationPoint
            Select Case myB2B6Data.GPSCalibrationPoints Is Nothing
                Case False
                    For i As Integer = 0 To myB2B6Data.GPSCalibrationPoints.Length - 1
                        Select Case myB2B6Data.GPSCalibrationPoints(i).CalibrationPointId = ID
                            Case True
                                Return myB2B6Data.GPSCalibrationPoints(i)
                        End Select
                    Next
            End Select
            Return myGPSCalibrationPoint
        End Function


        ''' <summary>
        ''' Builds display text from a coordinate string by dropping its first and last characters.
        ''' Example: a seven-character input passes its middle five characters to ExtractIdentifier
        ''' and ExtractSegment, with a resource separator between the two results. Nothing input
        ''' gives Nothing. Input shorter than two characters makes Mid receive a negative length,
        ''' which throws.
        ''' </summary>
        Public Function ParseCoordinateText(ByVal strCoodinate As String) As String
            ParseCoordinateText = Nothing
            If strCoodinate Is Nothing Then
                ParseCoordinateText = Nothing
            Else
                ParseCoordinateText = Nothing
                ' The first character selects an optional resource prefix; only two resource
                ' values trigger it.
                If Mid(strCoodinate, 1, 1) = StringDecryptor.DecodeString(1261223266) Or Mid(strCoodinate, 1, 1) = StringDecoder.Decode(490694800) Then
                    ParseCoordinateText = StringDecoder2.DecodeString(490694948)
                End If
                ParseCoordinateText = ParseCoordinateText & ExtractIdentifier(Mid(strCoodinate, 2, Len(strCoodinate) - 2)) & Resources.StringDecoder.GetString(1261223273) & ExtractSegment(Mid(strCoodinate, 2, Len(strCoodinate) - 2), -1)
            End If
        End Function

        ''' <summary>
        ''' Parses both coordinate pairs with ParseNumber and lets GpsTools compute the distance,
        ''' with both positions set to grid 0. A License object is created and keyed before the
        ''' positions are used.
        ''' </summary>
        Public Function CalculateDistance(ByVal strLat1 As String, ByVal strLon1 As String, ByVal strLat2 As String, ByVal strLon2 As String) As Double
            Dim myLicense As GpsToolsNET.License
            Dim pos1 As New GpsToolsNET.Position
            Dim pos2 As New GpsToolsNET.Position
            myLicense = New GpsToolsNET.License
            myLicense.LicenseKey = "YOUR-GPSTOOLS-LICENSE-KEY"
            pos1.Grid = CType(0, GpsToolsNET.Grid)
            pos2.Grid = CType(0, GpsToolsNET.Grid)
            pos1.Latitude = ParseNumber(strLat1, -1)
            pos1.Longitude = ParseNumber(strLon1, -1)
            pos2.Latitude = ParseNumber(strLat2, -1)
            pos2.Longitude = ParseNumber(strLon2, -1)
            Return pos1.Distance(pos2, 1)
        End Function

        ''' <summary>
        ''' Returns False if any of three conditions fails: the calibration point has reference
        ''' coordinates, the start and end calibration readings of the series lie at most 1000
        ''' apart, and the measuring point lies at most 2000 from the reference. The checks only
        ''' ever lower the result from True.
        ''' </summary>
        Public Function IsMeasurementValid(ByVal myMeasuringPoint As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint, ByVal mySeriesMeasurement As B2B6DataProjectGPSSeriesMeasurement, ByVal myCalibrationPoint As B2B6DataGPSCalibrationPoint) As Boolean
            Dim blnValid As Boolean
            Dim dblDistance As Double
            blnValid = True
            If blnValid Then
                If myCalibrationPoint.RealLattitude = Nothing Or myCalibrationPoint.RealLongitude = Nothing Then
                    blnValid = False
                End If
            End If
            If blnValid Then
                ' The 10000 default fails the 1000 limit on its own, so a missing reading can
                ' never pass through the distance test.
                dblDistance = 10000
                If mySeriesMeasurement.GPSCalibrationPointStartMeasuredLattitude <> Nothing And mySeriesMeasurement.GPSCalibrationPointStartMeasuredLongitude <> Nothing And mySeriesMeasurement.GPSCalibrationPointEndMeasuredLattitude <> Nothing And mySeriesMeasurement.GPSCalibrationPointEndMeasuredLongitude <> Nothing Then
                    dblDistance = CalculateDistance(mySeriesMeasurement.GPSCalibrationPointStartMeasuredLattitude, mySeriesMeasurement.GPSCalibrationPointStartMeasuredLongitude, mySeriesMeasurement.GPSCalibrationPointEndMeasuredLattitude, mySeriesMeasurement.GPSCalibrationPointEndMeasuredLongitude)
                Else
                    blnValid = False
                End If
                ' Example: start and end readings 1200 apart set the result to False, even when
                ' both readings are present.
                If Not (dblDistance <= 1000) Then
                    blnValid = False
                End If
            End If
            ' This test runs even when an earlier check has already failed; it cannot turn False
            ' back into True.
            If myCalibrationPoint.RealLattitude <> Nothing And myCalibrationPoint.RealLongitude <> Nothing And myMeasuringPoint.Lattitude <> Nothing And myMeasuringPoint.Longitude <> Nothing Then
                If CalculateDistance(myCalibrationPoint.RealLattitude, myCalibrationPoint.RealLongitude, myMeasuringPoint.Lattitude, myMeasuringPoint.Longitude) > 2000 Then
                    blnValid = False
                End If
            Else
                blnValid = False
            End If
            Return blnValid
        End Function

        ''' <summary>
        ''' Fills the three shared code lists only when they are still Nothing, so repeated calls
        ''' keep existing contents. Each list is used from index 1, and index 0 stays Nothing.
        ''' </summary>
        Public Sub InitializeMeasuringPointLists()
            If SharedState.arrGPSMeetpuntenPunten Is Nothing Then
                ' String(7) makes indices 0 to 7, which gives room for seven codes starting at
                ' index 1.
                SharedState.arrGPSMeetpuntenPunten = New String(7) {}
                SharedState.arrGPSMeetpuntenPunten(1) = "0200"
                SharedState.arrGPSMeetpuntenPunten(2) = "0201"
                SharedState.arrGPSMeetpuntenPunten(3) = "0202"
                SharedState.arrGPSMeetpuntenPunten(4) = "0203"
                SharedState.arrGPSMeetpuntenPunten(5) = "0400"
                SharedState.arrGPSMeetpuntenPunten(6) = "0401"
                SharedState.arrGPSMeetpuntenPunten(7) = "0500"
            End If

            If SharedState.arrGPSMeetpuntenLijn Is Nothing Then
                SharedState.arrGPSMeetpuntenLijn = New String(7) {}
                SharedState.arrGPSMeetpuntenLijn(1) = "0300"
                SharedState.arrGPSMeetpuntenLijn(2) = "0301"
                SharedState.arrGPSMeetpuntenLijn(3) = "0302"
                SharedState.arrGPSMeetpuntenLijn(4) = "0303"
                SharedState.arrGPSMeetpuntenLijn(5) = "0304"
                SharedState.arrGPSMeetpuntenLijn(6) = "0402"
                SharedState.arrGPSMeetpuntenLijn(7) = "0403"
            End If

            If SharedState.arrGPSMeetpuntenOmtrek Is Nothing Then
                SharedState.arrGPSMeetpuntenOmtrek = New String(4) {}
                ' The order of assignment does not matter; index 4 is simply the last of the four
                ' codes.
                SharedState.arrGPSMeetpuntenOmtrek(4) = "0600"
                SharedState.arrGPSMeetpuntenOmtrek(1) = "0100"
                SharedState.arrGPSMeetpuntenOmtrek(2) = "0101"
                SharedState.arrGPSMeetpuntenOmtrek(3) = "0102"
            End If
        End Sub

        ''' <summary>
        ''' Computes a signed polygon area with the shoelace formula over 1-based arrays, ignoring
        ''' index 0, and rounds half the sum. The result is in squared coordinate units and is
        ''' negative when the vertices run the other way. Example: (0,0),(0,1),(1,1),(1,0) as
        ''' lat,lon gives a total of -2, which becomes -1 before ExtractIdentifier.
        ''' </summary>
        Function CalculatePolygonArea(ByVal LatArray() As String, ByVal LonArray() As String) As String
            Dim total As Double
            Dim latValue1, lonValue1, latValue2, lonValue2 As Double
            Dim u As Integer
            total = 0
            ' ReDim Preserve creates a new array for the ByVal parameter, so the caller's arrays
            ' keep their length. Both arrays must have the same upper bound and at least index 1.
            ReDim Preserve LatArray(UBound(LatArray) + 1)
            ReDim Preserve LonArray(UBound(LonArray) + 1)
            ' Copying point 1 to the new last slot closes the ring, so the loop also adds the edge
            ' from the last vertex back to the first.
            LatArray(UBound(LatArray)) = LatArray(1)
            LonArray(UBound(LonArray)) = LonArray(1)
            For u = 1 To (UBound(LatArray) - 1)
                latValue1 = ParseNumber(LatArray(u), -1)
                lonValue1 = ParseNumber(LonArray(u), -1)
                latValue2 = ParseNumber(LatArray(u + 1), -1)
                lonValue2 = ParseNumber(LonArray(u + 1), -1)
                total = total + ((latValue1 * lonValue2) - (latValue2 * lonValue1))
            Next
            CalculatePolygonArea = ExtractIdentifier(CStr(RoundHalfUp(0.5 * total, 0)))
        End Function

        ''' <summary>
        ''' Returns True only when all seven barcode checks return True. The ElseIf chain stops at
        ''' the first check that returns False, so the later checks are not called for that barcode.
        ''' </summary>
        Public Function IsValidPointCode(ByVal strBarcode As String) As Boolean
            IsValidPointCode = True
            If Not IsBarcodeAvailableInIndividualSamples(strBarcode) Then
                IsValidPointCode = False
            ElseIf Not IsBarcodeAvailableInDrillingGroundWater(strBarcode) Then
                IsValidPointCode = False
            ElseIf Not IsBarcodeAvailableInGaugeTubeWater(strBarcode) Then
                IsValidPointCode = False
            ElseIf Not IsBarcodeAvailableInDrillingLevels(strBarcode) Then
                IsValidPointCode = False
            ElseIf Not IsBarcodeAvailableInTestTrenches(strBarcode) Then
                IsValidPointCode = False
            ElseIf Not IsBarcodeAvailableInBatchForms(strBarcode) Then
                IsValidPointCode = False
            ElseIf Not IsBarcodeFreeInAsbestosSamples(strBarcode) Then
                IsValidPointCode = False
            End If
        End Function

    End Module
End Namespace

Option Strict Off
Option Explicit On

Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    ''' Always returns an object: when the list is Nothing or no point has the given ID, a freshly
    ''' created empty measuring point comes back instead of Nothing, so callers must check the
    ''' returned point's ID rather than test for Nothing.
    ''' </summary>
    Public Function FindGpsMeasuringPoint(ByVal pointId As Integer, ByVal seriesMeasurement As B2B6DataProjectGPSSeriesMeasurement) As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint
        FindGpsMeasuringPoint = New B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint

        If seriesMeasurement.GPSMeasuringPoints Is Nothing Then Exit Function

        For Each l_MeasuringPoint As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint In seriesMeasurement.GPSMeasuringPoints
            If l_MeasuringPoint.ID = pointId Then Return l_MeasuringPoint
        Next
    End Function

    ''' <summary>
    ''' Integer Nothing is 0, so the scan starts from 0: IDs 3, 7, 5 give 7, while a missing list,
    ''' an empty list or only non-positive IDs give 0.
    ''' </summary>
    Public Function GetMaxMeasuringPointId(ByVal seriesMeasurement As B2B6DataProjectGPSSeriesMeasurement) As Integer
        GetMaxMeasuringPointId = Nothing

        If seriesMeasurement.GPSMeasuringPoints Is Nothing Then Exit Function

        For Each l_MeasuringPoint As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint In seriesMeasurement.GPSMeasuringPoints
            If l_MeasuringPoint.ID > GetMaxMeasuringPointId Then
                GetMaxMeasuringPointId = l_MeasuringPoint.ID
            End If
        Next
    End Function

    ''' <summary>
    ''' Gives the points consecutive IDs in their array order, starting at 1. For example, points
    ''' with IDs 4, 9, 2 become 1, 2, 3, so afterwards the highest ID equals the point count.
    ''' </summary>
    Public Sub RenumberMeasuringPoints(ByVal seriesMeasurement As B2B6DataProjectGPSSeriesMeasurement)
        Dim l_Counter As Integer = 1
        Dim l_MeasuringPoint As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint

        If seriesMeasurement.GPSMeasuringPoints Is Nothing Then GoTo 800

        For Each l_MeasuringPoint In seriesMeasurement.GPSMeasuringPoints
801:        l_MeasuringPoint.ID = l_Counter
802:        l_Counter = l_Counter + 1
        Next

800:
    End Sub

    ''' <summary>
    ''' Collects the names of every batch whose form links to this series, by comparing each link's
    ''' converted GpsSeriesMeasurementID with the series ID. A missing series, batch list, form or
    ''' link list only skips work; it never raises here.
    ''' </summary>
    Public Function GetBatchNameForSeries(ByVal seriesMeasurement As B2B6DataProjectGPSSeriesMeasurement, ByVal project As B2B6DataProject) As String
        Dim l_BatchName As String

        GetBatchNameForSeries = StringDecoder.Decode(490695054)

        l_BatchName = Global.Resources.StringDecoder2.Decode(1261222983)

        If seriesMeasurement Is Nothing Then
            GoTo 1000
        End If

        If project.SIKB1000Batches Is Nothing Then GoTo 1000

        Dim l_Batch As B2B6DataProjectSIKB1000Batch
        Dim l_BatchForm As B2B6DataProjectSIKB1000BatchForm

        For Each l_Batch In project.SIKB1000Batches
            If l_Batch.Form Is Nothing Then GoTo 1003

1001:       l_BatchForm = l_Batch.Form

            If l_BatchForm.BatchGpsSeriesMeasurements Is Nothing Then GoTo 1003

            Dim l_BatchGpsSeriesMeasurement As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement

            For Each l_BatchGpsSeriesMeasurement In l_BatchForm.BatchGpsSeriesMeasurements
1002:           If CInt(l_BatchGpsSeriesMeasurement.GpsSeriesMeasurementID) = seriesMeasurement.ID Then
                    ' While l_BatchName still equals this decoded value, the first matching batch
                    ' name replaces it. Every later match is appended after the decoded prefix, so
                    ' several linked batches end up in one combined string.
                    If l_BatchName = Global.Resources.StringDecoder3.GetString(1261222982) Then
1004:                   l_BatchName = l_Batch.BatchName
                    Else
1005:                   l_BatchName &= StringDecoder2.DecodeString(490695438) & l_Batch.BatchName
                    End If
                End If
            Next

1003:   Next
1000:
        GetBatchNameForSeries = l_BatchName
    End Function

    ''' <summary>
    ''' Returns the new series ID; the series is stored in the project only at the end, after its
    ''' name has been made unique.
    ''' </summary>
    Public Function CreateGpsSeriesMeasurement(ByVal seriesName As String, ByVal project As B2B6DataProject) As Integer

        ' Before any series is created, ensures at least one calibration point exists by adding a
        ' point with ID 1, after informing the user.
        If SharedState.myB2B6Data.GPSCalibrationPoints Is Nothing Then
            MsgBox(Global.Resources.CharTable.Decrypt(1261221955), MsgBoxStyle.Information, SharedState.strDialogTitle)

            Dim GpsCalibrationPoint As B2B6DataGPSCalibrationPoint

            GpsCalibrationPoint = New B2B6DataGPSCalibrationPoint
            GpsCalibrationPoint.CalibrationPointId = 1
            GpsCalibrationPoint.CalibrationPointName = StringDecoder2.DecodeString(490695507)

            SharedState.myB2B6Data.AddGpsCalibrationPoint(GpsCalibrationPoint, False)
        End If

        Dim l_GpsSeriesMeasurement As B2B6DataProjectGPSSeriesMeasurement
        Dim l_NewId As Integer
        Dim l_Teller As Integer
        Dim l_NewString As String

        CreateGpsSeriesMeasurement = 0

        'New GPS series measurement
        l_GpsSeriesMeasurement = New B2B6DataProjectGPSSeriesMeasurement

        l_NewId = 0

        ' The new ID is one above the current highest. For example, existing series IDs 2 and 5
        ' give 6, and a project without a series list starts at 1.
        If project.GPSSeriesMeasurements Is Nothing Then
            l_NewId = 1
        Else
            l_NewId = GetMaxGpsSeriesId(project) + 1
        End If

        l_GpsSeriesMeasurement.ID = l_NewId
        CreateGpsSeriesMeasurement = l_NewId

        ' When the last two characters of the name match the decoded value, they are replaced by
        ' the new ID. For example, with new ID 6, a ten-character name keeps its first eight
        ' characters followed by "6".
        If Mid(seriesName, Len(seriesName) - 1, 2) = Global.Resources.CharTable.Decrypt(1261223865) Then
            seriesName = Mid(seriesName, 1, Len(seriesName) - 2) & CStr(l_NewId)
        End If

        l_GpsSeriesMeasurement.GPSSeriesMeasurementName = seriesName

        l_Teller = 1
        l_NewString = StringDecoder2.DecodeString(490695055)

        ' Tries the name with the first suffix, then keeps appending the decoded text plus a
        ' counter of 2, 3 and so on until no other series has the name. l_Teller is only ever
        ' incremented from 1, so inside the loop the If always takes its first branch.
        Do While Not IsGpsSeriesNameUnique(seriesName & l_NewString, l_GpsSeriesMeasurement, project)
            l_Teller = l_Teller + 1
            l_NewString = If(l_Teller > 1, StringDecoder2.DecodeString(490695330) & l_Teller.ToString, StringDecryptor.DecodeString(1261222979))
        Loop

        l_GpsSeriesMeasurement.GPSSeriesMeasurementName = seriesName & l_NewString

        ' The series gets its calibration point ID from a decoded value, not from the calibration
        ' point created above.
        l_GpsSeriesMeasurement.GPSCalibrationPointID = Global.Resources.StringDecoder2.Decode(1261223000)

19:     project.AddGpsSeriesMeasurement(l_GpsSeriesMeasurement, False)
    End Function

    ''' <summary>
    ''' Returns the name of the first series with a matching ID; without a match or a series list,
    ''' the decoded default is returned.
    ''' </summary>
    Public Function GetGpsSeriesMeasurementName(ByVal seriesId As Integer, ByVal project As B2B6DataProject) As String
        GetGpsSeriesMeasurementName = StringDecryptor.DecodeString(1261222979)

21:     If project.GPSSeriesMeasurements Is Nothing Then GoTo 20

        Dim l_GPSSeriesMeasurement As B2B6DataProjectGPSSeriesMeasurement

        For Each l_GPSSeriesMeasurement In project.GPSSeriesMeasurements
24:         If l_GPSSeriesMeasurement.ID = seriesId Then
25:             Return l_GPSSeriesMeasurement.GPSSeriesMeasurementName

            End If
        Next
20:
    End Function

    ''' <summary>
    ''' Removes every link from any batch form to this series, matching by the same ID conversion
    ''' that GetBatchNameForSeries uses. After each deletion the form is passed to UpdateBatchForm.
    ''' </summary>
    Public Sub RemoveFromBatches(ByVal seriesMeasurement As B2B6DataProjectGPSSeriesMeasurement, ByVal project As B2B6DataProject)
        If project.SIKB1000Batches Is Nothing Then GoTo 20

        ' Verwijder ook de referenties in de batches
31:     For Each l_b2b6Batch As B2B6DataProjectSIKB1000Batch In project.SIKB1000Batches
            If l_b2b6Batch.Form Is Nothing Then GoTo 35

            Dim l_BatchForm As B2B6DataProjectSIKB1000BatchForm

            l_BatchForm = l_b2b6Batch.Form

32:         If l_BatchForm.BatchGpsSeriesMeasurements Is Nothing Then GoTo 35

            Dim l_SikB1000BatchFormBatchGpsSeriesMeasurement As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement

33:         For Each l_SikB1000BatchFormBatchGpsSeriesMeasurement In l_BatchForm.BatchGpsSeriesMeasurements
34:             If CInt(l_SikB1000BatchFormBatchGpsSeriesMeasurement.GpsSeriesMeasurementID) = seriesMeasurement.ID Then
30:                 l_BatchForm.DeleteBatchGpsSerieMeting(l_SikB1000BatchFormBatchGpsSeriesMeasurement, True)

36:                 Call UpdateBatchForm(l_BatchForm)
                End If
            Next

35:     Next

20:
    End Sub

    ''' <summary>
    ''' Counts the points as the array's upper bound plus one. A missing series or point list counts
    ''' as 0.
    ''' </summary>
    Public Function CountMeasuringPoints(ByVal seriesMeasurement As B2B6DataProjectGPSSeriesMeasurement) As Integer
        CountMeasuringPoints = 0
        If seriesMeasurement Is Nothing Then GoTo 40

        If seriesMeasurement.GPSMeasuringPoints Is Nothing Then GoTo 40

        CountMeasuringPoints = UBound(seriesMeasurement.GPSMeasuringPoints) + 1
40:
    End Function

    ''' <summary>
    ''' Like FindGpsMeasuringPoint, never returns Nothing: when no inspection has the ID, a new
    ''' empty inspection is returned.
    ''' </summary>
    Public Function FindAsbestosInspection(ByVal inspectionId As Integer, ByVal project As B2B6DataProject) As B2B6DataProjectSC540AsbestosInspection
        FindAsbestosInspection = New B2B6DataProjectSC540AsbestosInspection

        If project.SC540AsbestosInspections Is Nothing Then GoTo 3000

        For Each l_Sc540Inspection As B2B6DataProjectSC540AsbestosInspection In project.SC540AsbestosInspections
3001:       If l_Sc540Inspection.ID = inspectionId Then Return l_Sc540Inspection
        Next

3000:
    End Function

    ''' <summary>
    ''' Compares the name against every other inspection, skipping the given one by reference, so an
    ''' inspection keeping its own name still counts as unique. The given inspection may be one not
    ''' yet added to the project.
    ''' </summary>
    Public Function IsInspectionNameUnique(ByVal inspectionName As String, ByVal inspection As B2B6DataProjectSC540AsbestosInspection, ByVal project As B2B6DataProject) As Boolean

        IsInspectionNameUnique = True

        If project.SC540AsbestosInspections Is Nothing Then GoTo 3000

        For Each l_Sc540Inspection As B2B6DataProjectSC540AsbestosInspection In project.SC540AsbestosInspections
3001:       If Not l_Sc540Inspection Is inspection Then
3002:           If l_Sc540Inspection.InspectionName = inspectionName Then
                    Return False

                End If
            End If
        Next

        Return True
3000:

    End Function

    ''' <summary>
    ''' Works like GetMaxMeasuringPointId, starting from 0, so a missing list yields 0 and a caller
    ''' adding 1 gets 1.
    ''' </summary>
    Public Function GetMaxAsbestosInspectionId(ByVal project As B2B6DataProject) As Integer

        GetMaxAsbestosInspectionId = Nothing

        If project.SC540AsbestosInspections Is Nothing Then Exit Function

        For Each l_SC540AsbestosInspection As B2B6DataProjectSC540AsbestosInspection In project.SC540AsbestosInspections
            If l_SC540AsbestosInspection.ID > GetMaxAsbestosInspectionId Then
                GetMaxAsbestosInspectionId = l_SC540AsbestosInspection.ID
            End If
        Next

    End Function

    ''' <summary>
    ''' Builds the report text from three decoded header pieces, then adds one line per inspection.
    ''' Each line holds the date from FormatLatestSpaceDate, reordered by ReorderDateParts with a
    ''' decoded pattern.
    ''' </summary>
    Public Sub ShowAsbestosReport(ByVal project As B2B6DataProject)
        Dim l_TextToDisplay As String

        l_TextToDisplay = StringDecoder.Decode(490695054)

        l_TextToDisplay = l_TextToDisplay & StringDecoder3.DecodeString(490696074)

        l_TextToDisplay = l_TextToDisplay & Global.Resources.StringDecoder3.GetString(1261223038)


        If Not project.SC540AsbestosInspections Is Nothing Then
            For Each l_SC540AsbestosInspection As B2B6DataProjectSC540AsbestosInspection In project.SC540AsbestosInspections
                l_TextToDisplay = l_TextToDisplay & StringDecoder.Decode(490695288) & ReorderDateParts(FormatLatestSpaceDate(l_SC540AsbestosInspection), Global.Resources.StringDecoder3.GetString(1261223855))

            Next l_SC540AsbestosInspection

        End If

        ' The wait cursor stays on while the form is created and is set back to the default only
        ' after the modal ShowDialog returns; the Using block then disposes the form.
        Cursor.Current = Cursors.WaitCursor

        Using l_frm0Info As New frm0Info
            With l_frm0Info
                .Text = Global.Resources.StringDecoder.GetString(1261223849)
                .strInfoText = l_TextToDisplay
                .blnAutoscroll = True
                .ShowDialog()
                Cursor.Current = Cursors.Default
            End With
        End Using

    End Sub

    ''' <summary>
    ''' Chooses a date for an inspection from its spaces, falling back to the inspection's own
    ''' creation date, and formats it with seconds.
    ''' </summary>
    Public Function FormatLatestSpaceDate(ByVal inspection As B2B6DataProjectSC540AsbestosInspection) As String

        Dim l_OldestUpdatedDate As Date
        Dim l_IsSpaceFound As Boolean

        l_IsSpaceFound = False
        ' Serves as a far-future start value, so any space date parsed before the end of 2199
        ' counts as found.
        l_OldestUpdatedDate = New Date(2199, 12, 31)

        If inspection IsNot Nothing Then
            If inspection.Spaces IsNot Nothing Then

                Dim l_Sc540Space As B2B6DataProjectSC540AsbestosInspectionSpace

                For Each l_Sc540Space In inspection.Spaces
                    If ParseDateSafe(l_Sc540Space.IdCreationDate) < l_OldestUpdatedDate Then
                        l_OldestUpdatedDate = ParseDateSafe(l_Sc540Space.IdCreationDate)
                        l_IsSpaceFound = True
                        ' The loop stops at the first space whose parsed creation date falls
                        ' before the start value. The result is therefore that space's date, not a
                        ' comparison across all spaces.
                        Exit For
                    End If
                Next

            End If
        End If

        ' Reached when there are no spaces, or when no space date parses to a date before the
        ' start value.
        If Not l_IsSpaceFound Then
            l_OldestUpdatedDate = ParseDateSafe(inspection.IdCreationDate)
        End If

        FormatLatestSpaceDate = FormatDateTimeWithSeconds(l_OldestUpdatedDate)
    End Function

    ''' <summary>
    ''' Same scan as the other maximum helpers: the result is 0 when the inspection has no spaces or
    ''' no positive IDs.
    ''' </summary>
    Public Function GetMaxSpaceId(ByVal inspection As B2B6DataProjectSC540AsbestosInspection) As Integer

        GetMaxSpaceId = Nothing

        If inspection.Spaces Is Nothing Then Exit Function

        For Each l_SC540AsbestosInspectionSpace As B2B6DataProjectSC540AsbestosInspectionSpace In inspection.Spaces
            If l_SC540AsbestosInspectionSpace.ID > GetMaxSpaceId Then
                GetMaxSpaceId = l_SC540AsbestosInspectionSpace.ID
            End If
        Next

    End Function


    ''' <summary>
    ''' Returns a new empty space instead of Nothing when no space has the given ID.
    ''' </summary>
    Public Function FindSpace(ByVal spaceId As Integer, ByVal inspection As B2B6DataProjectSC540AsbestosInspection) As B2B6DataProjectSC540AsbestosInspectionSpace
        FindSpace = New B2B6DataProjectSC540AsbestosInspectionSpace

        If inspection.Spaces Is Nothing Then GoTo 9999

        For Each l_Sc540Space As B2B6DataProjectSC540AsbestosInspectionSpace In inspection.Spaces
3001:       If l_Sc540Space.ID = spaceId Then Return l_Sc540Space
        Next

9999:
    End Function

    ''' <summary>
    ''' Returns the zero-based position of the space in the Spaces array, or -1 when there is no
    ''' array or no match. For example, spaces with IDs 10, 12, 15 and a spaceId of 12 give 1.
    ''' </summary>
    Public Function FindSpaceIndex(ByVal spaceId As Integer, ByVal inspection As B2B6DataProjectSC540AsbestosInspection) As Integer
        Dim l_Found As Boolean

        FindSpaceIndex = -1

        l_Found = False
        If Not inspection.Spaces Is Nothing Then
            Dim l_SC540Space As B2B6DataProjectSC540AsbestosInspectionSpace
            FindSpaceIndex = 0

            For Each l_SC540Space In inspection.Spaces
                If l_SC540Space.ID = spaceId Then
                    l_Found = True
                    Exit For
                End If
                ' The index is advanced only after the ID check, so on a match it still holds the
                ' matched item's position.
                FindSpaceIndex = FindSpaceIndex + 1
            Next

            If Not l_Found Then FindSpaceIndex = -1
1000:
        End If
1001:
    End Function
End Module
End Namespace

Option Strict Off
Option Explicit On

Imports System.Math
Imports GpsToolsNET
Imports System.Threading.Thread
Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers

#Region "Rammverfahren Solldaten Kontrolle Verdichtung"


    ''' <summary>
    ''' Keeps project bookkeeping for drillings, earthwork volume measurements and GPS measurement
    ''' series. Individual measurings of a level list are walked in order, and each one may copy a
    ''' height reference text onto its drilling. Volume measurements and GPS series are found by
    ''' name or ID with linear scans. A new volume entry gets the highest existing ID plus one and a
    ''' name made unique by a numbered suffix. Sample batches are scanned through their forms to
    ''' list or delete the batch volume entries that point at a volume measurement ID, and a missing
    ''' collection is always treated as empty, as is a missing measuring list here.
    ''' </summary>
    Public Sub ProcessIndividualMeasurings(ByVal levelList As B2B6DataProjectLevelList, ByVal project As B2B6DataProject)

        'Individuell in Reihenfolge der Rammungen

        If levelList.IndividualMeasurings Is Nothing = False Then

            ' Measurings are handled in list order, so when several refer to the same drilling,
            ' the last one's reference text is the one that remains.
            For Each measuring In levelList.IndividualMeasurings

                Call ApplyDrillingReference(measuring, levelList, project)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Only acts when the measuring's drilling ID differs from one decoded string and its gauge
    ''' tube ID equals another; a Nothing measuring is ignored.
    ''' </summary>
    Public Sub ApplyDrillingReference(ByVal measuring As B2B6DataProjectLevelListIndividualMeasuring, ByVal levelList As B2B6DataProjectLevelList, ByVal project As B2B6DataProject)

        'Teufung Einzel In Reihenfolge der Rammungen

        If measuring Is Nothing = False Then

            If measuring.SIKB2000DrillingID <> StringDecoder3.DecodeString(490695052) And measuring.SIKB2000DrillingGaugeTubeID = Resources.StringDecoder2.Decode(1261222983) Then

                ' Both IDs are stored as strings and go through ParseIntegerSafe before lookup.
                Dim drilling As B2B6DataProjectSIKB2000Drilling = FindSIKB2000Drilling(ParseIntegerSafe(measuring.SIKB2000DrillingID), project)
                ' The height reference point comes from the shared SharedState.myB2B6Data, not
                ' from the passed project; its name and surface are joined with decoded strings
                ' into the drilling's ReferenceSurface text.
                Dim referencePoint As B2B6DataHeightReferencePoint = FindHeightReferencePoint(ParseIntegerSafe(levelList.HeightReferencePointID), SharedState.myB2B6Data)

                'Bezugshöhe
                drilling.ReferenceSurface = referencePoint.ReferencePointName & Resources.StringDecoder2.Decode(1261223394) & referencePoint.ReferenceSurface & StringDecoder2.DecodeString(490694664)

            End If

        End If

    End Sub

#End Region

#Region "Höhenmessung Boden Höhenschichten"

    ''' <summary>
    ''' Returns the ID of the first measurement whose VolumeName equals the given name, or 0 when
    ''' none matches or the collection is missing.
    ''' </summary>
    Public Function FindGroundworkVolumeId(ByVal volumeName As String, ByVal project As B2B6DataProject) As Integer
        'Geben ID aus Name aus
        FindGroundworkVolumeId = 0

        If project.GroundworkVolumeMeasurements Is Nothing = False Then

            For Each measurement In project.GroundworkVolumeMeasurements

                If measurement.VolumeName = volumeName Then

                    Return measurement.ID

                End If

            Next


        End If

    End Function

    ''' <summary>
    ''' Creates a measurement, names it, appends it to the project and returns its new ID.
    ''' </summary>
    Public Function AddGroundworkVolumeMeasurement(ByVal volumeName As String, ByVal project As B2B6DataProject) As Integer
        'Geben ID aus Name aus und wenn nicht da, dann wird es angelegt
        AddGroundworkVolumeMeasurement = 0

        Dim measurement As New B2B6DataProjectGroundworkVolumeMeasurement
        Dim newId As Integer = 0

        If project.GroundworkVolumeMeasurements Is Nothing = False Then

            ' The new ID is one above the current maximum; with IDs 2 and 5 present, the new entry
            ' gets 6, and an empty-but-present collection gives 1.
            newId = GetMaxGroundworkVolumeId(project) + 1

        Else

            newId = 1

        End If

        measurement.ID = newId
        AddGroundworkVolumeMeasurement = newId

        ' If the name's last two characters equal a decoded marker, they are replaced by the new
        ' ID, so a name ending in the marker becomes its base followed by "6" in the example
        ' above.
        If Mid(volumeName, Len(volumeName) - 1, 2) = StringDecryptor.DecodeString(1261223933) Then

            volumeName = Mid(volumeName, 1, Len(volumeName) - 2) & newId

        End If

        measurement.VolumeName = volumeName

        Dim counter As Integer = 1
        Dim suffix As String = Resources.StringDecoder2.Decode(1261222983)

        ' Tries the name with the first suffix; on a clash the counter rises and the suffix
        ' becomes a decoded separator plus the counter, trying 2, 3 and so on until no other entry
        ' has that name.
        Do While IsGroundworkVolumeNameUnique(volumeName & suffix, measurement, project) = False

            counter += 1

            suffix = If(counter > 1, Resources.StringDecoder2.Decode(1261221961) & counter.ToString, StringDecoder3.DecodeString(490695052))

        Loop

        measurement.VolumeName = volumeName & suffix
        ' The measurement is appended only after its name is settled, so the uniqueness checks
        ' above compare it against existing entries only.
        project.AddGroundworkVolumeMeasurement(measurement, False)

    End Function

    ''' <summary>
    ''' Returns the stored measurement with the given ID; otherwise a fresh empty measurement that
    ''' is not in the project, so callers never get Nothing but must not assume the result is
    ''' stored.
    ''' </summary>
    Public Function FindGroundworkVolumeById(ByVal id As Integer, ByVal project As B2B6DataProject) As B2B6DataProjectGroundworkVolumeMeasurement


        FindGroundworkVolumeById = New B2B6DataProjectGroundworkVolumeMeasurement

        If project.GroundworkVolumeMeasurements Is Nothing = False Then

            For Each measurement In project.GroundworkVolumeMeasurements

                If measurement.ID = id Then


                    Return measurement

                End If

            Next

        End If


    End Function

    ''' <summary>
    ''' Returns the VolumeName for the ID, or a decoded default string when no entry matches.
    ''' </summary>
    Public Function GetGroundworkVolumeName(ByVal id As Integer, ByVal project As B2B6DataProject) As String
        'Geben Namen aus von ID

        GetGroundworkVolumeName = StringDecryptor.DecodeString(1261222979)

        If project.GroundworkVolumeMeasurements Is Nothing = False Then

            For Each measurement In project.GroundworkVolumeMeasurements

                If measurement.ID = id Then


                    Return measurement.VolumeName

                End If

            Next

        End If


    End Function
    ''' <summary>
    ''' Scans for the largest ID starting from 0, so IDs 3, 7 and 5 give 7, and an empty or missing
    ''' collection gives 0.
    ''' </summary>
    Public Function GetMaxGroundworkVolumeId(ByVal project As B2B6DataProject) As Integer
        'Geben höchste ID
        GetMaxGroundworkVolumeId = 0

        If project.GroundworkVolumeMeasurements Is Nothing = False Then

            For Each measurement In project.GroundworkVolumeMeasurements

                If measurement.ID > GetMaxGroundworkVolumeId Then


                    GetMaxGroundworkVolumeId = measurement.ID


                End If

            Next

        End If


    End Function

    ''' <summary>
    ''' Same maximum scan over one measurement's individual measurings; 0 when it has none.
    ''' </summary>
    Public Function GetMaxIndividualMeasuringId(ByVal measurement As B2B6DataProjectGroundworkVolumeMeasurement) As Integer
        'Geben höchste ID
        GetMaxIndividualMeasuringId = 0

        If measurement.IndividualMeasurings Is Nothing = False Then

            For Each measuring In measurement.IndividualMeasurings

                If measuring.ID > GetMaxIndividualMeasuringId Then


                    GetMaxIndividualMeasuringId = measuring.ID


                End If

            Next

        End If


    End Function

    ''' <summary>
    ''' The passed measurement is skipped by reference, so an entry keeping its own name still
    ''' counts as unique; any other entry with the same name makes the result False.
    ''' </summary>
    Public Function IsGroundworkVolumeNameUnique(ByVal volumeName As String, ByVal measurement As B2B6DataProjectGroundworkVolumeMeasurement, ByVal project As B2B6DataProject) As Boolean
        'Existiert Name, namen sind alle eindeutig?

        IsGroundworkVolumeNameUnique = True

        If project.GroundworkVolumeMeasurements Is Nothing = False Then

            For Each item In project.GroundworkVolumeMeasurements

                If item Is measurement Then Continue For

                If item.VolumeName = volumeName Then

                    Return False
                End If

            Next

        End If

    End Function
    ''' <summary>
    ''' Collects the names of batches whose form holds a batch volume entry pointing at this
    ''' measurement's ID; a Nothing measurement or missing batch list returns the starting string
    ''' unchanged.
    ''' </summary>
    Public Function BuildBatchName(ByVal measurement As B2B6DataProjectGroundworkVolumeMeasurement, ByVal project As B2B6DataProject) As String

        'Geben Chargen aus passend zur Schüttung
        BuildBatchName = Resources.StringDecoder2.Decode(1261222983)

        Dim result As String = Resources.StringDecoder.GetString(1261222976)

        If measurement Is Nothing Then

            Return result

        End If


        If project.SIKB1000Batches Is Nothing Then

            Return result

        End If

        Dim form As B2B6DataProjectSIKB1000BatchForm

        For Each batch In project.SIKB1000Batches


            If batch.Form Is Nothing = False Then

                form = batch.Form

                If form.BatchVolumeMeasurements Is Nothing = False Then

                    For Each batchVolume In form.BatchVolumeMeasurements

                        If CInt(batchVolume.GroundworkVolumeMeasurementID) = measurement.ID Then

                            ' While the result still equals a decoded string, the name is appended
                            ' bare; later names get a decoded separator first, and a batch with
                            ' two matching entries is listed twice.
                            result &= If(result = StringDecryptor.DecodeString(1261222979), batch.BatchName, StringDecoder.Decode(490695497) & batch.BatchName)

                        End If

                    Next

                End If

            End If

        Next

        Return result

    End Function

    ''' <summary>
    ''' Collects the names of the batches whose form holds a batch level list pointing at this level
    ''' list's ID, in the same way as BuildBatchName does for a volume measurement; a Nothing level
    ''' list or missing batch list returns the starting string unchanged.
    ''' </summary>
    Public Function GetBatchNameForLevelList(ByVal levelList As B2B6DataProjectLevelList, ByVal project As B2B6DataProject) As String

        Dim result As String = Resources.StringDecoder.GetString(1261222976)

        If levelList Is Nothing OrElse project.SIKB1000Batches Is Nothing Then Return result

        For Each batch In project.SIKB1000Batches
            If batch.Form Is Nothing OrElse batch.Form.BatchLevelLists Is Nothing Then Continue For
            For Each batchLevelList In batch.Form.BatchLevelLists
                If CInt(batchLevelList.LevelListID) = levelList.ID Then
                    result &= If(result = StringDecryptor.DecodeString(1261222979), batch.BatchName, StringDecoder.Decode(490695497) & batch.BatchName)
                End If
            Next
        Next

        Return result

    End Function

    ''' <summary>
    ''' Deletes every batch volume entry that points at this measurement's ID from all batch forms.
    ''' </summary>
    Public Sub RemoveBatchVolumeMeasurements(ByVal measurement As B2B6DataProjectGroundworkVolumeMeasurement, ByVal project As B2B6DataProject)
        'Daten entfernen

        If project.SIKB1000Batches Is Nothing = False Then

            Dim form As B2B6DataProjectSIKB1000BatchForm

            For Each batch In project.SIKB1000Batches

                If batch.Form Is Nothing = False Then

                    form = batch.Form

                    If form.BatchVolumeMeasurements Is Nothing = False Then

                        For Each batchVolume In form.BatchVolumeMeasurements

                            If CInt(batchVolume.GroundworkVolumeMeasurementID) = measurement.ID Then

                                ' UpdateBatchForm runs after each single deletion, so a form with
                                ' several matching entries is updated once per entry.
                                Call form.DeleteBatchVolumeMeasurement(batchVolume, True)

                                Call UpdateBatchForm(form)

                            End If

                        Next

                    End If

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Returns the ID of the first GPS series with exactly this name, or 0 when none matches.
    ''' </summary>
    Public Function FindGpsSeriesId(ByVal seriesName As String, ByVal project As B2B6DataProject) As Integer
        'Geben ID aus Name aus

        FindGpsSeriesId = 0

        If project.GPSSeriesMeasurements Is Nothing = False Then

            For Each series In project.GPSSeriesMeasurements

                If series.GPSSeriesMeasurementName = seriesName Then


                    Return series.ID

                End If

            Next

        End If

    End Function

    ''' <summary>
    ''' Like the volume lookup, an unmatched ID yields a new empty series that is not part of the
    ''' project.
    ''' </summary>
    Public Function FindGpsSeriesById(ByVal id As Integer, ByVal project As B2B6DataProject) As B2B6DataProjectGPSSeriesMeasurement

        FindGpsSeriesById = New B2B6DataProjectGPSSeriesMeasurement

        If project.GPSSeriesMeasurements Is Nothing = False Then

            For Each series In project.GPSSeriesMeasurements

                If series.ID = id Then


                    Return series

                End If

            Next

        End If

    End Function

    ''' <summary>
    ''' Largest series ID, or 0 when there are no series.
    ''' </summary>
    Public Function GetMaxGpsSeriesId(ByVal project As B2B6DataProject) As Integer
        'Geben höchste ID
        GetMaxGpsSeriesId = 0

        If project.GPSSeriesMeasurements Is Nothing = False Then

            For Each series In project.GPSSeriesMeasurements

                If series.ID > GetMaxGpsSeriesId Then


                    GetMaxGpsSeriesId = series.ID


                End If

            Next

        End If

    End Function


    ''' <summary>
    ''' Skips the passed series by reference, so only other series with the same name make the
    ''' result False.
    ''' </summary>
    Public Function IsGpsSeriesNameUnique(ByVal seriesName As String, ByVal series As B2B6DataProjectGPSSeriesMeasurement, ByVal project As B2B6DataProject) As Boolean
        'Existiert Name, namen sind alle eindeutig?

        IsGpsSeriesNameUnique = True

        If project.GPSSeriesMeasurements Is Nothing = False Then

            For Each item In project.GPSSeriesMeasurements

                If item Is series Then Continue For

                If item.GPSSeriesMeasurementName = seriesName Then

                    Return False
                End If

            Next

        End If

    End Function

    ''' <summary>
    ''' Checks point names only within the given series, returning False at the first point whose
    ''' name matches. The point being edited, when given, is left out, so it keeps its own name.
    ''' </summary>
    Public Function IsGpsMeasuringPointNameUnique(ByVal pointName As String, ByVal series As B2B6DataProjectGPSSeriesMeasurement, Optional ByVal measuringPoint As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint = Nothing) As Boolean
        'Existiert Name, namen sind alle eindeutig?

        IsGpsMeasuringPointNameUnique = True


        If series.GPSMeasuringPoints Is Nothing = False Then

            For Each point In series.GPSMeasuringPoints

                If point Is measuringPoint Then Continue For

                If point.GPSMeasuringPointName = pointName Then

                    Return False
                End If

            Next

        End If

    End Function

#End Region

End Module
End Namespace

Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    ''' Builds one text that lists every sample, drilling, well gauge tube and traverse profile
    ''' whose level-list measurings are tied to the given height reference point. It walks each
    ''' project, then the level lists whose HeightReferencePointID matches, then each individual
    ''' measuring. One measuring can add several entries. Each entry is checked against the text
    ''' built so far, so a target measured many times appears once.
    ''' </summary>
    Public Function DescribeHeightReferenceUsages(ByVal heightReferencePointId As Integer) As String
        Dim result As String = Resources.StringDecoder3.GetString(1261222982)
        ' usages grows through CombineWithSeparator, which receives the text so far, a decoded
        ' separator and the new entry.
        Dim usages As String = [Shared].StringDecoder2.DecodeString(490695055)
        ' Projects is read from the shared SharedState.myB2B6Data, not from a parameter, so the
        ' result reflects whatever data set is loaded there.
        If [Shared].SharedState.myB2B6Data.Projects IsNot Nothing Then
        For Each project As EvraNo.B2B6DataProject In [Shared].SharedState.myB2B6Data.Projects
            If project.LevelLists IsNot Nothing Then
                For Each levelList As EvraNo.B2B6DataProjectLevelList In project.LevelLists
                    ' The ID is matched as text: CStr turns 7 into "7", and only a level list
                    ' whose stored ID is exactly that string is included.
                    If levelList.HeightReferencePointID = CStr(heightReferencePointId) Then
                        If levelList.IndividualMeasurings IsNot Nothing Then
                            For Each measuring As EvraNo.B2B6DataProjectLevelListIndividualMeasuring In levelList.IndividualMeasurings
                                ' A measuring whose IndividualSampleID differs from the decoded
                                ' value here counts as referencing a sample. Its name is then
                                ' looked up in the same project through ParseIntegerSafe and
                                ' FindIndividualSampleName.
                                If measuring.IndividualSampleID <> Resources.StringDecoder3.GetString(1261222982) Then ' Individual Sample
                                    ' The entry joins decoded labels, the project ID and the
                                    ' sample name. FindIndividualSampleName falls back to its
                                    ' decoded default when no sample has that ID.
                                    Dim sampleText As String = [Shared].StringDecoder2.DecodeString(490695271) & CStr(project.ID) & [Shared].StringDecoder2.DecodeString(490694949) & FindIndividualSampleName(ParseIntegerSafe(measuring.IndividualSampleID), project)
                                    ' Contains is a substring test against the whole list, so an
                                    ' entry already present anywhere in it is not added again.
                                    If Not usages.Contains(sampleText) Then
                                        usages = CombineWithSeparator(usages, [Shared].StringDecryptor.DecodeString(1261223192), sampleText)
                                    End If
                                End If
                                ' A drilling ID paired with a gauge tube ID equal to the decoded
                                ' value is reported as a plain drilling. The next block handles
                                ' measurings that also carry a gauge tube ID.
                                If measuring.SIKB2000DrillingID <> [Shared].StringDecoder3.DecodeString(490695052) And measuring.SIKB2000DrillingGaugeTubeID = [Shared].StringDecoder3.DecodeString(490695052) Then
                                    Dim drillingText As String = [Shared].StringDecoder.Decode(490695144) & CStr(project.ID) & [Shared].StringDecoder.Decode(490694748) & FindDrillingNameById(ParseIntegerSafe(measuring.SIKB2000DrillingID), project)
                                    If Not usages.Contains(drillingText) Then
                                        usages = CombineWithSeparator(usages, [Shared].StringDecoder2.DecodeString(490695438), drillingText)
                                    End If
                                End If
                                ' SIKB2000 Well
                                If measuring.SIKB2000DrillingID <> Resources.StringDecoder2.Decode(1261222983) And measuring.SIKB2000DrillingGaugeTubeID <> Resources.StringDecoder2.Decode(1261222983) Then
                                    ' Well entries name the project, the drilling found by ID and
                                    ' the raw gauge tube ID, so two tubes in one drilling give two
                                    ' distinct entries.
                                    Dim gaugeTubeText As String = Resources.CharTable.Decrypt(1261223871) & CStr(project.ID) & [Shared].StringDecoder3.DecodeString(490694832) & FindDrillingNameById(ParseIntegerSafe(measuring.SIKB2000DrillingID), project) & [Shared].StringDecoder.Decode(490695264) & measuring.SIKB2000DrillingGaugeTubeID
                                    If Not usages.Contains(gaugeTubeText) Then
                                        usages = CombineWithSeparator(usages, [Shared].StringDecoder3.DecodeString(490694674), gaugeTubeText)
                                    End If
                                End If
                                ' Traverse profiles are resolved by GetProfileNameById within the
                                ' same project, independently of the sample and drilling checks
                                ' above.
                                If measuring.WaterBottomTraverseProfileID <> Resources.StringDecoder.GetString(1261222976) Then
                                    Dim profileText As String = [Shared].StringDecryptor.DecodeString(1261223912) & CStr(project.ID) & [Shared].StringDecryptor.DecodeString(1261223127) & GetProfileNameById(ParseIntegerSafe(measuring.WaterBottomTraverseProfileID), project)
                                    If Not usages.Contains(profileText) Then
                                        usages = CombineWithSeparator(usages, Resources.StringDecoder3.GetString(1261223022), profileText)
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        Next
        End If

        ' If nothing matched, usages still holds its starting decoded value, and that value is
        ' returned.
        result = usages
        Return result
    End Function

    ''' <summary>
    ''' Returns the first calibration point in data with the matching ID. When the list is Nothing
    ''' or holds no match, a newly constructed point is returned instead of Nothing. Callers can
    ''' read its fields without a null check, but a result is no proof that the ID exists.
    ''' </summary>
    Public Function FindCalibrationPoint(ByVal calibrationPointId As Integer, ByVal data As EvraNo.B2B6Data) As EvraNo.B2B6DataGPSCalibrationPoint
        Dim result As New EvraNo.B2B6DataGPSCalibrationPoint
        If data.GPSCalibrationPoints IsNot Nothing Then
            For Each point As EvraNo.B2B6DataGPSCalibrationPoint In data.GPSCalibrationPoints
                If point.CalibrationPointId = calibrationPointId Then
                    Return point
                End If
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same search as FindCalibrationPoint, but it returns only the name. It falls back to a
    ''' decoded default when the list is Nothing or the ID is absent.
    ''' </summary>
    Public Function FindCalibrationPointName(ByVal calibrationPointId As Integer, ByVal data As EvraNo.B2B6Data) As String
        Dim result As String = Resources.CharTable.Decrypt(1261222980)
        If data.GPSCalibrationPoints IsNot Nothing Then
            For Each point As EvraNo.B2B6DataGPSCalibrationPoint In data.GPSCalibrationPoints
                If point.CalibrationPointId = calibrationPointId Then
                    Return point.CalibrationPointName
                End If
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' Removes a calibration point from the shared data set when three things hold: nothing
    ''' references it, IsRecordLocked returns False for its creation date and first sampletaker, and
    ''' it differs from a rebuilt copy.
    ''' </summary>
    Public Sub UpdateCalibrationPoint(ByVal calibrationPointId As Integer, ByVal data As EvraNo.B2B6Data)
        ' DescribeCalibrationPointUsages appends every usage it finds to its result. Only a
        ' description equal to this decoded value lets the sub continue.
        If DescribeCalibrationPointUsages(calibrationPointId) = Resources.CharTable.Decrypt(1261222980) Then
            ' FindCalibrationPoint never returns Nothing. For an unknown ID this is a blank point,
            ' and ParseDateSafe then receives that point's default creation date.
            Dim point As EvraNo.B2B6DataGPSCalibrationPoint = FindCalibrationPoint(calibrationPointId, data)
            If Not IsRecordLocked(ParseDateSafe(point.IdCreationDate), point.Sampletaker1) Then
                ' The copy keeps the ID, the creation date and both sampletakers with their
                ' companies and certificates. Every other field stays at the default of a new
                ' object.
                Dim NewCalibrationPoint As New EvraNo.B2B6DataGPSCalibrationPoint
                NewCalibrationPoint.CalibrationPointId = point.CalibrationPointId
                NewCalibrationPoint.IdCreationDate = point.IdCreationDate
                NewCalibrationPoint.Sampletaker1 = point.Sampletaker1
                NewCalibrationPoint.CompanySampletaker1 = point.CompanySampletaker1
                NewCalibrationPoint.CertificatesSampletaker1 = point.CertificatesSampletaker1
                NewCalibrationPoint.Sampletaker2 = point.Sampletaker2
                NewCalibrationPoint.CompanySampletaker2 = point.CompanySampletaker2
                NewCalibrationPoint.CertificatesSampletaker2 = point.CertificatesSampletaker2
                ' The name is rebuilt from a decoded prefix and the ID; for example, ID 12 gives
                ' that prefix followed by "12".
                NewCalibrationPoint.CalibrationPointName = [Shared].StringDecoder.Decode(490695326) & point.CalibrationPointId
                ' CompareXmlChecksums compares the copy with the stored point, and deletion
                ' happens only when it returns False. The outcome therefore depends on the fields
                ' the copy leaves at their defaults as well as on the rebuilt name.
                If Not CompareXmlChecksums(NewCalibrationPoint, point) Then
                    ' The point found in data is removed through SharedState.myB2B6Data, so data
                    ' is expected to be that same shared object.
                    [Shared].SharedState.myB2B6Data.DeleteGpsCalibrationPoint(point, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists every individual sample, SIKB2000 drilling, traverse profile bank and GPS series
    ''' measurement in the shared projects that uses the given calibration point. Entries are
    ''' appended with decoded labels around the project number, ID and name, and there is no
    ''' duplicate check. UpdateCalibrationPoint compares this result to decide whether a point is
    ''' unused.
    ''' </summary>
    Public Function DescribeCalibrationPointUsages(ByVal calibrationPointId As Integer) As String
        Dim result As String = [Shared].StringDecoder.Decode(490695054)
        Dim usages As String = Resources.StringDecoder2.Decode(1261222983)
        ' When Projects is Nothing, the loop is skipped and the starting value of usages is
        ' returned.
        If [Shared].SharedState.myB2B6Data.Projects IsNot Nothing Then
            For Each project As EvraNo.B2B6DataProject In [Shared].SharedState.myB2B6Data.Projects
                If project.IndividualSamples IsNot Nothing Then
                    For Each sample As EvraNo.B2B6DataProjectIndividualSample In project.IndividualSamples
                        ' An empty ID (no point assigned) is skipped; CInt converts any other
                        ' stored ID before comparing.
                        If sample.GPSCalibrationPointID <> "" AndAlso CInt(sample.GPSCalibrationPointID) = calibrationPointId Then
                            usages &= project.ProjectNumber & Resources.CharTable.Decrypt(1261223870) & sample.ID & [Shared].StringDecoder3.DecodeString(490695165) & sample.SampleName & Resources.StringDecoder.GetString(1261222929)
                        End If
                    Next
                End If
                If project.SIKB2000Drillings IsNot Nothing Then
                    For Each drilling As EvraNo.B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings
                        If drilling.GPSCalibrationPointID <> "" AndAlso CInt(drilling.GPSCalibrationPointID) = calibrationPointId Then
                            usages &= project.ProjectNumber & Resources.StringDecoder2.Decode(1261221961) & drilling.ID & [Shared].StringDecoder2.DecodeString(490694813) & drilling.DrillingName & [Shared].StringDecoder3.DecodeString(490695073)
                        End If
                    Next
                End If
                If project.WaterBottomTraverseProfiles IsNot Nothing Then
                    For Each profile As EvraNo.B2B6DataProjectWaterBottomTraverseProfile In project.WaterBottomTraverseProfiles
                        ' Bank 1 and bank 2 are checked separately, so a profile whose two banks
                        ' both use the point appears twice, with different decoded labels.
                        If profile.Bank1GPSCalibrationPointID <> "" AndAlso CInt(profile.Bank1GPSCalibrationPointID) = calibrationPointId Then
                            usages &= project.ProjectNumber & [Shared].StringDecoder3.DecodeString(490695378) & profile.ID & [Shared].StringDecryptor.DecodeString(1261223127) & profile.ProfileName & [Shared].StringDecoder.Decode(490695375)
                        End If
                        If profile.Bank2GPSCalibrationPointID <> "" AndAlso CInt(profile.Bank2GPSCalibrationPointID) = calibrationPointId Then
                            usages &= project.ProjectNumber & Resources.StringDecoder3.GetString(1261223847) & profile.ID & Resources.StringDecoder2.Decode(1261223278) & profile.ProfileName & Resources.StringDecoder.GetString(1261223840)
                        End If
                    Next
                End If
                ' GPS series measurements are checked last, so their entries close each project's
                ' part of the list before the next project begins.
                If project.GPSSeriesMeasurements IsNot Nothing Then
                    For Each seriesMeasurement As EvraNo.B2B6DataProjectGPSSeriesMeasurement In project.GPSSeriesMeasurements
                        If seriesMeasurement.GPSCalibrationPointID <> "" AndAlso CInt(seriesMeasurement.GPSCalibrationPointID) = calibrationPointId Then
                            usages &= project.ProjectNumber & [Shared].StringDecoder2.DecodeString(490695330) & seriesMeasurement.ID & Resources.StringDecoder.GetString(1261223186) & seriesMeasurement.GPSSeriesMeasurementName & [Shared].StringDecryptor.DecodeString(1261222925)
                        End If
                    Next
                End If
            Next
        End If
        result = usages
        Return result
    End Function

    ''' <summary>
    ''' Returns False as soon as any other calibration point in data already uses name. It returns
    ''' True otherwise, including when the list is Nothing.
    ''' </summary>
    Public Function IsCalibrationPointNameUnique(ByVal name As String, ByVal calibrationPoint As EvraNo.B2B6DataGPSCalibrationPoint, ByVal data As EvraNo.B2B6Data) As Boolean
        If data.GPSCalibrationPoints IsNot Nothing Then
            For Each point As EvraNo.B2B6DataGPSCalibrationPoint In data.GPSCalibrationPoints
                ' IsNot is a reference test, so the point being renamed is skipped and may keep
                ' its own name. A different instance with equal values still counts as a clash.
                If point IsNot calibrationPoint Then
                    If point.CalibrationPointName = name Then
                        Return False
                    End If
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the first sample in the project with the given ID. When none matches or the list is
    ''' Nothing, it returns a newly constructed sample, so the result is never Nothing.
    ''' </summary>
    Public Function FindIndividualSample(ByVal sampleId As Integer, ByVal project As EvraNo.B2B6DataProject) As EvraNo.B2B6DataProjectIndividualSample
        Dim result As New EvraNo.B2B6DataProjectIndividualSample
        If project.IndividualSamples IsNot Nothing Then
            For Each sample As EvraNo.B2B6DataProjectIndividualSample In project.IndividualSamples
                If sample.ID = sampleId Then
                    result = sample
                    Exit For
                End If
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' Name counterpart of FindIndividualSample: it returns the first matching sample's name,
    ''' otherwise the decoded default set before the loop. DescribeHeightReferenceUsages uses it to
    ''' label entries.
    ''' </summary>
    Public Function FindIndividualSampleName(ByVal sampleId As Integer, ByVal project As EvraNo.B2B6DataProject) As String
        Dim result As String = Resources.StringDecoder3.GetString(1261222982)
        If project.IndividualSamples IsNot Nothing Then
            For Each sample As EvraNo.B2B6DataProjectIndividualSample In project.IndividualSamples
                If sample.ID = sampleId Then
                    result = sample.SampleName
                    Exit For
                End If
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same rule as IsCalibrationPointNameUnique, applied to one project's samples, so sample names
    ''' only need to be unique within a project.
    ''' </summary>
    Public Function IsIndividualSampleNameUnique(ByVal name As String, ByVal individualSample As EvraNo.B2B6DataProjectIndividualSample, ByVal project As EvraNo.B2B6DataProject) As Boolean
        If project.IndividualSamples IsNot Nothing Then
            For Each sample As EvraNo.B2B6DataProjectIndividualSample In project.IndividualSamples
                ' Passing Nothing as individualSample makes every sample count, which fits
                ' checking the name of a sample not yet in the list.
                If sample IsNot individualSample Then
                    If sample.SampleName = name Then
                        Return False
                    End If
                End If
            Next
        End If
        Return True
    End Function
End Module
End Namespace

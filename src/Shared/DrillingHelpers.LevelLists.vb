Namespace [Shared]
Partial Module DrillingHelpers

    Public Function FindLevelListById(ByVal levelListId As Integer, ByVal project As EvraNo.B2B6DataProject) As EvraNo.B2B6DataProjectLevelList

        ' The default is a freshly created list, so callers always get an object, even when no ID
        ' matches or the project has no level lists. That object is not added to the project.
        Dim result As New EvraNo.B2B6DataProjectLevelList

        If Not project.LevelLists Is Nothing Then

            For Each levelList As EvraNo.B2B6DataProjectLevelList In project.LevelLists

                If levelListId = levelList.ID Then

                    result = levelList
                    ' The first list with the ID wins, and later duplicates are ignored.
                    Exit For
                End If
            Next levelList
        End If


        Return result
    End Function

    Public Function GetLevelListName(ByVal levelListId As Integer, ByVal project As EvraNo.B2B6DataProject) As String
        ' This decoded default is returned when the project has no level lists or none has the ID.
        Dim levelListName As String = Resources.StringDecoder3.GetString(1261222982)
        If Not project.LevelLists Is Nothing Then

            For Each levelList As EvraNo.B2B6DataProjectLevelList In project.LevelLists

                If levelList.ID = levelListId Then
                    levelListName = levelList.LevelListName
                    Exit For
                End If

            Next
        End If
        Return levelListName
    End Function

    Public Function GetMaxLevelListId(ByVal project As EvraNo.B2B6DataProject) As Integer
        ' Starting at zero means an empty or missing collection returns 0, and negative IDs never
        ' raise the result. For IDs 3, 7 and 5 it returns 7, so adding 1 gives an ID above every
        ' existing one.
        Dim maxId As Integer = 0
        If Not project.LevelLists Is Nothing Then

            For Each levelList As EvraNo.B2B6DataProjectLevelList In project.LevelLists

                If levelList.ID > maxId Then

                    maxId = levelList.ID
                End If
            Next
        End If
        Return maxId

    End Function


    Public Function IsLevelListNameUnique(ByVal name As String, ByVal currentLevelList As EvraNo.B2B6DataProjectLevelList, _
    ByVal project As EvraNo.B2B6DataProject) As Boolean

        Dim isUnique As Boolean = True


        If Not project.LevelLists Is Nothing Then

            For Each levelList As EvraNo.B2B6DataProjectLevelList In project.LevelLists

                ' This is a reference comparison, so the list being edited is skipped. Keeping its
                ' own current name therefore still counts as unique.
                If Not levelList Is currentLevelList Then

                    If levelList.LevelListName = name Then
                        isUnique = False
                        Exit For
                    End If

                End If

            Next levelList
        End If


        Return isUnique

    End Function

    ''' <summary>
    ''' Builds a combined name for the level list from what links to it. First come the names of
    ''' batches that link the list. Then, for each individual measuring, it adds the name of the
    ''' sample, drilling or water-bottom profile that measuring refers to. If levelList is Nothing,
    ''' the decoded starting value is returned unchanged.
    ''' </summary>
    Public Function PartProfileNameIndvidualSample( _
    ByVal levelList As EvraNo.B2B6DataProjectLevelList, ByVal project As EvraNo.B2B6DataProject) As String

        Dim result As String = Resources.StringDecoder2.Decode(1261222983)
        Dim partName As String = Resources.StringDecoder.GetString(1261222976)

        If Not levelList Is Nothing Then

            If Not project.SIKB1000Batches Is Nothing Then

                For Each batch As EvraNo.B2B6DataProjectSIKB1000Batch In project.SIKB1000Batches

                    If Not batch.Form Is Nothing Then

                        Dim batchForm As EvraNo.B2B6DataProjectSIKB1000BatchForm = batch.Form
                        If Not batchForm.BatchLevelLists Is Nothing Then

                            For Each batchLevelList As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchLevelList In batchForm.BatchLevelLists

                                ' CInt throws if a stored LevelListID is not numeric.
                                If CInt(batchLevelList.LevelListID) = levelList.ID Then

                                    ' The first matching batch replaces the starting value;
                                    ' each later one is appended after a separator.
                                    If partName = StringDecoder2.DecodeString(490695055) Then
                                        partName = batch.BatchName
                                    Else
                                        partName &= StringDecoder3.DecodeString(490694674) + batch.BatchName
                                    End If
                                End If

                            Next batchLevelList

                        End If

                    End If

                Next batch

            End If

            If Not project.IndividualSamples Is Nothing Then

                ' Samples form the outer loop and measurings the inner one. A sample referenced by
                ' two measurings has its name added twice.
                For Each sample As EvraNo.B2B6DataProjectIndividualSample In project.IndividualSamples

                    If Not levelList.IndividualMeasurings Is Nothing Then

                        For Each measuring As EvraNo.B2B6DataProjectLevelListIndividualMeasuring In levelList.IndividualMeasurings

                            If measuring.IndividualSampleID = CStr(sample.ID) Then
                                partName = CombineWithSeparator(partName, StringDecryptor.DecodeString(1261223192), sample.SampleName)
                            End If

                        Next


                    End If

                Next sample

            End If

            If Not project.SIKB2000Drillings Is Nothing Then

                For Each drilling As EvraNo.B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings

                    If Not levelList.IndividualMeasurings Is Nothing Then

                        For Each measuring As EvraNo.B2B6DataProjectLevelListIndividualMeasuring In levelList.IndividualMeasurings

                            ' A drilling name is skipped when partName already contains it as a
                            ' substring. And does not short-circuit, so both sides are always
                            ' evaluated.
                            If measuring.SIKB2000DrillingID = CStr(drilling.ID) And Not partName.Contains(drilling.DrillingName) Then
                                partName = CombineWithSeparator(partName, StringDecoder.Decode(490695497), drilling.DrillingName)
                            End If

                        Next

                    End If

                Next drilling


            End If
            If Not project.WaterBottomTraverseProfiles Is Nothing Then

                For Each profile As EvraNo.B2B6DataProjectWaterBottomTraverseProfile In project.WaterBottomTraverseProfiles

                    If Not levelList.IndividualMeasurings Is Nothing Then

                        For Each measuring As EvraNo.B2B6DataProjectLevelListIndividualMeasuring In levelList.IndividualMeasurings

                            If measuring.WaterBottomTraverseProfileID = CStr(profile.ID) Then
                                partName = CombineWithSeparator(partName, Resources.StringDecoder3.GetString(1261223022), profile.ProfileName)
                            End If

                        Next
                    End If

                Next profile
            End If

        End If

        result = partName
        Return result
    End Function

    ''' <summary>
    ''' The checks run in order and each later match overwrites the earlier result, so a profile
    ''' beats a drilling, which beats a sample. When a gauge tube ID is set, the tube ID is appended
    ''' to the drilling name.
    ''' </summary>
    Public Function GetMeasurementLocation(ByVal measuring As EvraNo.B2B6DataProjectLevelListIndividualMeasuring, _
    ByVal project As EvraNo.B2B6DataProject) As String
        Dim location As String = StringDecoder3.DecodeString(490695052)
        If measuring.IndividualSampleID <> Resources.StringDecoder3.GetString(1261222982) Then
            location = FindIndividualSample(ParseIntegerSafe(measuring.IndividualSampleID), project).SampleName
        End If
        If measuring.SIKB2000DrillingID <> StringDecoder3.DecodeString(490695052) And measuring.SIKB2000DrillingGaugeTubeID = Resources.StringDecoder2.Decode(1261222983) Then
            location = FindSIKB2000Drilling(ParseIntegerSafe(measuring.SIKB2000DrillingID), project).DrillingName
        End If
        If measuring.SIKB2000DrillingID <> Resources.CharTable.Decrypt(1261222980) And measuring.SIKB2000DrillingGaugeTubeID <> Resources.StringDecoder.GetString(1261222976) Then
            Dim drilling As EvraNo.B2B6DataProjectSIKB2000Drilling = FindSIKB2000Drilling(ParseIntegerSafe(measuring.SIKB2000DrillingID), project)
            location = drilling.DrillingName + StringDecoder.Decode(490695264) + measuring.SIKB2000DrillingGaugeTubeID
        End If
        If measuring.WaterBottomTraverseProfileID <> StringDecoder.Decode(490695054) Then
            location = FindProfileById(ParseIntegerSafe(measuring.WaterBottomTraverseProfileID), project).ProfileName
        End If
        Return location
    End Function

    ''' <summary>
    ''' Unlinks the level list from every batch form that references it. After each removed link,
    ''' the form's section and part properties are deleted through
    ''' DeleteSectionAndPartPropertiesInFunction.
    ''' </summary>
    Public Sub RemoveLevelListFromBatches(ByVal levelList As EvraNo.B2B6DataProjectLevelList, ByVal project As EvraNo.B2B6DataProject)

        If Not project.SIKB1000Batches Is Nothing Then

            For Each batch As EvraNo.B2B6DataProjectSIKB1000Batch In project.SIKB1000Batches

                If Not batch.Form Is Nothing Then

                    Dim batchForm As EvraNo.B2B6DataProjectSIKB1000BatchForm = batch.Form
                    If Not batchForm.BatchLevelLists Is Nothing Then

                        For Each batchLevelList As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchLevelList In batchForm.BatchLevelLists

                            ' CInt throws on a non-numeric stored LevelListID, which stops the
                            ' remaining batches from being processed.
                            If CInt(batchLevelList.LevelListID) = levelList.ID Then

                                batchForm.DeleteBatchLevelList(batchLevelList, True)
                                UpdateBatchForm(batchForm)
                            End If

                        Next batchLevelList

                    End If

                End If

            Next batch

        End If

    End Sub


    ''' <summary>
    ''' Walks the list's readings in order, carrying a running height and an instrument height. One
    ''' staff kind sets the instrument height to the thread average plus the current height. Two
    ''' other staff kinds set the height to the instrument height minus the thread average. The
    ''' value is returned once the reading with the measuring's ID has been processed, so that
    ''' reading's own effect is included.
    ''' </summary>
    Public Function ComputeMeasuredHeight(ByVal measuring As EvraNo.B2B6DataProjectLevelListIndividualMeasuring, ByVal levelList As EvraNo.B2B6DataProjectLevelList) As String

        Dim result As String = StringDecoder2.DecodeString(490695055)

        ' And does not short-circuit, which is harmless here because both sides are only Is
        ' Nothing tests.
        If Not measuring Is Nothing And Not levelList Is Nothing Then
            ' The reference point is looked up in SharedState.myB2B6Data, not in a project
            ' argument, and its fixed height is scaled by 10.
            Dim baseHeight As Double = 10 * ParseNumber(FindHeightReferencePoint(ParseIntegerSafe(levelList.HeightReferencePointID), SharedState.myB2B6Data).FixedPointHeight, -1)
            ' instrumentHeight starts at zero. A height-setting reading that comes before any
            ' instrument reading therefore yields the negative thread average.
            Dim instrumentHeight As Double = 0 : Dim height As Double = baseHeight
            If Not levelList.IndividualMeasurings Is Nothing Then

                For Each reading As EvraNo.B2B6DataProjectLevelListIndividualMeasuring In levelList.IndividualMeasurings
                    If reading.Staff = Resources.StringDecoder3.GetString(1261223852) Then
                        ' Example: fixed height 1.5 gives a base of 15. If ComputeAverage returns
                        ' 1.5 here, the instrument height becomes 16.5. A later reading averaging
                        ' 0.5 then sets the height to 16.0.
                        instrumentHeight = ComputeAverage(reading.UpperThread, reading.LowerThread) + height
                    End If
                    If reading.Staff = StringDecoder3.DecodeString(490696075) Then
                        height = instrumentHeight - ComputeAverage(reading.UpperThread, reading.LowerThread)
                    End If
                    If reading.Staff = Resources.StringDecoder3.GetString(1261223779) Then
                        height = instrumentHeight - ComputeAverage(reading.UpperThread, reading.LowerThread)
                    End If
                    ' The lookup is by ID, so IDs must be unique within the list.
                    ' RenumberMeasurements guarantees this.
                    If reading.ID = measuring.ID Then
                        Return CStr(height)
                    End If
                Next

            End If
        End If
        ' Reached when the measuring or the list is Nothing, or when no reading carries the
        ' measuring's ID.
        Return result
    End Function

    ''' <summary>
    ''' Assigns IDs 1 to n in list order, which keeps the ID matching in ComputeMeasuredHeight
    ''' unambiguous. A list without measurings is left untouched.
    ''' </summary>
    Public Sub RenumberMeasurements(ByVal levelList As EvraNo.B2B6DataProjectLevelList)
        Dim counter As Integer = 0

        If Not levelList.IndividualMeasurings Is Nothing Then

            counter = 1

            For Each measuring As EvraNo.B2B6DataProjectLevelListIndividualMeasuring In levelList.IndividualMeasurings

                measuring.ID = counter
                counter = counter + 1
            Next measuring

        End If

    End Sub

    Public Sub UpdateDrillingSurface(ByVal measuring As EvraNo.B2B6DataProjectLevelListIndividualMeasuring, _
    ByVal levelList As EvraNo.B2B6DataProjectLevelList, _
    ByVal project As EvraNo.B2B6DataProject)
        ' Dividing by 10 undoes the scaling in ComputeMeasuredHeight, and RoundHalfUp keeps one
        ' decimal. A measured height of 163.47 becomes 16.347, which rounds to 16.3.
        Dim surfaceLevel As Double = RoundHalfUp( _
        (ParseNumber(ComputeMeasuredHeight(measuring, levelList), -1) / 10), 1)
        ' The drilling is found from the measuring's drilling ID, so this sub is only meaningful
        ' for measurings taken at a drilling.
        Dim drilling As EvraNo.B2B6DataProjectSIKB2000Drilling = FindSIKB2000Drilling(ParseIntegerSafe(measuring.SIKB2000DrillingID), project)
        Dim referencePoint As EvraNo.B2B6DataHeightReferencePoint = FindHeightReferencePoint(ParseIntegerSafe(levelList.HeightReferencePointID), SharedState.myB2B6Data)
        ' The reference surface text is built from the list's reference point ID, the point's name
        ' and the point's surface, joined by decoded separators. It uses the same global reference
        ' point data as the height calculation.
        drilling.ReferenceSurface = (levelList.HeightReferencePointID + StringDecoder3.DecodeString(490694832) + referencePoint.ReferencePointName + StringDecryptor.DecodeString(1261223922) + referencePoint.ReferenceSurface + Resources.CharTable.Decrypt(1261223259))
        ' The rounded level is converted to text and passed through ComposeKey before it is
        ' stored.
        drilling.SurfaceLevel = ComposeKey(CStr(surfaceLevel))
    End Sub

End Module
End Namespace

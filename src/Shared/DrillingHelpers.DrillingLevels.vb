Namespace [Shared]
Partial Module DrillingHelpers
    ''' <summary>
    ''' Rewrites gauge-tube codes only on measurings whose drilling ID string equals the decimal
    ''' text of drillingId, so an ID stored with padding or spaces is skipped.
    ''' </summary>
    Public Sub AssignGaugeTubes(ByVal drillingId As Integer, ByVal mode As Integer, ByVal project As EvraNo.B2B6DataProject)
        If project.LevelLists Is Nothing Then
            Exit Sub
        End If
        For Each levelList In project.LevelLists
            If levelList.IndividualMeasurings Is Nothing Then
                Continue For
            End If
            For Each measuring In levelList.IndividualMeasurings
                If measuring.SIKB2000DrillingID <> CStr(drillingId) Then
                    Continue For
                End If
                ' Mode 1 remaps two codes and mode 2 one code; any other mode leaves every
                ' measuring unchanged. The two mode 1 checks run one after the other, so the
                ' second sees the value the first may have written.
                If mode = 1 Then
                    If measuring.SIKB2000DrillingGaugeTubeID = StringDecoder2.DecodeString(490695039) Then
                        measuring.SIKB2000DrillingGaugeTubeID = StringDecoder.Decode(490695066)
                    End If
                    If measuring.SIKB2000DrillingGaugeTubeID = StringDecoder2.DecodeString(490694971) Then
                        measuring.SIKB2000DrillingGaugeTubeID = StringDecoder.Decode(490695568)
                    End If
                End If
                If mode = 2 Then
                    If measuring.SIKB2000DrillingGaugeTubeID = Global.Resources.StringDecoder2.Decode(1261223416) Then
                        measuring.SIKB2000DrillingGaugeTubeID = Global.Resources.CharTable.Decrypt(1261223509)
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Scans every level and keeps the highest ID, starting from 0, so a drilling with no levels,
    ''' an empty list or only negative IDs yields 0; with levels 2, 7 and 4 the result is 7.
    ''' </summary>
    Public Function GetMaxLevelId(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Integer
        Dim maxId As Integer
        maxId = 0

        If drilling.DrillingLevels IsNot Nothing Then
            For Each level In drilling.DrillingLevels
                If level.ID > maxId Then
                    maxId = level.ID
                End If
            Next
        End If
        Return maxId
    End Function
    ''' <summary>
    ''' A missing level does not fail here, because FindDrillingLevel returns a fresh level object
    ''' and its DepthBottom is read instead.
    ''' </summary>
    Public Function GetLastLevelDepthBottom(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As String
        Return FindDrillingLevel(GetMaxLevelId(drilling), drilling).DepthBottom
    End Function
    ''' <summary>
    ''' Starts from a new, unattached level so callers always get an object, never Nothing. If
    ''' several levels share the ID, the loop keeps overwriting, so the last match wins.
    ''' </summary>
    Public Function FindDrillingLevel(ByVal levelId As Integer, ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel
        Dim result As New EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel
        If drilling.DrillingLevels IsNot Nothing Then
            For Each level In drilling.DrillingLevels
                If level.ID <> levelId Then
                    Continue For
                End If
                result = level
            Next
        End If
        Return result
    End Function
    ''' <summary>
    ''' The passed drilling is only a fallback. It is replaced by the project's drilling with the
    ''' highest ID, so this always works on the most recent drilling.
    ''' </summary>
    Public Sub SaveDrilling(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling, ByVal project As EvraNo.B2B6DataProject)
        Dim maxId As Integer

        If project.SIKB2000Drillings IsNot Nothing Then
            ' Enumerable.Max throws on an empty sequence, so a non-null but empty drilling list is
            ' not handled here.
            maxId = project.SIKB2000Drillings.Max(Function(d) d.ID)

            If project.SIKB2000Drillings IsNot Nothing Then
                For Each candidate In project.SIKB2000Drillings
                    If candidate.ID = maxId Then
                        drilling = candidate
                    End If
                Next
            End If
            ' The skeleton copies only the ID, creation date, generated name and the two
            ' sampletakers with their companies and certificates. The drilling is deleted when
            ' CompareXmlChecksums returns False for the skeleton against the stored drilling.
            If IsRecordLocked(ParseDateSafe(drilling.IdCreationDate), drilling.Sampletaker1) = False Then
                Dim emptyDrilling As New EvraNo.B2B6DataProjectSIKB2000Drilling
                emptyDrilling.ID = drilling.ID
                emptyDrilling.IdCreationDate = drilling.IdCreationDate
                ' The generated name is a decoded prefix followed by the numeric ID, for example
                ' the prefix then "12" for drilling 12.
                emptyDrilling.DrillingName = StringDecoder2.DecodeString(490695293) & drilling.ID
                emptyDrilling.Sampletaker1 = drilling.Sampletaker1
                emptyDrilling.CompanySampletaker1 = drilling.CompanySampletaker1
                emptyDrilling.CertificatesSampletaker1 = drilling.CertificatesSampletaker1
                emptyDrilling.Sampletaker2 = drilling.Sampletaker2
                emptyDrilling.CompanySampletaker2 = drilling.CompanySampletaker2
                emptyDrilling.CertificatesSampletaker2 = drilling.CertificatesSampletaker2
                If CompareXmlChecksums(Of EvraNo.B2B6DataProjectSIKB2000Drilling)(emptyDrilling, drilling) = False Then
                    project.DeleteSIKB2000Drilling(drilling, False)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Like SaveDrilling, the passed level is overridden by the drilling's level with the highest
    ''' ID before any check.
    ''' </summary>
    Public Sub SaveDrillingLevel(ByVal level As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel, ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling)
        Dim emptyLevel As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel
        Dim maxId As Integer

        If drilling.DrillingLevels Is Nothing Then
            Exit Sub
        End If
        ' Max throws if DrillingLevels exists but is empty.
        maxId = drilling.DrillingLevels.Max(Function(l) l.ID)
        If drilling.DrillingLevels IsNot Nothing Then
            For Each candidate In drilling.DrillingLevels
                If candidate.ID <> maxId Then
                    Continue For
                End If
                level = candidate
            Next
        End If
        If IsRecordLocked(ParseDateSafe(level.IdCreationDate), level.Sampletaker1) = False Then
            emptyLevel = New EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel
            emptyLevel.ID = level.ID
            emptyLevel.IdCreationDate = level.IdCreationDate
            emptyLevel.Sampletaker1 = level.Sampletaker1
            emptyLevel.Sampletaker2 = level.Sampletaker2
            emptyLevel.CertificatesSampletaker1 = level.CertificatesSampletaker1
            emptyLevel.CertificatesSampletaker2 = level.CertificatesSampletaker2
            emptyLevel.CompanySampletaker1 = level.CompanySampletaker1
            emptyLevel.CompanySampletaker2 = level.CompanySampletaker2
            emptyLevel.DepthTop = level.DepthTop
            ' The skeleton's bottom is its top plus 50, so a DepthTop of "100" gives "150". CInt
            ' throws if DepthTop is empty or not numeric.
            emptyLevel.DepthBottom = (CInt(level.DepthTop) + 50).ToString
            ' The level is removed from its drilling when CompareXmlChecksums returns False for
            ' the skeleton against the stored level.
            If CompareXmlChecksums(Of EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel)(emptyLevel, level) = False Then
                drilling.DeleteDrillingLevel(level, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Visits every level of every drilling, unlike the Save methods, which look only at the newest
    ''' item.
    ''' </summary>
    Public Sub ClearTestTrenches(ByVal project As EvraNo.B2B6DataProject)
        Dim testTrench As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrench
        Dim emptyTrench As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrench
        If project.SIKB2000Drillings IsNot Nothing Then
            For Each drilling In project.SIKB2000Drillings
                If drilling.DrillingLevels IsNot Nothing Then
                    For Each level In drilling.DrillingLevels
                        If level.TestTrench IsNot Nothing Then
                            testTrench = level.TestTrench
                            If IsRecordLocked(ParseDateSafe(testTrench.CreationDate), testTrench.Sampletaker1) = False Then
                                ' Trenches have no ID, so the skeleton holds only the creation
                                ' date and the sampletaker fields.
                                emptyTrench = New EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrench
                                emptyTrench.CreationDate = testTrench.CreationDate
                                emptyTrench.Sampletaker1 = testTrench.Sampletaker1
                                emptyTrench.Sampletaker2 = testTrench.Sampletaker2
                                emptyTrench.CertificatesSampletaker1 = testTrench.CertificatesSampletaker1
                                emptyTrench.CertificatesSampletaker2 = testTrench.CertificatesSampletaker2
                                emptyTrench.CompanySampletaker1 = testTrench.CompanySampletaker1
                                emptyTrench.CompanySampletaker2 = testTrench.CompanySampletaker2
                                If CompareXmlChecksums(Of EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrench)(emptyTrench, testTrench) = False Then
                                    ' The trench is detached by clearing the reference rather than
                                    ' through a delete method on the level.
                                    level.TestTrench = Nothing
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Kinds other than 10 and 5 return the decoded default name, and kind 5 ignores drillingId.
    ''' </summary>
    Public Function BuildBatchName(ByVal drillingId As Integer, ByVal kind As Integer, ByVal batch As EvraNo.B2B6DataProjectSIKB1000Batch) As String
        Dim name As String
        name = Global.Resources.StringDecoder3.GetString(1261222982)

        If kind = 10 Then
            name = Global.Resources.StringDecoder2.Decode(1261223592) & drillingId
        End If
        If kind = 5 Then
            Dim form As EvraNo.B2B6DataProjectSIKB1000BatchForm
            Dim nextId As Integer
            form = GetOrCreateForm(batch)
            ' Uses the same next-ID rule as AddBatchDrillingEntry. If the form's highest batch
            ' drilling ID is 3, the name ends in 4 and the entry added later gets ID 4, but only
            ' while nothing else is added between the two calls.
            nextId = GetMaxBatchDrillingId(form) + 1
            name = batch.BatchName & StringDecryptor.DecodeString(1261223920) & nextId
        End If
        Return name
    End Function
    ''' <summary>
    ''' Only kind 5 adds an entry, which links the drilling ID, stored as text, to the batch form.
    ''' </summary>
    Public Sub AddBatchDrillingEntry(ByVal drillingId As Integer, ByVal kind As Integer, ByVal batch As EvraNo.B2B6DataProjectSIKB1000Batch)
        Dim batchDrilling As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchDrilling

        If kind = 5 Then
            batchDrilling = New EvraNo.B2B6DataProjectSIKB1000BatchFormBatchDrilling
            Dim form As EvraNo.B2B6DataProjectSIKB1000BatchForm
            form = GetOrCreateForm(batch)
            Dim nextId As Integer
            nextId = GetMaxBatchDrillingId(form) + 1
            batchDrilling.ID = nextId
            batchDrilling.SIKB2000DrillingID = CStr(drillingId)
            form.AddBatchDrilling(batchDrilling, True)
        End If
    End Sub
    ''' <summary>
    ''' Same scan as GetMaxLevelId but over barcode samples: a null list gives 0, and negative IDs
    ''' never beat the starting 0.
    ''' </summary>
    Public Function GetMaxBarcodeSampleId(ByVal level As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel) As Integer
        Dim maxId As Integer
        maxId = 0

        If level.BarcodeSamples IsNot Nothing Then
            For Each sample In level.BarcodeSamples
                If sample.ID > maxId Then
                    maxId = sample.ID
                End If
            Next
        End If
        Return maxId
    End Function
    ''' <summary>
    ''' Returns the highest level ID found in any drilling, not the highest drilling ID. Drillings
    ''' with levels 3 and 5 and with level 9 give 9.
    ''' </summary>
    Public Function GetMaxDrillingId(ByVal project As EvraNo.B2B6DataProject) As Integer
        Dim maxId As Integer
        maxId = 0
        If project.SIKB2000Drillings IsNot Nothing Then
            For Each drilling In project.SIKB2000Drillings
                If maxId < GetMaxLevelId(drilling) Then
                    maxId = GetMaxLevelId(drilling)
                End If
            Next
        End If
        Return maxId
    End Function
    ''' <summary>
    ''' Both depths are parsed and divided by 100, so a parsed value of 250 becomes 2.5. The deeper
    ''' of the last level's bottom and the filter bottom wins, and a tie returns the filter depth.
    ''' </summary>
    Public Function GetEffectiveDepth(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Decimal
        Dim lastLevel As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel = FindDrillingLevel(GetMaxLevelId(drilling), drilling)
        Dim levelDepth As Decimal = DoubleToDecimalSafe(ParseNumber(FindDrillingLevel(GetMaxLevelId(drilling), drilling).DepthBottom, 2)) / 100
        Dim filterDepth As Decimal = DoubleToDecimalSafe(ParseNumber(drilling.DepthFilterBottom, 2)) / 100

        If levelDepth > filterDepth Then
            Return levelDepth
        End If
        Return filterDepth
    End Function
    ''' <summary>
    ''' Returns False in only one case: DepthFilterTop and GaugeTubeTopRelatedToSurfaceLevel both
    ''' equal their decoded values and there are no groundwater samples. Every other combination
    ''' returns True.
    ''' </summary>
    Public Function HasValidDepthData(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Boolean
        Dim result As Boolean = False
        If drilling.DepthFilterTop = StringDecoder.Decode(490695054) Then
            If drilling.GaugeTubeTopRelatedToSurfaceLevel = StringDecryptor.DecodeString(1261222979) Then
                If drilling.GroundWaterSamples IsNot Nothing Then
                    result = True
                End If
            Else
                result = True
            End If
        Else
            result = True
        End If
        Return result
    End Function
    Public Function HasGroundWaterLevel(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Boolean
        Dim result As Boolean = False

        ' All three conditions must hold before any sample is checked, so a drilling without
        ' samples always returns False.
        If drilling.GroundWaterSamples IsNot Nothing AndAlso drilling.DepthFilterTop = StringDecoder2.DecodeString(490695055) AndAlso drilling.GaugeTubeTopRelatedToSurfaceLevel = Global.Resources.CharTable.Decrypt(1261222980) Then
            For Each sample In drilling.GroundWaterSamples
                ' Stops at the first sample whose level differs from the decoded value, so one
                ' such sample is enough to return True.
                If sample.DepthGroundWaterLevel <> StringDecoder.Decode(490695054) Then
                    result = True
                    Exit For
                End If
            Next
        End If
        Return result
    End Function
    Public Function HasGaugeTubes(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Boolean
        Dim result As Boolean = False
        ' Checks only that the collection exists, so an empty gauge-tube list still counts as
        ' True.
        If drilling.GaugeTubes IsNot Nothing Then
            result = True
        End If
        Return result
    End Function
End Module
End Namespace

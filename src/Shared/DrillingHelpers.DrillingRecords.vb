Imports System.Data
Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    ''' Returns a cloned drilling meant to be reused as a new record, or Nothing when
    ''' ConfirmDrillingSave declines. The copy gets the next id after the project's highest and
    ''' loses its edit lock, and it may get a new name. Its location, GPS, depth and sample data are
    ''' cleared. Boolean registry flags read through ReadRegistryValue and ParseBooleanSafe decide
    ''' which surface values, gauge tubes, levels and test trenches survive. Nothing in this
    ''' function adds the copy to project.
    ''' </summary>
    Public Function CreateDrillingRecord(ByVal source As B2B6DataProjectSIKB2000Drilling, ByVal project As B2B6DataProject) As B2B6DataProjectSIKB2000Drilling
        Dim result As B2B6DataProjectSIKB2000Drilling
        result = Nothing

        Dim copy As B2B6DataProjectSIKB2000Drilling
        Dim newId As Integer
        Dim nameMode As String
        Dim suffix As String
        Dim counter As Integer
        Dim lastName As String

        ' Confirmation comes first, so a declined copy skips all cloning and the function returns
        ' Nothing.
        If ConfirmDrillingSave(source) = True Then

            copy = New B2B6DataProjectSIKB2000Drilling

            newId = 0
            copy = DeepCloner.CloneAs(Of B2B6DataProjectSIKB2000Drilling)(source)
            ' The new id is one above the largest existing id, so gaps are never reused: ids 3, 7
            ' and 5 give 8. Enumerable.Max throws on an empty sequence, so the project must
            ' already hold at least one drilling.
            newId = project.SIKB2000Drillings.Max(Function(p) p.ID) + 1
            copy.ID = newId

            ' Clearing this means the clone does not inherit the source's lock value.
            copy.HandheldEditLock = Nothing

            ' The naming mode is a registry string compared with decoded constants. Two values
            ' select suffix naming and a third selects GetUniqueDrillingName. Any other value
            ' leaves the cloned name, which is the source's name.
            nameMode = ReadRegistryValue(StringDecryptor.DecodeString(1261223150))

            If nameMode = Resources.StringDecoder2.Decode(1261221960) Or nameMode = Resources.CharTable.Decrypt(1261222980) Then
                suffix = Resources.StringDecoder2.Decode(1261222983)
                counter = 0
                ' IsDrillingNameUnique gets Nothing as the own drilling, so every existing
                ' drilling counts as a clash, the source included. Each failed attempt raises
                ' counter. A retry whose counter is 1 uses a suffix without a number, while
                ' counter 2, 3 and up put the number into the suffix. The loop ends only when a
                ' free name turns up.
                Do While IsDrillingNameUnique(copy.DrillingName & suffix, Nothing, project) = False
                    counter += 1
                    suffix = StringDecoder.Decode(490695266) & If(counter > 1, StringDecoder2.DecodeString(490695521) & counter & Resources.CharTable.Decrypt(1261223259), StringDecryptor.DecodeString(1261222979))
                Loop
                ' The clone still carries the source's name at this point, so this is the name
                ' that was last tested as unique.
                copy.DrillingName = source.DrillingName & suffix
            End If

            If nameMode = Resources.StringDecoder3.GetString(1261223846) Then
                lastName = FindDrillingNameById(GetMaximumDrillingId(project), project)
                ' In this mode GetUniqueDrillingName supplies the name from the source and
                ' project.
                copy.DrillingName = GetUniqueDrillingName(source, project)
            End If

            ' Each of the three surface values is kept only when its own registry flag parses as
            ' True. Otherwise it is cleared on the copy.
            If ParseBooleanSafe(ReadRegistryValue(Resources.StringDecoder2.Decode(1261221963))) = False Then
                copy.ReferenceSurface = Nothing
            End If

            If ParseBooleanSafe(ReadRegistryValue(StringDecoder.Decode(490695293))) = False Then
                copy.SurfaceType = Nothing
            End If

            If ParseBooleanSafe(ReadRegistryValue(StringDecryptor.DecodeString(1261223915))) = False Then
                copy.SurfaceLevel = Nothing
            End If

            ' Filter, bentonite and ground water sample values are cleared regardless of any
            ' setting.
            copy.DepthFilterTop = Nothing
            copy.DepthFilterBottom = Nothing
            copy.DepthBentonietTop = Nothing
            copy.DepthBentonietBottom = Nothing
            copy.DepthFilterSingleTop = Nothing
            copy.DepthFilterSingleBottom = Nothing
            copy.GroundWaterSamples = Nothing

            ' With the gauge tube flag True, the tubes stay but each tube's ground water samples
            ' are cleared. Otherwise the tubes, their layers and the top offset are all dropped.
            ' The flag is read with the same call ConfirmDrillingSave uses for its gauge tube
            ' line.
            If ParseBooleanSafe(ReadRegistryValue(Resources.StringDecoder.GetString(1261223672))) = True Then
                If copy.GaugeTubes Is Nothing = False Then
                    For Each gaugeTube As B2B6DataProjectSIKB2000DrillingGaugeTube In copy.GaugeTubes
                        gaugeTube.GroundWaterSamples = Nothing
                    Next
                End If
            Else
                copy.GaugeTubeTopRelatedToSurfaceLevel = Nothing
                copy.FilterShingleLayers = Nothing
                copy.BentonietLayers = Nothing
                copy.GaugeTubes = Nothing
            End If

            ' Casing, working water, EC, ground water level and every GPS and coordinate value are
            ' always cleared, so the copy starts with no measured position.
            copy.DepthCasingTop = Nothing
            copy.DepthCasingBottom = Nothing
            copy.UsedWorkingWater = Nothing
            copy.EC = Nothing
            copy.ECUnit = Nothing
            copy.DepthGroundWaterLevel = Nothing
            copy.GPSCalibrationPointID = Nothing
            copy.GPSValidationMeasuringStartTime = Nothing
            copy.GPSValidationMeasuringEndTime = Nothing
            copy.GPSCalibrationPointStartMeasuredLattitude = Nothing
            copy.GPSCalibrationPointStartMeasuredLongitude = Nothing
            copy.GPSCalibrationPointEndMeasuredLattitude = Nothing
            copy.GPSCalibrationPointEndMeasuredLongitude = Nothing
            copy.GPSMeasuringTime = Nothing
            copy.Lattitude = Nothing
            copy.Longitude = Nothing
            copy.Altitude = Nothing
            copy.Grid = Nothing
            copy.Norhting = Nothing
            copy.Easting = Nothing

            ' With the levels flag True, every level is kept but loses lab verification, barcode
            ' samples, stirred and sample tube values and its remark. With it False, the whole
            ' level list is dropped.
            If ParseBooleanSafe(ReadRegistryValue(Resources.StringDecoder2.Decode(1261223584))) = True Then
                If copy.DrillingLevels Is Nothing = False Then
                    For Each level As B2B6DataProjectSIKB2000DrillingDrillingLevel In copy.DrillingLevels

                        level.FieldObservationVerifiedWithLabResult = Nothing
                        level.BarcodeSamples = Nothing

                        ' This flag is reread for each level. Each level then either keeps its
                        ' test trench minus barcode samples, or loses it.
                        If ParseBooleanSafe(ReadRegistryValue(Resources.StringDecoder2.Decode(1261223596))) = True Then
                            If level.TestTrench Is Nothing = False Then
                                level.TestTrench.BarcodeSamples = Nothing
                            End If
                        Else
                            level.TestTrench = Nothing
                        End If

                        level.Stirred = Nothing
                        level.SampleTube = Nothing
                        level.LayerRemark = Nothing

                    Next
                End If
            Else
                copy.DrillingLevels = Nothing
            End If

            ' Only the confirmed path assigns result, so Nothing means the copy was declined.
            result = copy

        End If

        Return result

    End Function

    ''' <summary>
    ''' Decides whether a copy may go ahead. It returns True without asking when a registry flag
    ''' suppresses the message or SharedState.blnMessageFor9xCopyMeetitem is False. Otherwise it
    ''' shows a Yes/No/Cancel summary of what the copy keeps. On No or Cancel it offers
    ''' MiscSettingsForm and then asks again.
    ''' </summary>
    Public Function ConfirmDrillingSave(ByVal drilling As B2B6DataProjectSIKB2000Drilling) As Boolean

        Dim result As Boolean
        result = True

        Dim showMessage As Boolean
        showMessage = True

        ' The two checks run in order and can only switch showMessage off. Once it is off, the
        ' second check is skipped.
        If showMessage = True Then If ParseBooleanSafe(ReadRegistryValue(Resources.StringDecoder.GetString(1261223843))) = True Then showMessage = False
        If showMessage = True Then If SharedState.blnMessageFor9xCopyMeetitem = False Then showMessage = False

        If showMessage = True Then

            Dim answer As MsgBoxResult

            Dim referenceText As String
            Dim surfaceTypeText As String
            Dim surfaceLevelText As String
            Dim levelsText As String
            Dim gaugeTubesText As String
            Dim testTrenchText As String

            ' Each summary piece has three forms. When its flag is True, the value is wrapped in
            ' decoded text. A value equal to a particular decoded constant gets a replacement text
            ' instead. When the flag is False, a fixed text is used. The next five pieces follow
            ' the same pattern.
            If ParseBooleanSafe(ReadRegistryValue(Resources.CharTable.Decrypt(1261223867))) = True Then
                referenceText = Resources.StringDecoder2.Decode(1261221962) & drilling.ReferenceSurface & StringDecoder2.DecodeString(490694664)
                If drilling.ReferenceSurface = Resources.StringDecoder3.GetString(1261222982) Then referenceText = StringDecoder2.DecodeString(490695265)
            Else
                referenceText = Resources.StringDecoder3.GetString(1261223841)
            End If

            If ParseBooleanSafe(ReadRegistryValue(Resources.StringDecoder3.GetString(1261223840))) = True Then
                surfaceTypeText = Resources.StringDecoder.GetString(1261223842) & drilling.SurfaceType & StringDecoder3.DecodeString(490695359)
                If drilling.SurfaceType = StringDecoder2.DecodeString(490695055) Then surfaceTypeText = StringDecoder3.DecodeString(490696076)
            Else
                surfaceTypeText = StringDecoder2.DecodeString(490695264)
            End If

            If ParseBooleanSafe(ReadRegistryValue(StringDecoder2.DecodeString(490695469))) = True Then
                surfaceLevelText = StringDecryptor.DecodeString(1261223914) & drilling.SurfaceLevel & Resources.CharTable.Decrypt(1261223866)
                If drilling.SurfaceLevel = StringDecoder3.DecodeString(490695052) Then surfaceLevelText = Resources.CharTable.Decrypt(1261221957)
            Else
                surfaceLevelText = StringDecoder3.DecodeString(490696079)
            End If

            If ParseBooleanSafe(ReadRegistryValue(StringDecoder3.DecodeString(490696078))) = True Then
                ' Zero levels replaces the count text. CountDrillingLevels is called a second time
                ' for that test.
                levelsText = StringDecoder.Decode(490695292) & CountDrillingLevels(drilling) & StringDecoder.Decode(490695295)
                If CountDrillingLevels(drilling) = 0 Then levelsText = Resources.StringDecoder.GetString(1261223853)
            Else
                levelsText = Resources.CharTable.Decrypt(1261221956)
            End If

            If ParseBooleanSafe(ReadRegistryValue(Resources.StringDecoder.GetString(1261223672))) = True Then
                ' The gauge tube and test trench pieces share their prefix, suffix and zero text.
                ' Only the flag and the count function differ.
                gaugeTubesText = Resources.CharTable.Decrypt(1261221959) & CountGaugeTubes(drilling) & Resources.CharTable.Decrypt(1261223259)
                If CountGaugeTubes(drilling) = 0 Then gaugeTubesText = StringDecryptor.DecodeString(1261223925)
            Else
                gaugeTubesText = Resources.StringDecoder.GetString(1261223852)
            End If

            If ParseBooleanSafe(ReadRegistryValue(Resources.StringDecoder.GetString(1261223559))) = True Then
                testTrenchText = Resources.CharTable.Decrypt(1261221959) & CountTestTrenchLevels(drilling) & Resources.CharTable.Decrypt(1261223259)
                If CountTestTrenchLevels(drilling) = 0 Then testTrenchText = StringDecryptor.DecodeString(1261223925)
            Else
                testTrenchText = Resources.StringDecoder.GetString(1261223852)
            End If

            ' The pieces are joined between decoded separators into a single Yes/No/Cancel
            ' message.
            answer = MsgBox(StringDecoder.Decode(490695294) & referenceText & _
                    StringDecoder2.DecodeString(490695267) & surfaceTypeText & _
                    StringDecryptor.DecodeString(1261223924) & surfaceLevelText & _
                    Resources.StringDecoder3.GetString(1261223843) & levelsText & _
                    Resources.StringDecoder3.GetString(1261223842) & gaugeTubesText & _
                    Resources.StringDecoder2.Decode(1261221972) & testTrenchText & _
                    StringDecoder2.DecodeString(490695266) _
                    , MsgBoxStyle.YesNoCancel)
            ' Cancel matches both conditions. The second one runs later and sets False, so Cancel
            ' ends like No unless the follow-up questions say otherwise.
            If answer = MsgBoxResult.Yes Or answer = MsgBoxResult.Cancel Then result = True
            If answer = MsgBoxResult.No Or answer = MsgBoxResult.Cancel Then
                result = False

                Dim settingsAnswer As MsgBoxResult
                Dim retryAnswer As MsgBoxResult

                ' Answering anything but Yes here keeps False. After the settings form closes,
                ' only Yes to the retry question returns True.
                settingsAnswer = MsgBox(StringDecryptor.DecodeString(1261223927), MsgBoxStyle.YesNoCancel)
                If settingsAnswer = MsgBoxResult.Yes Then

                    ' Using disposes the form once its modal dialog returns.
                    Using settingsForm As New MiscSettingsForm
                        settingsForm.ShowDialog()
                    End Using

                    retryAnswer = MsgBox(StringDecoder3.DecodeString(490696073), MsgBoxStyle.YesNoCancel)
                    If retryAnswer = MsgBoxResult.Yes Then
                        result = True
                    Else
                        result = False
                    End If

                End If

            End If

        End If

        Return result

    End Function

    ''' <summary>
    ''' Linear search that returns the ID of the first drilling whose name equals drillingName. It
    ''' returns 0 when nothing matches or the array is Nothing. 0 means "not found" only if no
    ''' drilling has id 0.
    ''' </summary>
    Public Function FindDrillingIdByName(ByVal drillingName As String, ByVal project As B2B6DataProject) As Integer

        Dim result As Integer
        result = 0

        If project.SIKB2000Drillings Is Nothing = False Then

            For Each drilling As B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings

                If drilling.DrillingName = drillingName Then
                    result = drilling.ID
                    Exit For
                End If

            Next

        End If

        Return result

    End Function

    ''' <summary>
    ''' Same search keyed on id. The decoded constant is returned when no drilling has that id or
    ''' the array is Nothing.
    ''' </summary>
    Public Function FindDrillingNameById(ByVal drillingId As Integer, ByVal project As B2B6DataProject) As String

        Dim result As String
        result = StringDecoder3.DecodeString(490695052)

        If project.SIKB2000Drillings Is Nothing = False Then

            For Each drilling As B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings

                If drilling.ID = drillingId Then
                    result = drilling.DrillingName
                    Exit For
                End If

            Next

        End If

        Return result

    End Function

    Public Function GetMinimumDrillingId(ByVal project As B2B6DataProject) As Integer

        Dim result As Integer
        ' Starting at 9999 lets any smaller id replace it: ids 12, 4 and 9 give 4. An empty array
        ' returns 9999, and so does one where every id exceeds 9999. A Nothing array returns 0.
        result = 9999

        If project.SIKB2000Drillings Is Nothing = False Then

            For Each drilling As B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings

                If drilling.ID < result Then
                    result = drilling.ID
                End If

            Next

        Else
            result = 0
        End If

        Return result

    End Function

    Public Function GetMaximumDrillingId(ByVal project As B2B6DataProject) As Integer

        Dim result As Integer
        ' Starting at 0 means an empty or Nothing array gives 0, as does one with only ids of 0 or
        ' below. Ids 3, 8 and 5 give 8. CreateDrillingRecord computes its new id separately with
        ' Max.
        result = 0

        Dim drilling As B2B6DataProjectSIKB2000Drilling

        If project.SIKB2000Drillings Is Nothing = False Then

            For Each drilling In project.SIKB2000Drillings

                If drilling.ID > result Then
                    result = drilling.ID
                End If

            Next

        End If

        Return result

    End Function

    ''' <summary>
    ''' A name is unique when no drilling other than ownDrilling carries it. ownDrilling is matched
    ''' by reference through Is. Passing the record being edited lets it keep its own name, while
    ''' Nothing checks against every drilling. The loop does not stop at the first clash, but the
    ''' result is the same.
    ''' </summary>
    Public Function IsDrillingNameUnique(ByVal drillingName As String, ByVal ownDrilling As B2B6DataProjectSIKB2000Drilling, ByVal project As B2B6DataProject) As Boolean

        Dim result As Boolean

        result = True

        If project.SIKB2000Drillings Is Nothing = False Then

            Dim drilling As B2B6DataProjectSIKB2000Drilling
            Dim index As Integer

            ' An empty array gives Length - 1 = -1, so the loop body never runs and True is
            ' returned.
            For index = 0 To project.SIKB2000Drillings.Length - 1

                drilling = project.SIKB2000Drillings(index)

                If drilling Is ownDrilling = False Then
                    If drilling.DrillingName = drillingName Then
                        result = False
                    End If
                End If

            Next

        End If

        Return result

    End Function

    ''' <summary>
    ''' Builds one string with the names of every batch and level list that reference the drilling's
    ''' id, batches first. It returns the starting value when drilling is Nothing or nothing
    ''' references it.
    ''' </summary>
    Public Function GetAssignedBatchNames(ByVal drilling As B2B6DataProjectSIKB2000Drilling, ByVal project As B2B6DataProject) As String

        Dim noneText As String
        noneText = Resources.StringDecoder3.GetString(1261222982)

        Dim names As String
        names = StringDecoder2.DecodeString(490695055)

        If drilling Is Nothing = False Then

            If project.SIKB1000Batches Is Nothing = False Then

                For Each batch As B2B6DataProjectSIKB1000Batch In project.SIKB1000Batches

                    If batch.Form Is Nothing = False Then

                        Dim batchForm As B2B6DataProjectSIKB1000BatchForm = batch.Form

                        If batchForm.BatchDrillings Is Nothing = False Then

                            For Each batchDrilling As B2B6DataProjectSIKB1000BatchFormBatchDrilling In batchForm.BatchDrillings

                                ' CInt converts the stored drilling id before it is compared with
                                ' drilling.ID.
                                If CInt(batchDrilling.SIKB2000DrillingID) = drilling.ID Then
                                    ' Contains is a substring test, so a name already present
                                    ' anywhere in the string, even inside a longer name, is not
                                    ' appended again.
                                    If names.Contains(batch.BatchName) = True Then
                                    Else
                                        ' While names equals this decoded constant, no separator
                                        ' is prefixed. Every later name gets one.
                                        If names = StringDecoder3.DecodeString(490695052) Then
                                        Else
                                            names &= Resources.StringDecoder2.Decode(1261223583)
                                        End If
                                        names &= batch.BatchName
                                        ' Exit For leaves only the loop over this batch's
                                        ' drillings. The outer loop continues with the next batch.
                                        Exit For
                                    End If
                                End If

                            Next

                        End If

                    End If

                Next

            End If

            ' Level lists are appended after the batches to the same string, using the same
            ' substring and separator rules.
            If project.LevelLists Is Nothing = False Then

                For Each levelList As B2B6DataProjectLevelList In project.LevelLists

                    If levelList.IndividualMeasurings Is Nothing = False Then

                        For Each measuring As B2B6DataProjectLevelListIndividualMeasuring In levelList.IndividualMeasurings

                            ' A level list is added once, at its first measuring that references
                            ' this drilling. The Exit For below then moves on to the next list.
                            If CInt(measuring.SIKB2000DrillingID) = drilling.ID Then
                                If names.Contains(levelList.LevelListName) = True Then
                                Else
                                    If names = StringDecryptor.DecodeString(1261222979) Then
                                    Else
                                        names &= StringDecoder2.DecodeString(490695438)
                                    End If
                                    names &= levelList.LevelListName
                                    Exit For
                                End If
                            End If

                        Next

                    End If

                Next

            End If

        End If

        Return names

    End Function

End Module
End Namespace

Namespace [Shared]
    Partial Module DrillingHelpers
        ''' <summary>
        ''' Collects, without repeats, the names of all level lists that hold a measuring tied to
        ''' both the given drilling ID and the given gauge tube ID, joined into one string. Both IDs
        ''' are read through ParseIntegerSafe before comparing.
        ''' </summary>
        Public Function FindLevelListNamesForMeasuring(ByVal drillingId As Integer, ByVal gaugeTubeId As Integer, ByVal project As EvraNo.B2B6DataProject) As String
            FindLevelListNamesForMeasuring = Resources.StringDecoder.GetString(1261222976)
            ' The accumulator starts from this decoded value, and the same value is checked again
            ' below to tell whether any name has been added yet.
            Dim names As String = StringDecryptor.DecodeString(1261222979)
            ' A project without level lists returns the starting value unchanged, and so does a
            ' level list without measurings.
            If project.LevelLists Is Nothing = False Then
                For Each levelList In project.LevelLists
                    If levelList.IndividualMeasurings Is Nothing = False Then
                        For Each measuring In levelList.IndividualMeasurings
                            ' VB's And evaluates both conditions, so both IDs are parsed for every
                            ' measuring, even when the drilling ID already fails to match.
                            If ParseIntegerSafe(measuring.SIKB2000DrillingID) = drillingId And ParseIntegerSafe(measuring.SIKB2000DrillingGaugeTubeID) = gaugeTubeId Then
                                ' The repeat check is a substring test on the whole accumulated
                                ' string, so a list that matches through several measurings is
                                ' added only once.
                                If names.Contains(levelList.LevelListName) = False Then
                                    ' While the accumulator still equals its starting value, the
                                    ' name is appended bare. Example: matching lists A, B, A give
                                    ' start+A, then start+A+separator+B, and the second A is
                                    ' skipped.
                                    If names = StringDecryptor.DecodeString(1261222979) Then
                                        names &= levelList.LevelListName
                                    Else
                                        names &= StringDecoder2.DecodeString(490695438)
                                        names &= levelList.LevelListName
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            End If
            ' The value returned is the one built in names.
            Return names
        End Function

        ''' <summary>
        ''' Reports whether any barcode under the drilling is already used in the project. It
        ''' searches gauge tubes first, then each drilling level and its test trench, and returns
        ''' the first result that differs from the no-hit value each helper signals.
        ''' </summary>
        Public Function FindDrillingBarcode(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling, ByVal project As EvraNo.B2B6DataProject) As String
            Dim result As String = Resources.CharTable.Decrypt(1261222980)
            ' The gauge tube search runs only when the initial result equals this decoded value.
            If result = Resources.StringDecoder.GetString(1261222976) Then
                If drilling Is Nothing = False Then
                    If drilling.GaugeTubes Is Nothing = False Then
                        For Each gaugeTube In drilling.GaugeTubes
                            result = FindGaugeTubeBarcode(gaugeTube, project)
                            ' A gauge tube whose result still matches this decoded value means no
                            ' hit, so the loop moves on. Any other value is returned at once.
                            If result <> StringDecoder2.DecodeString(490695055) Then
                                Return result
                            End If
                        Next
                    End If
                End If
            End If

            ' The level and trench phase runs only when the gauge tube phase left result at this
            ' value, which is also the starting value of FindDrillingLevelBarcode.
            If result = StringDecoder.Decode(490695054) Then
                If drilling Is Nothing = False Then
                    If drilling.DrillingLevels Is Nothing = False Then
                        For Each drillingLevel In drilling.DrillingLevels
                            ' The result carried over from the previous level decides whether this
                            ' level is searched.
                            If result = Resources.StringDecoder2.Decode(1261222983) Then
                                result = FindDrillingLevelBarcode(drillingLevel, project)
                                If result <> Resources.CharTable.Decrypt(1261222980) Then
                                    Return result
                                End If
                            End If
                            ' The trench of a level is searched only while result still holds the
                            ' no-hit value. A level without a trench is skipped.
                            If result = StringDecoder.Decode(490695054) Then
                                If drillingLevel.TestTrench Is Nothing = False Then
                                    result = FindTestTrenchBarcode(drillingLevel.TestTrench, project)
                                    If result <> Resources.StringDecoder2.Decode(1261222983) Then
                                        Return result
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            End If

            ' With no hit anywhere, this is the value left by the last helper call, or the initial
            ' value if nothing was searched.
            Return result
        End Function

        ''' <summary>
        ''' Walks the groundwater samples of the gauge tube and stops at the first one whose barcode
        ''' search reports a hit.
        ''' </summary>
        Public Function FindGaugeTubeBarcode(ByVal gaugeTube As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube, ByVal project As EvraNo.B2B6DataProject) As String
            Dim result As String = Resources.StringDecoder2.Decode(1261222983)
            If gaugeTube Is Nothing = False Then
                If gaugeTube.GroundWaterSamples Is Nothing = False Then
                    For Each groundWaterSample In gaugeTube.GroundWaterSamples
                        result = FindGroundWaterSampleBarcode(groundWaterSample, project)
                        ' This is the same decoded value FindGroundWaterSampleBarcode returns when
                        ' it finds no hit, so only a real hit ends the loop.
                        If result = StringDecoder3.DecodeString(490695052) Then
                            ' dann weitermachen
                        Else
                            Return result
                        End If
                    Next
                End If
            End If
            ' An empty or Nothing gauge tube returns its own starting value, not the sample no-hit
            ' value.
            Return result
        End Function

        Public Function FindGroundWaterSampleBarcode(ByVal groundWaterSample As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample, ByVal project As EvraNo.B2B6DataProject) As String
            Dim result As String = StringDecoder3.DecodeString(490695052)
            If groundWaterSample Is Nothing = False Then
                If groundWaterSample.BarcodeSamples Is Nothing = False Then
                    For Each barcodeSample In groundWaterSample.BarcodeSamples
                        ' Samples whose barcode equals this decoded value are ignored and never
                        ' looked up.
                        If barcodeSample.Barcode = Resources.CharTable.Decrypt(1261222980) Then Continue For
                        If ProjectContainsBarcode(barcodeSample.Barcode, project) = True Then

                            ' The result is a decoded marker string, not the barcode itself, so
                            ' callers only learn that a hit occurred.
                            Return StringDecoder2.DecodeString(490695270)
                        End If
                    Next
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same pattern as the groundwater sample search. It returns a marker on the first barcode
        ''' that ProjectContainsBarcode reports, and otherwise the value set here.
        ''' </summary>
        Public Function FindDrillingLevelBarcode(ByVal drillingLevel As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel, ByVal project As EvraNo.B2B6DataProject) As String
            Dim result As String = StringDecoder.Decode(490695054)
            If drillingLevel Is Nothing = False Then
                If drillingLevel.BarcodeSamples Is Nothing = False Then
                    For Each barcodeSample In drillingLevel.BarcodeSamples
                        If barcodeSample.Barcode = Resources.StringDecoder2.Decode(1261222983) Then Continue For
                        If ProjectContainsBarcode(barcodeSample.Barcode, project) = True Then
                            Return StringDecryptor.DecodeString(1261223926)
                        End If
                    Next
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same pattern for a test trench, using its own skip value, hit marker and no-hit value.
        ''' </summary>
        Public Function FindTestTrenchBarcode(ByVal testTrench As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrench, ByVal project As EvraNo.B2B6DataProject) As String
            Dim result As String = StringDecoder2.DecodeString(490695055)
            If testTrench Is Nothing = False Then
                If testTrench.BarcodeSamples Is Nothing = False Then
                    For Each barcodeSample In testTrench.BarcodeSamples
                        If barcodeSample.Barcode = StringDecoder3.DecodeString(490695052) Then Continue For
                        If ProjectContainsBarcode(barcodeSample.Barcode, project) = True Then
                            Return Resources.StringDecoder3.GetString(1261223853)
                        End If
                    Next
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Unlinks a drilling in two passes. It removes its batch drillings from every batch form,
        ''' then detaches level list measurings after giving them a position name built from the
        ''' drilling.
        ''' </summary>
        Public Sub ClearDrillingReferences(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling, ByVal project As EvraNo.B2B6DataProject)
            If project.SIKB1000Batches Is Nothing = False Then
                For Each batch In project.SIKB1000Batches
                    If batch.Form Is Nothing = False Then
                        Dim batchForm As EvraNo.B2B6DataProjectSIKB1000BatchForm = batch.Form
                        If batchForm.BatchDrillings Is Nothing Then Continue For
                        For Each batchDrilling In batchForm.BatchDrillings
                            If CInt(batchDrilling.SIKB2000DrillingID) = drilling.ID Then
                                ' The form is renumbered right after each removal, so it
                                ' matches its remaining batch drillings.
                                batchForm.DeleteBatchDrilling(batchDrilling, True)
                                UpdateBatchForm(batchForm)
                            End If
                        Next
                    End If
                Next
            End If

            ' Returning here skips only the level list pass, because the batch pass has already
            ' run.
            If project.LevelLists Is Nothing Then Return
            For Each levelList In project.LevelLists
                If levelList.IndividualMeasurings Is Nothing = False Then
                    For Each measuring In levelList.IndividualMeasurings
                        If CInt(measuring.SIKB2000DrillingID) = drilling.ID Then

                            ' Belege bei Sondenbezeichnung die SondenID
                            measuring.PositionName = Resources.CharTable.Decrypt(1261221958) & drilling.DrillingName & If(measuring.SIKB2000DrillingGaugeTubeID <> StringDecoder3.DecodeString(490695052),
                                Resources.StringDecoder.GetString(1261223855) & measuring.SIKB2000DrillingGaugeTubeID, Resources.CharTable.Decrypt(1261222980))
                            ' The IDs are cleared only after the position name is built, because
                            ' that name reads the gauge tube ID.
                            measuring.SIKB2000DrillingID = Nothing
                            measuring.SIKB2000DrillingGaugeTubeID = Nothing
                        End If
                    Next
                End If
            Next
        End Sub

        ''' <summary>
        ''' Renames measurings that point at the drilling and whose gauge tube ID equals the decoded
        ''' value, and replaces their drilling ID with another decoded value.
        ''' </summary>
        Public Sub SetMeasuringPositionNames(ByVal drillingId As Integer, ByVal project As EvraNo.B2B6DataProject)
            If project.LevelLists Is Nothing Then Return
            For Each levelList In project.LevelLists
                If levelList.IndividualMeasurings Is Nothing Then Continue For
                For Each measuring In levelList.IndividualMeasurings
                    ' The drilling ID is compared as text with CStr(drillingId), so a stored value
                    ' such as "07" does not match 7.
                    If measuring.SIKB2000DrillingID = CStr(drillingId) And measuring.SIKB2000DrillingGaugeTubeID = Resources.StringDecoder2.Decode(1261222983) Then

                        ' Setze die Position Name neu
                        measuring.SIKB2000DrillingID = StringDecoder.Decode(490695054)
                        ' The name lookup uses the drillingId parameter, so overwriting the
                        ' measuring's drilling ID just before does not affect it.
                        measuring.PositionName = Resources.StringDecoder.GetString(1261223854) & FindDrillingNameById(drillingId, project)

                    End If
                Next
            Next
        End Sub
    End Module
End Namespace

Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    ''' Walks every project's individual samples and their barcode samples, comparing each stored
    ''' barcode with the one given. It returns False at the first match and True when no match is
    ''' found. It looks only at individual samples, so a barcode used elsewhere (drillings, gauge
    ''' tubes, levels, trenches or batch forms) still reports as free here; each of the other checks
    ''' in this module covers one of those kinds.
    ''' </summary>
    Public Function IsBarcodeAvailableInIndividualSamples(ByVal barcode As String) As Boolean
        ' Starting at True means a missing data set, a project list with no samples, or a barcode
        ' never seen all report the barcode as free.
        Dim available As Boolean = True
        ' When no data set is loaded, all loops are skipped and the barcode counts as free.
        If SharedState.myB2B6Data IsNot Nothing Then
            ' The loop runs from 0 to Length - 1, so three projects give indices 0, 1 and 2, and
            ' an empty array runs zero times.
            For projectIndex = 0 To SharedState.myB2B6Data.Projects.Length - 1
                Dim project As B2B6DataProject = SharedState.myB2B6Data.Projects(projectIndex)
                ' A missing collection at any level is treated as holding no barcodes, and the
                ' walk moves on to the next project instead of failing.
                If project.IndividualSamples IsNot Nothing Then
                    For sampleIndex = 0 To project.IndividualSamples.Length - 1
                        Dim sample As B2B6DataProjectIndividualSample = project.IndividualSamples(sampleIndex)
                        If sample.BarcodeSamples IsNot Nothing Then
                            For barcodeIndex = 0 To sample.BarcodeSamples.Length - 1
                                Dim barcodeSample As B2B6DataProjectIndividualSampleBarcodeSample = sample.BarcodeSamples(barcodeIndex)
                                ' Only a stored barcode equal to the given string marks it as
                                ' taken.
                                If barcodeSample.Barcode = barcode Then
                                    available = False
                                    ' Exit Function leaves all nested loops at once, so the first
                                    ' match decides the answer and later projects are never
                                    ' visited. The caller receives False.
                                    Exit Function
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If
        Return available
    End Function

    ''' <summary>
    ''' Searches groundwater samples hung directly on SIKB2000 drillings, following the chain
    ''' project, drilling, groundwater sample, barcode sample. Groundwater samples that belong to a
    ''' drilling's gauge tubes are a separate branch and are not examined here.
    ''' </summary>
    Public Function IsBarcodeAvailableInDrillingGroundWater(ByVal barcode As String) As Boolean
        Dim available As Boolean = True
        If SharedState.myB2B6Data IsNot Nothing Then
            For projectIndex = 0 To SharedState.myB2B6Data.Projects.Length - 1
                Dim project As B2B6DataProject = SharedState.myB2B6Data.Projects(projectIndex)
                ' The SIKB2000Drillings array is also the entry point for the gauge-tube,
                ' drilling-level and test-trench checks, so a project without drillings is free of
                ' all four kinds.
                If project.SIKB2000Drillings IsNot Nothing Then
                    For drillingIndex = 0 To project.SIKB2000Drillings.Length - 1
                        Dim drilling As B2B6DataProjectSIKB2000Drilling = project.SIKB2000Drillings(drillingIndex)
                        ' A drilling with no groundwater samples adds nothing, and the loop goes
                        ' on to the next drilling.
                        If drilling.GroundWaterSamples IsNot Nothing Then
                            For waterIndex = 0 To drilling.GroundWaterSamples.Length - 1
                                Dim waterSample As B2B6DataProjectSIKB2000DrillingGroundWaterSample = drilling.GroundWaterSamples(waterIndex)
                                If waterSample.BarcodeSamples IsNot Nothing Then
                                    For barcodeIndex = 0 To waterSample.BarcodeSamples.Length - 1
                                        Dim barcodeSample As B2B6DataProjectSIKB2000DrillingGroundWaterSampleBarcodeSample = waterSample.BarcodeSamples(barcodeIndex)
                                        If barcodeSample.Barcode = barcode Then
                                            available = False
                                            ' The first matching barcode ends the search, and the
                                            ' result is False.
                                            Exit Function
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If
        Return available
    End Function

    ''' <summary>
    ''' Goes one level deeper than the drilling groundwater check: project, drilling, gauge tube,
    ''' groundwater sample, barcode sample. A barcode stored on a gauge tube's sample is reported
    ''' taken here but free by IsBarcodeAvailableInDrillingGroundWater, because the two searches
    ''' share no arrays.
    ''' </summary>
    Public Function IsBarcodeAvailableInGaugeTubeWater(ByVal barcode As String) As Boolean
        Dim available As Boolean = True
        If SharedState.myB2B6Data IsNot Nothing Then
            For projectIndex = 0 To SharedState.myB2B6Data.Projects.Length - 1
                Dim project As B2B6DataProject = SharedState.myB2B6Data.Projects(projectIndex)
                If project.SIKB2000Drillings IsNot Nothing Then
                    For drillingIndex = 0 To project.SIKB2000Drillings.Length - 1
                        Dim drilling As B2B6DataProjectSIKB2000Drilling = project.SIKB2000Drillings(drillingIndex)
                        ' A drilling without gauge tubes is skipped. Each tube is then checked for
                        ' its own groundwater samples before its barcodes are read.
                        If drilling.GaugeTubes IsNot Nothing Then
                            For tubeIndex = 0 To drilling.GaugeTubes.Length - 1
                                Dim gaugeTube As B2B6DataProjectSIKB2000DrillingGaugeTube = drilling.GaugeTubes(tubeIndex)
                                If gaugeTube.GroundWaterSamples IsNot Nothing Then
                                    For waterIndex = 0 To gaugeTube.GroundWaterSamples.Length - 1
                                        Dim waterSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample = gaugeTube.GroundWaterSamples(waterIndex)
                                        If waterSample.BarcodeSamples IsNot Nothing Then
                                            For barcodeIndex = 0 To waterSample.BarcodeSamples.Length - 1
                                                Dim barcodeSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample = waterSample.BarcodeSamples(barcodeIndex)
                                                If barcodeSample.Barcode = barcode Then
                                                    available = False
                                                    ' A match at this depth still leaves all five loops
                                                    ' at once and yields False.
                                                    Exit Function
                                                End If
                                            Next
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If
        Return available
    End Function

    ''' <summary>
    ''' Checks the barcode samples attached directly to each drilling level. Barcodes of a level's
    ''' test trench are not read here. They are covered by IsBarcodeAvailableInTestTrenches, which
    ''' walks the same levels.
    ''' </summary>
    Public Function IsBarcodeAvailableInDrillingLevels(ByVal barcode As String) As Boolean
        Dim available As Boolean = True
        If SharedState.myB2B6Data IsNot Nothing Then
            For projectIndex = 0 To SharedState.myB2B6Data.Projects.Length - 1
                Dim project As B2B6DataProject = SharedState.myB2B6Data.Projects(projectIndex)
                If project.SIKB2000Drillings IsNot Nothing Then
                    For drillingIndex = 0 To project.SIKB2000Drillings.Length - 1
                        Dim drilling As B2B6DataProjectSIKB2000Drilling = project.SIKB2000Drillings(drillingIndex)
                        If drilling.DrillingLevels IsNot Nothing Then
                            For levelIndex = 0 To drilling.DrillingLevels.Length - 1
                                Dim level As B2B6DataProjectSIKB2000DrillingDrillingLevel = drilling.DrillingLevels(levelIndex)
                                ' A level without barcode samples is passed over, so levels that
                                ' only carry a test trench add nothing to this search.
                                If level.BarcodeSamples IsNot Nothing Then
                                    For barcodeIndex = 0 To level.BarcodeSamples.Length - 1
                                        Dim barcodeSample As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample = level.BarcodeSamples(barcodeIndex)
                                        If barcodeSample.Barcode = barcode Then
                                            available = False
                                            ' The first matching level barcode ends the search
                                            ' with False.
                                            Exit Function
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If
        Return available
    End Function

    ''' <summary>
    ''' Test trenches are reached only through drilling levels. Each level holds at most one
    ''' TestTrench object rather than an array, so there is no trench loop: the search goes straight
    ''' from the level to the trench's barcode samples.
    ''' </summary>
    Public Function IsBarcodeAvailableInTestTrenches(ByVal barcode As String) As Boolean
        Dim available As Boolean = True
        If SharedState.myB2B6Data IsNot Nothing Then
            For projectIndex = 0 To SharedState.myB2B6Data.Projects.Length - 1
                Dim project As B2B6DataProject = SharedState.myB2B6Data.Projects(projectIndex)
                If project.SIKB2000Drillings IsNot Nothing Then
                    For drillingIndex = 0 To project.SIKB2000Drillings.Length - 1
                        Dim drilling As B2B6DataProjectSIKB2000Drilling = project.SIKB2000Drillings(drillingIndex)
                        If drilling.DrillingLevels IsNot Nothing Then
                            For levelIndex = 0 To drilling.DrillingLevels.Length - 1
                                Dim level As B2B6DataProjectSIKB2000DrillingDrillingLevel = drilling.DrillingLevels(levelIndex)
                                ' A level without a test trench is skipped before its
                                ' BarcodeSamples is touched.
                                If level.TestTrench IsNot Nothing Then
                                    If level.TestTrench.BarcodeSamples IsNot Nothing Then
                                        ' An empty barcode array skips the loop in the same way
                                        ' that a missing one does.
                                        If level.TestTrench.BarcodeSamples.Length > 0 Then
                                            For barcodeIndex = 0 To level.TestTrench.BarcodeSamples.Length - 1
                                                Dim barcodeSample As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample = level.TestTrench.BarcodeSamples(barcodeIndex)
                                                If barcodeSample.Barcode = barcode Then
                                                    available = False
                                                    ' A match ends the search at once and the result is
                                                    ' False.
                                                    Exit Function
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If
        Return available
    End Function

    ''' <summary>
    ''' Searches the SIKB1000 batch branch, which is separate from the drilling branch the other
    ''' checks use. The chain is project, batch, the batch's single Form, form sample, barcode
    ''' sample.
    ''' </summary>
    Public Function IsBarcodeAvailableInBatchForms(ByVal barcode As String) As Boolean
        Dim available As Boolean = True
        If SharedState.myB2B6Data IsNot Nothing AndAlso SharedState.myB2B6Data.Projects IsNot Nothing Then
            For projectIndex = 0 To SharedState.myB2B6Data.Projects.Length - 1
                Dim project As B2B6DataProject = SharedState.myB2B6Data.Projects(projectIndex)
                ' A project without batches is skipped and the next project is examined.
                If project.SIKB1000Batches IsNot Nothing Then
                    For batchIndex = 0 To project.SIKB1000Batches.Length - 1
                        Dim batch As B2B6DataProjectSIKB1000Batch = project.SIKB1000Batches(batchIndex)
                        ' Each batch carries at most one Form. A batch without a form holds no
                        ' barcodes for this check.
                        If batch.Form IsNot Nothing Then
                            Dim batchForm As B2B6DataProjectSIKB1000BatchForm = batch.Form
                            ' A form with no samples adds nothing, and the walk continues with the
                            ' next batch.
                            If batchForm.Samples IsNot Nothing Then
                                For sampleIndex = 0 To batchForm.Samples.Length - 1
                                    Dim sample As B2B6DataProjectSIKB1000BatchFormSample = batchForm.Samples(sampleIndex)
                                    If sample.BarcodeSamples IsNot Nothing Then
                                        For barcodeIndex = 0 To sample.BarcodeSamples.Length - 1
                                            Dim barcodeSample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample = sample.BarcodeSamples(barcodeIndex)
                                            If barcodeSample.Barcode = barcode Then
                                                available = False
                                                ' The first matching barcode in any form sample ends
                                                ' the search with False.
                                                Exit Function
                                            End If
                                        Next
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            Next
        End If
        ' This line is reached only when no barcode matched, so the result is True.
        Return available
    End Function

End Module
End Namespace

Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers
    ''' <summary>
    ''' Walks every level list of the project and collects the name of each list that holds a
    ''' measuring for this sample, in the order the lists appear. The result starts from the decoded
    ''' value in names. When sample is Nothing or nothing matches, that starting value is returned
    ''' as it is.
    ''' </summary>
    Public Function GetLevelListNames(ByVal sample As B2B6DataProjectIndividualSample, ByVal project As B2B6DataProject) As String
        Dim result As String = Resources.StringDecoder2.Decode(1261222983)
        Dim names As String = Resources.StringDecoder.GetString(1261222976)
        If sample IsNot Nothing Then

            ' Only reached when sample is not Nothing, so project must be non-null here; a null
            ' project is never checked.
            If project.LevelLists IsNot Nothing Then

                For Each levelList As B2B6DataProjectLevelList In project.LevelLists
                    If levelList.IndividualMeasurings IsNot Nothing Then

                        For Each measuring As B2B6DataProjectLevelListIndividualMeasuring In levelList.IndividualMeasurings
                            ' IndividualSampleID goes through CInt before the compare, so it must
                            ' convert to an Integer. The compare is against the sample's own ID.
                            If CInt(measuring.IndividualSampleID) = sample.ID Then
                                ' A separator is added in front of a name only when names already
                                ' differs from the decoded comparison value, so the separator
                                ' always sits between two names.
                                If names <> Resources.CharTable.Decrypt(1261222980) Then
                                    names &= Resources.StringDecoder.GetString(1261223160)
                                End If
                                names &= levelList.LevelListName
                                ' Exit For leaves only the measurings loop, so each level list
                                ' adds its name at most once and the scan moves on to the next
                                ' list. For example, sample 4 measured twice in L1 and once in L3
                                ' gives L1, separator, L3.
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If
        End If
        result = names
        Return result
    End Function

    ''' <summary>
    ''' Returns one decoded result for the first barcode of the sample that differs from the decoded
    ''' comparison value and for which ProjectContainsBarcode reports True. Every other case gets
    ''' the second decoded result, including a Nothing sample or missing barcode samples.
    ''' </summary>
    Public Function GetMatchingBarcodes(ByVal sample As B2B6DataProjectIndividualSample, ByVal project As B2B6DataProject) As String
        If sample IsNot Nothing Then

            If sample.BarcodeSamples IsNot Nothing Then

                For Each barcodeSample As B2B6DataProjectIndividualSampleBarcodeSample In sample.BarcodeSamples
                    If barcodeSample.Barcode <> Resources.CharTable.Decrypt(1261222980) Then

                        If ProjectContainsBarcode(barcodeSample.Barcode, project) Then
                            Return StringDecoder2.DecodeString(490695270)
                        End If
                    End If
                Next
            End If
        End If
        Return StringDecoder3.DecodeString(490695052)
    End Function

    ''' <summary>
    ''' Returns the first batch in project.SIKB1000Batches whose ID equals id. It never returns
    ''' Nothing: when there is no match or no list, a fresh batch object comes back, and this code
    ''' does not add it to the project.
    ''' </summary>
    Public Function FindBatchById(ByVal id As Integer, ByVal project As B2B6DataProject) As B2B6DataProjectSIKB1000Batch
        Dim result As New B2B6DataProjectSIKB1000Batch
        If project.SIKB1000Batches IsNot Nothing Then

            For Each batch As B2B6DataProjectSIKB1000Batch In project.SIKB1000Batches
                If batch.ID = id Then
                    Return batch
                End If
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' Reports False as soon as another batch carries the same BatchName. For example, with batches
    ''' named "A" and "B", renaming batch "B" to "B" gives True, while renaming it to "A" gives
    ''' False.
    ''' </summary>
    Public Function IsBatchNameUnique(ByVal batchName As String, ByVal currentBatch As B2B6DataProjectSIKB1000Batch, ByVal project As B2B6DataProject) As Boolean
        If project.SIKB1000Batches IsNot Nothing Then

            For Each batch As B2B6DataProjectSIKB1000Batch In project.SIKB1000Batches
                ' The current batch is skipped by reference identity, not by ID. A copy of the
                ' batch passed in would therefore be compared against the stored original.
                If batch IsNot currentBatch Then

                    If batch.BatchName = batchName Then
                        Return False
                    End If
                End If
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' Follows the same rule as GetMatchingBarcodes, but walks batch.Form.Samples and their barcode
    ''' samples. It returns the first decoded result on the first qualifying barcode and the other
    ''' decoded result in every other case.
    ''' </summary>
    Public Function GetBatchBarcodes(ByVal batch As B2B6DataProjectSIKB1000Batch, ByVal project As B2B6DataProject) As String
        If batch IsNot Nothing Then

            If batch.Form IsNot Nothing Then

                If batch.Form.Samples IsNot Nothing Then

                    For Each formSample As B2B6DataProjectSIKB1000BatchFormSample In batch.Form.Samples
                        If formSample.BarcodeSamples IsNot Nothing Then

                            For Each barcodeSample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample In formSample.BarcodeSamples
                                If barcodeSample.Barcode <> Resources.StringDecoder.GetString(1261222976) Then

                                    If ProjectContainsBarcode(barcodeSample.Barcode, project) Then
                                        Return StringDecoder.Decode(490695267)
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
            End If
        End If
        Return StringDecryptor.DecodeString(1261222979)
    End Function

    ''' <summary>
    ''' Returns the batch's own plan when it has one. Otherwise it returns a new plan that is not
    ''' stored in batch.Plan, so edits to it reach the batch only if the caller assigns it there.
    ''' batch itself must not be Nothing.
    ''' </summary>
    Public Function GetOrCreatePlan(ByVal batch As B2B6DataProjectSIKB1000Batch) As B2B6DataProjectSIKB1000BatchPlan
        If batch.Plan IsNot Nothing Then

            Return batch.Plan
        End If
        Return New B2B6DataProjectSIKB1000BatchPlan
    End Function

    ''' <summary>
    ''' Returns the first activity whose ID equals id, or a new detached activity when there is no
    ''' match or Activities is Nothing.
    ''' </summary>
    Public Function FindActivityById(ByVal id As Integer, ByVal plan As B2B6DataProjectSIKB1000BatchPlan) As B2B6DataProjectSIKB1000BatchPlanActivity
        If plan.Activities IsNot Nothing Then

            For Each activity As B2B6DataProjectSIKB1000BatchPlanActivity In plan.Activities
                If activity.ID = id Then
                    Return activity
                End If
            Next
        End If
        Return New B2B6DataProjectSIKB1000BatchPlanActivity
    End Function

    ''' <summary>
    ''' Returns the batch's own form when set. Otherwise it returns a new form that this code never
    ''' attaches to batch.Form.
    ''' </summary>
    Public Function GetOrCreateForm(ByVal batch As B2B6DataProjectSIKB1000Batch) As B2B6DataProjectSIKB1000BatchForm
        If batch.Form IsNot Nothing Then

            Return batch.Form
        End If
        Return New B2B6DataProjectSIKB1000BatchForm
    End Function

    ''' <summary>
    ''' Returns the negation of CompareXmlChecksums applied to a freshly constructed form and the
    ''' given form. It is False exactly when that call returns True.
    ''' </summary>
    Public Function IsDefaultForm(ByVal form As B2B6DataProjectSIKB1000BatchForm) As Boolean
        Dim emptyForm As New B2B6DataProjectSIKB1000BatchForm
        Dim result As Boolean = True
        If CompareXmlChecksums(Of B2B6DataProjectSIKB1000BatchForm)(emptyForm, form) Then
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the existing sieve test or a new one that is not stored on the form.
    ''' </summary>
    Public Function GetOrCreateSieveTest(ByVal form As B2B6DataProjectSIKB1000BatchForm) As B2B6DataProjectSIKB1000BatchFormSieveTest
        If form.SieveTest IsNot Nothing Then

            Return form.SieveTest
        End If
        Return New B2B6DataProjectSIKB1000BatchFormSieveTest
    End Function

    ''' <summary>
    ''' Returns the existing definition or a new one that is not stored on the form.
    ''' </summary>
    Public Function GetOrCreateDefinition(ByVal form As B2B6DataProjectSIKB1000BatchForm) As B2B6DataProjectSIKB1000BatchFormDefinition
        If form.Definition IsNot Nothing Then

            Return form.Definition
        End If
        Return New B2B6DataProjectSIKB1000BatchFormDefinition
    End Function

    ''' <summary>
    ''' When id is 0, the element at index 0 is returned whatever its own ID is. Any other id
    ''' returns the first addition with that ID. With no match, or with MixedInAdditions Nothing, a
    ''' new detached addition is returned.
    ''' </summary>
    Public Function FindMixedInAdditionById(ByVal id As Integer, ByVal form As B2B6DataProjectSIKB1000BatchForm) As B2B6DataProjectSIKB1000BatchFormMixedInAddition
        Dim result As New B2B6DataProjectSIKB1000BatchFormMixedInAddition
        If form.MixedInAdditions IsNot Nothing Then

            If id = 0 Then
                result = form.MixedInAdditions(0)
            Else
                For Each addition As B2B6DataProjectSIKB1000BatchFormMixedInAddition In form.MixedInAdditions
                    If addition.ID = id Then
                        Return addition
                    End If
                Next
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Scans the whole list without stopping early. It returns True if any addition has the given
    ''' ID, and False when the list is Nothing.
    ''' </summary>
    Public Function HasMixedInAddition(ByVal id As Integer, ByVal form As B2B6DataProjectSIKB1000BatchForm) As Boolean
        Dim found As Boolean = False
        If form.MixedInAdditions IsNot Nothing Then

            For Each addition As B2B6DataProjectSIKB1000BatchFormMixedInAddition In form.MixedInAdditions
                If addition.ID = id Then

                    found = True
                End If
            Next
        End If

        Return found
    End Function

    ''' <summary>
    ''' Returns the existing asbestos information or a new object that is not stored on the form.
    ''' </summary>
    Public Function GetOrCreateAsbestosInformation(ByVal form As B2B6DataProjectSIKB1000BatchForm) As B2B6DataProjectSIKB1000BatchFormAsbestosInformation
        If form.AsbestosInformation IsNot Nothing Then

            Return form.AsbestosInformation
        End If
        Return New B2B6DataProjectSIKB1000BatchFormAsbestosInformation
    End Function

    ''' <summary>
    ''' Returns the first form sample with this ID, or a new detached sample when there is none.
    ''' </summary>
    Public Function FindSampleById(ByVal id As Integer, ByVal form As B2B6DataProjectSIKB1000BatchForm) As B2B6DataProjectSIKB1000BatchFormSample
        Dim result As New B2B6DataProjectSIKB1000BatchFormSample
        If form.Samples IsNot Nothing Then

            For Each formSample As B2B6DataProjectSIKB1000BatchFormSample In form.Samples
                If formSample.ID = id Then
                    Return formSample
                End If
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' Starts at 0, so a missing list, an empty list or only non-positive IDs all give 0. For
    ''' example, IDs 3, 7 and 5 give 7, and adding one gives an ID above every existing sample.
    ''' </summary>
    Public Function GetMaxSampleId(ByVal form As B2B6DataProjectSIKB1000BatchForm) As Integer
        Dim maxId As Integer = 0
        If form.Samples IsNot Nothing Then

            For Each formSample As B2B6DataProjectSIKB1000BatchFormSample In form.Samples
                If formSample.ID > maxId Then
                    maxId = formSample.ID
                End If
            Next
        End If
        Return maxId
    End Function

    ''' <summary>
    ''' Uses the same maximum scan over BatchDrillings. IDs 2 and 9 give 9, and no drillings give 0.
    ''' </summary>
    Public Function GetMaxBatchDrillingId(ByVal form As B2B6DataProjectSIKB1000BatchForm) As Integer
        Dim maxId As Integer = 0
        If form.BatchDrillings IsNot Nothing Then

            For Each drilling As B2B6DataProjectSIKB1000BatchFormBatchDrilling In form.BatchDrillings
                If drilling.ID > maxId Then
                    maxId = drilling.ID
                End If
            Next
        End If
        Return maxId
    End Function

    ''' <summary>
    ''' Uses the same maximum scan over this sample's barcode samples. It returns 0 when the sample
    ''' has none.
    ''' </summary>
    Public Function GetMaxBarcodeSampleId(ByVal formSample As B2B6DataProjectSIKB1000BatchFormSample) As Integer
        Dim maxId As Integer = 0
        If formSample.BarcodeSamples IsNot Nothing Then

            For Each barcodeSample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample In formSample.BarcodeSamples
                If barcodeSample.ID > maxId Then
                    maxId = barcodeSample.ID
                End If
            Next
        End If
        Return maxId
    End Function

    ''' <summary>
    ''' Mirrors FindMixedInAdditionById. id 0 returns the first drilling in the list, any other id
    ''' returns the first matching ID, and otherwise a new detached drilling is returned.
    ''' </summary>
    Public Function FindBatchDrillingById(ByVal id As Integer, ByVal form As B2B6DataProjectSIKB1000BatchForm) As B2B6DataProjectSIKB1000BatchFormBatchDrilling
        Dim result As New B2B6DataProjectSIKB1000BatchFormBatchDrilling
        If form.BatchDrillings IsNot Nothing Then

            If id = 0 Then
                result = form.BatchDrillings(0)
            Else
                For Each drilling As B2B6DataProjectSIKB1000BatchFormBatchDrilling In form.BatchDrillings
                    If drilling.ID = id Then
                        Return drilling
                    End If
                Next
            End If
        End If
        Return result
    End Function
End Module
End Namespace

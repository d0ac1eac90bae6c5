Namespace EvraNo
Partial Class B2B6DataProjectSIKB1000BatchForm


    ''' <summary>
    ''' Appends at the end of BatchSubSections. The array grows by one slot on every call, so order
    ''' of insertion is order of storage. blnDataChange lets the caller add items, for example while
    ''' loading, without raising the unsaved-changes flag.
    ''' </summary>
    Public Sub AddSubSection(ByVal subsec As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchSubSection, ByVal blnDataChange As Boolean)

        'Eerst controleren of de subsectie array bestaat
        If BatchSubSections Is Nothing Then
            ' A missing array becomes a one-element array. The element goes into index 0 below.
            ReDim BatchSubSections(0)
        Else
            'Array is gevuld, voeg er 1 toe
            ReDim Preserve BatchSubSections(UBound(BatchSubSections) + 1)
        End If

        ' UBound now points at the slot just created. Because ReDim on a property reads the array,
        ' builds a new one and assigns it back through the setter, any reference taken to the old
        ' array elsewhere does not see this element.
        BatchSubSections(UBound(BatchSubSections)) = subsec

        ' MarkDataChanged runs only when the caller asked for it and the shared flag is still
        ' clear, so repeated edits call it once until the flag is reset.
        If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then Global.[Shared].DrillingHelpers.MarkDataChanged()

    End Sub


    ''' <summary>
    ''' Removes a subsection by object identity and keeps the order of the remaining ones, e.g. [A,
    ''' B, C] minus B gives [A, C]. A Nothing argument leaves everything unchanged and does not
    ''' touch the data-change flag.
    ''' </summary>
    Public Sub DeleteSubSection(ByVal subsection As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchSubSection, ByVal blnDataChange As Boolean)

        'Object controleren 
        If Not subsection Is Nothing Then

            'Nu het object opzoeken.
            Dim newarr() As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchSubSection

            ' The current array is read once, so the loop walks the old contents while the
            ' property is replaced afterwards.
            Dim tmpArr() As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchSubSection = BatchSubSections

            Dim sub1 As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchSubSection

            'Nu door de array lopen en alle items in nieuwe array zetten
            For Each sub1 In tmpArr
                ' Uses Is, not equality, so only that exact instance is dropped; every occurrence
                ' of it is skipped if it was added more than once, and an equal but distinct
                ' object stays.
                If Not sub1 Is subsection Then
                    ' Nieuwe array verlengen en zetten
                    If newarr Is Nothing Then
                        ReDim newarr(0)
                    Else
                        ReDim Preserve newarr(UBound(newarr) + 1)
                    End If
                    ' newarr grows one slot per kept item, so it holds exactly the survivors in
                    ' their original order.
                    newarr(UBound(newarr)) = sub1
                End If
            Next

            'Nu dus de oude array vervangen voor de nieuwe
            BatchSubSections = newarr

            'Arrays nog valideren
            If Not BatchSubSections Is Nothing Then
                ' newarr is either Nothing, when nothing survived, or holds at least one item, so
                ' removing the last subsection leaves the property as Nothing rather than an empty
                ' array.
                If BatchSubSections.Length = 0 Then
                    'Lengte = 0: leeg!
                    BatchSubSections = Nothing
                End If
            End If
            ' Same rule as for adding: the flag is raised only on request and only if it is not
            ' yet set.
            If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Appends a batch drilling at the end of BatchDrillings, creating the array on first use, and
    ''' optionally marks the form as changed.
    ''' </summary>
    Public Sub AddBatchDrilling(ByVal partijb As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchDrilling, ByVal blnDataChange As Boolean)

        ' Arrays valideren
        If Not BatchDrillings Is Nothing Then
            ' Copies the existing drillings into an array one longer and stores it back through
            ' the property setter.
            ReDim Preserve BatchDrillings(UBound(BatchDrillings) + 1)
        Else
            ' On a Nothing array Preserve has nothing to copy, so this yields a fresh one-element
            ' array.
            ReDim Preserve BatchDrillings(0)
        End If

        ' De array zetten
        BatchDrillings(UBound(BatchDrillings)) = partijb

        If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

    End Sub

    ''' <summary>
    ''' Removes one drilling instance from BatchDrillings, keeping the others in order; with Nothing
    ''' as argument it returns without any change.
    ''' </summary>
    Public Sub DeleteBatchDrilling(ByVal partijb As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchDrilling, ByVal blnDataChange As Boolean)

        ' Object controleren 
        If Not partijb Is Nothing Then

            ' Nu het object opzoeken.
            Dim newarr() As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchDrilling

            ' Snapshot of the current drillings, walked below while a new array is built.
            Dim tmpArr() As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchDrilling = BatchDrillings

            Dim sub1 As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchDrilling

            'Nu door de array lopen en alle items in nieuwe array zetten
            For Each sub1 In tmpArr
                ' Reference comparison: only this instance is removed, not other drillings with
                ' the same content.
                If Not sub1 Is partijb Then
                    ' Nieuwe array verlengen en zetten
                    If newarr Is Nothing Then
                        ReDim newarr(0)
                    Else
                        ReDim Preserve newarr(UBound(newarr) + 1)
                    End If
                    newarr(UBound(newarr)) = sub1
                End If
            Next

            'Nu dus de oude array vervangen voor de nieuwe
            BatchDrillings = newarr

            'Arrays nog valideren
            If Not BatchDrillings Is Nothing Then
                If BatchDrillings.Length = 0 Then
                    'Lengte = 0: leeg!
                    BatchDrillings = Nothing
                End If
            End If
            ' The changed flag is raised only when blnDataChange is True and the shared flag is
            ' still False.
            If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends an admixture to MixedInAdditions in the same grow-by-one way as the other Add
    ''' methods, creating the array when it is Nothing.
    ''' </summary>
    Public Sub AddBijmenging(ByVal bijm As EvraNo.B2B6DataProjectSIKB1000BatchFormMixedInAddition, ByVal blnDataChange As Boolean)

        ' Arrays valideren
        If Not MixedInAdditions Is Nothing Then
            ' Each call reallocates and copies the whole array, so adding n admixtures one by one
            ' copies O(n²) elements in total.
            ReDim Preserve MixedInAdditions(UBound(MixedInAdditions) + 1)
        Else
            ReDim Preserve MixedInAdditions(0)
        End If

        ' De array zetten
        MixedInAdditions(UBound(MixedInAdditions)) = bijm

        If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Removes a single admixture instance from MixedInAdditions; the list becomes Nothing once its
    ''' last entry is removed.
    ''' </summary>
    Public Sub DeleteBijmenging(ByVal curBijm As EvraNo.B2B6DataProjectSIKB1000BatchFormMixedInAddition, ByVal blnDataChange As Boolean)
        If Not curBijm Is Nothing Then

            ' Nu het object opzoeken.
            Dim newarr() As EvraNo.B2B6DataProjectSIKB1000BatchFormMixedInAddition

            ' The parentheses on the property read just return the array itself, not an element.
            Dim tmpArr() As EvraNo.B2B6DataProjectSIKB1000BatchFormMixedInAddition = _
                MixedInAdditions()

            Dim sub1 As EvraNo.B2B6DataProjectSIKB1000BatchFormMixedInAddition

            'Nu door de array lopen en alle items in nieuwe array zetten
            For Each sub1 In tmpArr
                ' Only the exact instance passed in is left out; the rest keep their relative
                ' order.
                If Not sub1 Is curBijm Then
                    ' Nieuwe array verlengen en zetten
                    If newarr Is Nothing Then
                        ReDim newarr(0)
                    Else
                        ReDim Preserve newarr(UBound(newarr) + 1)
                    End If
                    newarr(UBound(newarr)) = sub1
                End If
            Next

            'Nu dus de oude array vervangen voor de nieuwe
            MixedInAdditions = newarr

            'Arrays nog valideren
            If Not MixedInAdditions Is Nothing Then
                If MixedInAdditions.Length = 0 Then
                    'Lengte = 0: leeg!
                    MixedInAdditions = Nothing
                End If
            End If
            ' Flag handling matches the other edit methods: call only when requested and not
            ' already marked.
            If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stamps the sample with a creation time, fills in default sample-taker details when the
    ''' sample carries particular marker values, then appends it at the end of Samples. IDs are not
    ''' renumbered here, unlike InsertSample.
    ''' </summary>
    Public Sub AddSample(ByVal smpl As B2B6DataProjectSIKB1000BatchFormSample, ByVal blnDataChange As Boolean)
        If Not smpl Is Nothing Then
            ' The stamp is taken from the current clock on every call, so re-adding the same sample
            ' object overwrites its earlier creation time.
            smpl.IdCreationDate = Global.[Shared].DrillingHelpers.FormatDateTimeWithSeconds(Date.Now())

            ' When the first sample taker equals the decoded marker value, the name, company and
            ' certificates are taken from row 1, columns 1 to 3, of the shared
            ' strMonsternemersArray.
            If smpl.Sampletaker1 = Global.[Shared].StringDecoder3.DecodeString(490695052) Then
                smpl.Sampletaker1 = Global.[Shared].SharedState.strMonsternemersArray(1, 1)
                smpl.CompanySampletaker1 = Global.[Shared].SharedState.strMonsternemersArray(1, 2)
                smpl.CertificatesSampletaker1 = Global.[Shared].SharedState.strMonsternemersArray(1, 3)
            End If
            ' VB And does not short-circuit, so both comparisons are always evaluated. Row 2 of
            ' the shared array is copied only when the second sample taker matches its marker and
            ' entry (11, 1) matches a second decoded value.
            If smpl.Sampletaker2 = Global.Resources.CharTable.Decrypt(1261222980) And _
                    Global.[Shared].SharedState.strMonsternemersArray(11, 1) = Global.[Shared].StringDecoder.Decode(490695049) Then
                ' Row 2 columns 1, 2 and 3 map to name, company and certificates, in the same
                ' layout as row 1 above.
                smpl.Sampletaker2 = Global.[Shared].SharedState.strMonsternemersArray(2, 1)
                smpl.CompanySampletaker2 = Global.[Shared].SharedState.strMonsternemersArray(2, 2)
                smpl.CertificatesSampletaker2 = Global.[Shared].SharedState.strMonsternemersArray(2, 3)
            End If
        End If

        'Nu array bijwerken
        If Samples Is Nothing Then
            ' First sample: a one-element array is created.
            ReDim Preserve Samples(0)
        Else
            ReDim Preserve Samples(UBound(Samples) + 1)
        End If

        ' The new sample always lands at the highest index, after all existing samples.
        Samples(UBound(Samples)) = smpl

        ' The shared changed flag is set only if the caller requested it and it is not already
        ' set.
        If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

    End Sub

    ''' <summary>
    ''' Removes one sample instance from Samples by reference, preserving order. The remaining
    ''' samples keep their IDs, so gaps can appear, e.g. deleting ID 2 of 1..3 leaves IDs 1 and 3.
    ''' </summary>
    Public Sub DeleteSample(ByVal curSmpl As B2B6DataProjectSIKB1000BatchFormSample, ByVal blnDataChange As Boolean)
        If Not curSmpl Is Nothing Then

            ' Nu het object opzoeken.
            Dim newarr() As B2B6DataProjectSIKB1000BatchFormSample

            ' The current sample array is captured before the rebuild replaces it.
            Dim tmpArr() As B2B6DataProjectSIKB1000BatchFormSample = Samples()

            Dim sub1 As B2B6DataProjectSIKB1000BatchFormSample

            'Nu door de array lopen en alle items in nieuwe array zetten
            For Each sub1 In tmpArr
                ' Identity test: a different sample object with the same ID or content is kept.
                If Not sub1 Is curSmpl Then
                    ' Nieuwe array verlengen en zetten
                    If newarr Is Nothing Then
                        ReDim newarr(0)
                    Else
                        ReDim Preserve newarr(UBound(newarr) + 1)
                    End If
                    newarr(UBound(newarr)) = sub1
                End If
            Next

            'Nu dus de oude array vervangen voor de nieuwe
            Samples = newarr

            'Arrays nog valideren
            If Not Samples Is Nothing Then
                If Samples.Length = 0 Then
                    'Lengte = 0: leeg!
                    Samples = Nothing
                End If
            End If
            ' Raises the changed flag only on request and only once until it is cleared elsewhere.
            If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts a sample at the position given by its ID and then renumbers every sample from 1.
    ''' Example with IDs 1, 2, 3 and a new sample with ID 2: the result is [1, new, 2, 3],
    ''' renumbered to 1, 2, 3, 4.
    ''' </summary>
    Public Sub InsertSample(ByVal Sample As EvraNo.B2B6DataProjectSIKB1000BatchFormSample, ByVal blnDataChange As Boolean)
        If Not Sample Is Nothing Then

            ' Starts empty so the first kept or inserted element creates the array.
            Dim newarr() As EvraNo.B2B6DataProjectSIKB1000BatchFormSample = Nothing
            Dim tempobj As EvraNo.B2B6DataProjectSIKB1000BatchFormSample
            Dim tempobj2 As EvraNo.B2B6DataProjectSIKB1000BatchFormSample
            Dim blnPlaced As Boolean = False

            ' With no existing samples the loop is skipped and the new sample becomes the only
            ' element below.
            If Not Samples Is Nothing Then
                blnPlaced = Array.Exists(Samples, Function(s) s.ID = Sample.ID)
                ' Alle monsters in een nieuwe array zetten; het nieuwe monster komt voor het monster met hetzelfde ID
                For Each tempobj In Samples
                    ' Without a matching ID the new sample goes before the first higher ID.
                    If Not blnPlaced AndAlso Sample.ID > 0 AndAlso tempobj.ID > Sample.ID Then
                        If newarr Is Nothing Then
                            ReDim newarr(0)
                        Else
                            ReDim Preserve newarr(UBound(newarr) + 1)
                        End If
                        newarr(UBound(newarr)) = Sample
                        blnPlaced = True
                    End If
                    ' Samples whose ID differs from the new one are copied across unchanged in
                    ' order.
                    If tempobj.ID <> Sample.ID Then
                        ' Nieuwe array verlengen en zetten
                        If newarr Is Nothing Then
                            ReDim newarr(0)
                            newarr(0) = tempobj
                        Else
                            ReDim Preserve newarr(UBound(newarr) + 1)
                            newarr(UBound(newarr)) = tempobj
                        End If
                    End If
                    ' On a matching ID the new sample is placed first and the existing one right
                    ' after it. If several existing samples share that ID, the new sample is
                    ' placed before each of them.
                    If tempobj.ID = Sample.ID Then
                        ' Eerst het nieuwe monster plakken
                        If newarr Is Nothing Then
                            ReDim newarr(0)
                            newarr(0) = Sample
                        Else
                            ' newarr can already hold earlier samples here, so the new one goes
                            ' after them.
                            ReDim Preserve newarr(UBound(newarr) + 1)
                            newarr(UBound(newarr)) = Sample
                        End If
                        ' Daarna het bestaande monster
                        If newarr Is Nothing Then
                            ReDim newarr(0)
                            newarr(0) = tempobj
                        Else
                            ' newarr cannot be Nothing at this point because the new sample was
                            ' just stored, so this branch always runs.
                            ReDim Preserve newarr(UBound(newarr) + 1)
                            newarr(UBound(newarr)) = tempobj
                        End If
                    End If
                Next
            End If

            ' Monster achteraan plakken als het ID voorbij het einde valt
            If newarr Is Nothing Then
                ' Reached when Samples was Nothing: the new sample becomes the only element.
                ReDim newarr(0)
                newarr(0) = Sample
            Else
                ' Appends when no existing ID matched and the ID lies beyond the end. Example: 3
                ' samples and ID 4 gives UBound 2 < 3, so it is appended; ID 10 is also appended
                ' and later renumbered to 4. With ID 0 or below and no match, 2 < -1 is false and
                ' the sample is not added.
                If Not blnPlaced AndAlso UBound(newarr) < Sample.ID - 1 Then
                    ReDim Preserve newarr(UBound(newarr) + 1)
                    newarr(UBound(newarr)) = Sample
                End If
            End If

            ' ID's opnieuw nummeren
            If Not newarr Is Nothing Then
                ' Counter for renumbering; IDs are 1-based and follow array order.
                Dim i As Integer
                i = 1
                For Each tempobj2 In newarr
                    ' Overwrites the ID of every sample, including the inserted one, so after the
                    ' call IDs are 1..n without gaps or duplicates.
                    tempobj2.ID = i
                    i += 1
                Next
            End If

            'Nu dus de oude array vervangen voor de nieuwe
            Samples = newarr

            'Arrays nog valideren
            If Not Samples Is Nothing Then
                If Samples.Length = 0 Then
                    'Lengte = 0: leeg!
                    Samples = Nothing
                End If
            End If

            ' The changed flag is raised only when requested and not already set.
            If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends a level list to BatchLevelLists, allocating the array on first use, and optionally
    ''' flags the form as changed.
    ''' </summary>
    Public Sub AddBatchLevelList(ByVal waterPS As B2B6DataProjectSIKB1000BatchFormBatchLevelList, ByVal blnDataChange As Boolean)

        ' Arrays valideren
        If Not BatchLevelLists Is Nothing Then
            ReDim Preserve BatchLevelLists(UBound(BatchLevelLists) + 1)
        Else
            ' Preserve on a Nothing array simply produces a new one-element array.
            ReDim Preserve BatchLevelLists(0)
        End If

        ' De array zetten
        BatchLevelLists(UBound(BatchLevelLists)) = waterPS

        ' Calls MarkDataChanged only when asked to and only if the shared flag is not yet set.
        If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

    End Sub
    ''' <summary>
    ''' Removes one level list by reference, keeps the order of the rest and sets the property to
    ''' Nothing when none remain.
    ''' </summary>
    Public Sub DeleteBatchLevelList(ByVal partijLL As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchLevelList, ByVal blnDataChange As Boolean)
        If Not partijLL Is Nothing Then

            ' Nu het object opzoeken.
            Dim newarr() As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchLevelList

            Dim tmpArr() As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchLevelList = BatchLevelLists

            Dim sub1 As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchLevelList

            ' Nu door de array lopen en alle items in nieuwe array zetten
            For Each sub1 In tmpArr
                ' Reference comparison, so identical-looking level lists that are different
                ' objects are kept.
                If Not sub1 Is partijLL Then
                    ' Nieuwe array verlengen en zetten
                    If newarr Is Nothing Then
                        ReDim newarr(0)
                    Else
                        ReDim Preserve newarr(UBound(newarr) + 1)
                    End If
                    newarr(UBound(newarr)) = sub1
                End If
            Next

            'Nu dus de oude array vervangen voor de nieuwe
            BatchLevelLists = newarr

            'Arrays nog valideren
            If Not BatchLevelLists Is Nothing Then
                If BatchLevelLists.Length = 0 Then
                    'Lengte = 0: leeg!
                    BatchLevelLists = Nothing
                End If
            End If
            ' Same flag rule as every other edit method in this class.
            If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends a volume measurement to the end of BatchVolumeMeasurements, growing the array by
    ''' one.
    ''' </summary>
    Public Sub AddBatchVolumeMeasurement(ByVal VolMeas As B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement, ByVal blnDataChange As Boolean)

        ' Arrays valideren
        If Not BatchVolumeMeasurements Is Nothing Then
            ReDim Preserve BatchVolumeMeasurements(UBound(BatchVolumeMeasurements) + 1)
        Else
            ' First measurement: a one-element array is created through the property setter.
            ReDim Preserve BatchVolumeMeasurements(0)
        End If

        ' De array zetten
        BatchVolumeMeasurements(UBound(BatchVolumeMeasurements)) = VolMeas

        ' Marks the data changed only on request and only if not already marked.
        If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

    End Sub

    ''' <summary>
    ''' Drops one volume measurement instance and keeps the remaining ones in order; a Nothing
    ''' argument does nothing.
    ''' </summary>
    Public Sub DeleteBatchVolumeMeasurement(ByVal VolMeas As B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement, ByVal blnDataChange As Boolean)
        If Not VolMeas Is Nothing Then

            ' Nu het object opzoeken.
            Dim newarr() As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement

            Dim tmpArr() As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement = BatchVolumeMeasurements
            Dim sub1 As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement

            ' Nu door de array lopen en alle items in nieuwe array zetten
            For Each sub1 In tmpArr
                ' Only the exact object passed in is excluded from the rebuilt array.
                If Not sub1 Is VolMeas Then
                    ' Nieuwe array verlengen en zetten
                    If newarr Is Nothing Then
                        ReDim newarr(0)
                    Else
                        ReDim Preserve newarr(UBound(newarr) + 1)
                    End If
                    newarr(UBound(newarr)) = sub1
                End If
            Next

            'Nu dus de oude array vervangen voor de nieuwe
            BatchVolumeMeasurements = newarr

            'Arrays nog valideren
            If Not BatchVolumeMeasurements Is Nothing Then
                If BatchVolumeMeasurements.Length = 0 Then
                    'Lengte = 0: leeg!
                    BatchVolumeMeasurements = Nothing
                End If
            End If
            ' Flag is raised only when blnDataChange is True and nothing has been marked yet.
            If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Appends a GPS series measurement, creating BatchGpsSeriesMeasurements when it is Nothing.
    ''' </summary>
    Public Sub AddBatchGpsSeriemeting(ByVal GpsSM As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement, ByVal blnDataChange As Boolean)
        'Arrays valideren!

        If Not BatchGpsSeriesMeasurements Is Nothing Then
            ReDim Preserve BatchGpsSeriesMeasurements(UBound(BatchGpsSeriesMeasurements) + 1)
        Else
            ReDim Preserve BatchGpsSeriesMeasurements(0)
        End If

        ' The new measurement always takes the last index.
        BatchGpsSeriesMeasurements(UBound(BatchGpsSeriesMeasurements)) = GpsSM

        ' Shared flag handling as in the other Add methods.
        If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

    End Sub
    ''' <summary>
    ''' Removes one GPS series measurement instance by reference, preserving order; the property
    ''' becomes Nothing after its last entry is removed.
    ''' </summary>
    Public Sub DeleteBatchGpsSerieMeting(ByVal GpsSM As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement,
                                         ByVal blnDataChange As Boolean)
        If Not GpsSM Is Nothing Then

            ' Nu het object opzoeken.
            Dim newarr() As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement

            Dim tmpArr() As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement = BatchGpsSeriesMeasurements()

            Dim sub1 As EvraNo.B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement

            'Nu door de array lopen en alle items in nieuwe array zetten
            For Each sub1 In tmpArr
                ' Only this exact instance is skipped; every other measurement is copied over.
                If Not sub1 Is GpsSM Then
                    ' Nieuwe array verlengen en zetten
                    If newarr Is Nothing Then
                        ReDim newarr(0)
                    Else
                        ReDim Preserve newarr(UBound(newarr) + 1)
                    End If
                    newarr(UBound(newarr)) = sub1
                End If
            Next

            'Nu dus de oude array vervangen voor de nieuwe
            BatchGpsSeriesMeasurements = newarr

            'Arrays nog valideren
            If Not BatchGpsSeriesMeasurements Is Nothing Then
                If BatchGpsSeriesMeasurements.Length = 0 Then
                    'Lengte = 0: leeg!
                    BatchGpsSeriesMeasurements = Nothing
                End If
            End If
            ' The changed flag is raised only on request and only if it is still clear.
            If Not Global.[Shared].SharedState.blnCurrentDataChanged And blnDataChange Then
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If

    End Sub


End Class
End Namespace

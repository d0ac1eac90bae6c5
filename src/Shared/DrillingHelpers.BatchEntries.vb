Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers

#Region "Fields"
#Region "Sorting of Entries"

    ''' <summary>
    ''' Renumbers the batch drillings 1, 2, 3… in the order the collection enumerates them, so after
    ''' a removal the IDs are contiguous again. An ID read before this call may name a different
    ''' entry afterwards. A Nothing collection is left untouched.
    ''' </summary>
    Sub RebuildSIKB1000BatchIDs(ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm)
        Dim i As Integer
        i = 1

        If Not BatchForm.BatchDrillings Is Nothing Then
            For Each Element As B2B6DataProjectSIKB1000BatchFormBatchDrilling In BatchForm.BatchDrillings
                Element.ID = i
                i = i + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Looks up a level by ID. ID 0 takes the first list entry instead of searching, so the list
    ''' must hold at least one entry in that case. When nothing matches, or the list is Nothing, the
    ''' freshly constructed empty level is returned rather than Nothing, so callers cannot test the
    ''' result against Nothing to detect a miss.
    ''' </summary>
    Function FindSIKB1000BatchLevel(ByVal ID As Integer, ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm) As B2B6DataProjectSIKB1000BatchFormBatchLevelList
        Dim result As New B2B6DataProjectSIKB1000BatchFormBatchLevelList

        If Not BatchForm.BatchLevelLists Is Nothing Then
            If ID <> 0 Then
                For Each Element As B2B6DataProjectSIKB1000BatchFormBatchLevelList In BatchForm.BatchLevelLists
                    If Element.ID = ID Then
                        result = Element
                        ' Exit For keeps the first match if two entries share an ID, for example
                        ' before RebuildSIKB1000BatchLevelIDs has run.
                        Exit For
                    End If
                Next
            Else
                result = BatchForm.BatchLevelLists(0)
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns the highest level ID, or 0 for a Nothing or empty list, so adding 1 gives an unused
    ''' ID. For IDs 1, 4, 2 the result is 4, not the count 3.
    ''' </summary>
    Function GetBatchMaxLevelID(ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm) As Integer
        Dim i As Integer = 0

        If Not BatchForm.BatchLevelLists Is Nothing Then
            For Each Element As B2B6DataProjectSIKB1000BatchFormBatchLevelList In BatchForm.BatchLevelLists
                If Element.ID > i Then
                    i = Element.ID
                End If
            Next
        End If

        Return i
    End Function

    ''' <summary>
    ''' Compacts level-list IDs to 1..n in list order, after which GetBatchMaxLevelID equals the
    ''' entry count.
    ''' </summary>
    Sub RebuildSIKB1000BatchLevelIDs(ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm)
        Dim i As Integer
        i = 1

        If Not BatchForm.BatchLevelLists Is Nothing Then
            For Each Element As B2B6DataProjectSIKB1000BatchFormBatchLevelList In BatchForm.BatchLevelLists
                Element.ID = i
                i = i + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Follows the same lookup rules as FindSIKB1000BatchLevel: ID 0 takes the first measurement,
    ''' and a miss yields a new empty measurement that is not attached to the batch.
    ''' </summary>
    Function FindSIKB1000BatchVolumeMeasurement(ByVal ID As Integer, ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm) As B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement
        Dim result As New B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement

        If Not BatchForm.BatchVolumeMeasurements Is Nothing Then
            If Not ID = 0 Then
                For Each Element As B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement In BatchForm.BatchVolumeMeasurements
                    If Element.ID = ID Then
                        result = Element
                        Exit For
                    End If
                Next
            Else
                result = BatchForm.BatchVolumeMeasurements(0)
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns the highest volume-measurement ID, or 0 when there are none, as the base for the
    ''' next ID.
    ''' </summary>
    Function GetSIKB1000BatchVolumeMeasurementMaxID(ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm) As Integer
        Dim ID As Integer = 0

        If Not BatchForm.BatchVolumeMeasurements Is Nothing Then
            For Each Element As B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement In BatchForm.BatchVolumeMeasurements
                If Element.ID > ID Then
                    ID = Element.ID
                End If
            Next
        End If

        Return ID
    End Function

    ''' <summary>
    ''' Compacts volume-measurement IDs to 1..n in list order.
    ''' </summary>
    Sub RebuildSIKB1000BatchVolumeMeasurementIDs(ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm)
        Dim i As Integer
        i = 1

        If Not BatchForm.BatchVolumeMeasurements Is Nothing Then
            For Each Element As B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement In BatchForm.BatchVolumeMeasurements
                Element.ID = i
                i = i + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' GPS series lookup with the same rules: ID 0 means the first entry, and a miss returns a new
    ''' unattached instance.
    ''' </summary>
    Function FindSIKB1000BatchGpsSeriesMeasurement(ByVal ID As Integer, ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm) As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement
        Dim result As New B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement

        If Not BatchForm.BatchGpsSeriesMeasurements Is Nothing Then
            If ID <> 0 Then
                For Each Element As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement In BatchForm.BatchGpsSeriesMeasurements
                    If Element.ID = ID Then
                        result = Element
                        Exit For
                    End If
                Next
            Else
                result = BatchForm.BatchGpsSeriesMeasurements(0)
            End If
        End If

        Return result
    End Function

    Function GetBatchGpsSeriesMeasurementMaxID(ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm) As Integer
        ' There is no initializer, but an Integer local starts at 0 in Visual Basic, so an empty
        ' or Nothing list yields 0 like the other max-ID helpers.
        Dim i As Integer

        If Not BatchForm.BatchGpsSeriesMeasurements Is Nothing Then
            For Each Element As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement In BatchForm.BatchGpsSeriesMeasurements
                If Element.ID > i Then
                    i = Element.ID
                End If
            Next
        End If

        Return i
    End Function

    ''' <summary>
    ''' Compacts GPS series measurement IDs to 1..n in list order.
    ''' </summary>
    Sub RebuildBatchGpsSeriesMeasurementIDs(ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm)
        Dim i As Integer
        i = 1

        If Not BatchForm.BatchGpsSeriesMeasurements Is Nothing Then
            For Each Element As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement In BatchForm.BatchGpsSeriesMeasurements
                Element.ID = i
                i = i + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Brings a batch form up to date after one of its links (drilling, level list, volume
    ''' measurement or GPS series) was removed: each of the four link lists is numbered 1..n again,
    ''' so ID 0 lookups and the next free ID see no gaps.
    ''' </summary>
    Sub UpdateBatchForm(ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm)
        RebuildSIKB1000BatchIDs(BatchForm)
        RebuildSIKB1000BatchLevelIDs(BatchForm)
        RebuildSIKB1000BatchVolumeMeasurementIDs(BatchForm)
        RebuildBatchGpsSeriesMeasurementIDs(BatchForm)
    End Sub

    ''' <summary>
    ''' When the batch has no Tools, a new instance is returned without being assigned to
    ''' BatchForm.Tools, so changes made to it are not kept in the batch.
    ''' </summary>
    Function GetBatchTools(ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm) As B2B6DataProjectSIKB1000BatchFormTools
        Dim tools As B2B6DataProjectSIKB1000BatchFormTools

        If BatchForm.Tools Is Nothing Then
            tools = New B2B6DataProjectSIKB1000BatchFormTools
        Else
            tools = BatchForm.Tools
        End If

        Return tools
    End Function

    ''' <summary>
    ''' Returns False when a sample with this name already exists and True otherwise, including when
    ''' Samples is Nothing, so True means the name is still free.
    ''' </summary>
    Function IsSampleNameFree(ByVal SampleName As String, ByVal BatchForm As B2B6DataProjectSIKB1000BatchForm) As Boolean
        Dim f As Boolean = True

        If Not BatchForm.Samples Is Nothing Then
            For Each Element As B2B6DataProjectSIKB1000BatchFormSample In BatchForm.Samples
                If Element.SampleName = SampleName Then
                    f = False
                    Exit For
                End If
            Next
        End If

        Return f
    End Function

    ''' <summary>
    ''' Resolves the batch material. The form definition's Material is used when it is not Nothing
    ''' and differs from the decoded comparison value; otherwise the plan's Material is used. For
    ''' example, a definition Material that is Nothing, or equal to that value, falls through to
    ''' plan.Material.
    ''' </summary>
    Function GetSIKB1000BatchDesign(ByVal Batch As B2B6DataProjectSIKB1000Batch) As String
        Dim result As String = Global.Resources.CharTable.Decrypt(1261222980)
        Dim plan As B2B6DataProjectSIKB1000BatchPlan
        Dim form As B2B6DataProjectSIKB1000BatchForm
        Dim definition As B2B6DataProjectSIKB1000BatchFormDefinition

        ' The plan, form and definition are all fetched before the checks, so the plan is ready as
        ' the fallback on every branch.
        plan = GetOrCreatePlan(Batch)
        form = GetOrCreateForm(Batch)
        definition = GetOrCreateDefinition(form)

        If Not definition Is Nothing Then
            If Not definition.Material Is Nothing Then
                If Not definition.Material = Global.Resources.CharTable.Decrypt(1261222980) Then
                    result = definition.Material
                Else
                    result = plan.Material
                End If
            Else
                result = plan.Material
            End If
        Else
            result = plan.Material
        End If

        Return result
    End Function

    ''' <summary>
    ''' Uses the same precedence as GetSIKB1000BatchDesign, for VolumeSituation, compared against a
    ''' StringDecoder2 value.
    ''' </summary>
    Function GetSIKB1000BatchVolumeSituation(ByVal Batch As B2B6DataProjectSIKB1000Batch) As String
        Dim result As String = Global.Resources.StringDecoder2.Decode(1261222983)
        Dim plan As B2B6DataProjectSIKB1000BatchPlan
        Dim form As B2B6DataProjectSIKB1000BatchForm
        Dim definition As B2B6DataProjectSIKB1000BatchFormDefinition

        plan = GetOrCreatePlan(Batch)
        form = GetOrCreateForm(Batch)
        definition = GetOrCreateDefinition(form)

        If Not definition Is Nothing Then
            If Not definition.VolumeSituation Is Nothing Then
                If Not definition.VolumeSituation = Global.Resources.StringDecoder2.Decode(1261222983) Then
                    result = definition.VolumeSituation
                Else
                    result = plan.VolumeSituation
                End If
            Else
                result = plan.VolumeSituation
            End If
        Else
            result = plan.VolumeSituation
        End If

        Return result
    End Function

    ''' <summary>
    ''' Uses the same precedence for Protocol: the definition wins unless it is Nothing or equal to
    ''' the decoded value, and then the plan's Protocol is returned.
    ''' </summary>
    Function GetSIKB1000BatchProtocol(ByVal Batch As B2B6DataProjectSIKB1000Batch) As String
        Dim result As String = StringDecoder3.DecodeString(490695052)
        Dim plan As B2B6DataProjectSIKB1000BatchPlan
        Dim form As B2B6DataProjectSIKB1000BatchForm
        Dim definition As B2B6DataProjectSIKB1000BatchFormDefinition

        plan = GetOrCreatePlan(Batch)
        form = GetOrCreateForm(Batch)
        definition = GetOrCreateDefinition(form)

        If Not definition Is Nothing Then
            If Not definition.Protocol Is Nothing Then
                If Not definition.Protocol = StringDecoder3.DecodeString(490695052) Then
                    result = definition.Protocol
                Else
                    result = plan.Protocol
                End If
            Else
                result = plan.Protocol
            End If
        Else
            result = plan.Protocol
        End If

        Return result
    End Function

    ''' <summary>
    ''' Uses the same precedence for Method, compared against the value from StringDecoder.
    ''' </summary>
    Function GetSIKB1000BatchMethod(ByVal Batch As B2B6DataProjectSIKB1000Batch) As String
        Dim result As String = StringDecoder.Decode(490695054)
        Dim plan As B2B6DataProjectSIKB1000BatchPlan
        Dim form As B2B6DataProjectSIKB1000BatchForm
        Dim definition As B2B6DataProjectSIKB1000BatchFormDefinition

        plan = GetOrCreatePlan(Batch)
        form = GetOrCreateForm(Batch)
        definition = GetOrCreateDefinition(form)

        If Not definition Is Nothing Then
            If Not definition.Method Is Nothing Then
                If Not definition.Method = StringDecoder.Decode(490695054) Then
                    result = definition.Method
                Else
                    result = plan.Method
                End If
            Else
                result = plan.Method
            End If
        Else
            result = plan.Method
        End If

        Return result
    End Function

    ''' <summary>
    ''' The status the batch form keeps for its sieve test (D95Status), empty when the form has no
    ''' sieve test yet; frm5 shows the drillings and admixtures as ready by it.
    ''' </summary>
    Function GetBatchProgressStatus(ByVal Batch As B2B6DataProjectSIKB1000Batch) As String
        Return GetOrCreateSieveTest(GetOrCreateForm(Batch)).D95Status
    End Function

    ''' <summary>
    ''' Returns the number of activities, or 0 for Nothing, by counting them without reading their
    ''' IDs. For example, three activities give 3 whatever their IDs are.
    ''' </summary>
    Function GetSIKB1000BatchPlanActivityMaxID(ByVal Plan As B2B6DataProjectSIKB1000BatchPlan) As Integer
        Dim ID As Integer = 0

        If Not Plan.Activities Is Nothing Then
            For Each Element As B2B6DataProjectSIKB1000BatchPlanActivity In Plan.Activities
                ID = ID + 1
            Next
        End If

        Return ID
    End Function

    ''' <summary>
    ''' Searches the project's drillings linearly by ID. Unlike the batch lookups there is no ID 0
    ''' shortcut, and a miss returns a new drilling that is not in the project.
    ''' </summary>
    Function FindSIKB2000Drilling(ByVal ID As Integer, ByVal Project As B2B6DataProject) As B2B6DataProjectSIKB2000Drilling
        Dim result As New B2B6DataProjectSIKB2000Drilling

        If Not Project.SIKB2000Drillings Is Nothing Then
            For Each Element As B2B6DataProjectSIKB2000Drilling In Project.SIKB2000Drillings
                If Element.ID = ID Then
                    result = Element
                    Exit For
                End If
            Next
        End If

        Return result
    End Function

    'Add a new Drilling with a free Drilling Name to the Project
    'Returns the Drilling ID of the new Drilling
    Function GetFreeDrillingName(ByVal DrillingName As String, ByVal Project As B2B6DataProject) As Integer
        'Drilling ID of the new Drilling
        Dim DrillingID As Integer = 0

        ' Counter for the uniqueness suffix. Attempt 1 uses the first decoded suffix, and attempts
        ' 2, 3… use a second decoded value followed by the counter.
        Dim i As Integer

        Dim nameSuffix As String

        Dim NewDrilling As New B2B6DataProjectSIKB2000Drilling

        'Get the Drilling ID for the Drilling
        If Project.SIKB2000Drillings Is Nothing Then
            DrillingID = 1
        Else
            ' The new ID is one above the current maximum, so it cannot collide with an existing
            ' drilling ID; a maximum of 7 gives 8.
            DrillingID = GetMaximumDrillingId(Project) + 1
        End If
        ' The ID is set before the name checks because NewDrilling itself is passed to
        ' IsDrillingNameUnique together with each candidate name.
        NewDrilling.ID = DrillingID

        ' If the last two characters of the name equal the decoded two-character value, they are
        ' replaced with the new ID. The length check keeps Mid's start position at 1 or more. For
        ' example, a five-character name with ID 12 becomes its first three characters followed by
        ' "12".
        If Len(DrillingName) >= 2 AndAlso Mid(DrillingName, Len(DrillingName) - 1, 2) = Global.Resources.CharTable.Decrypt(1261223865) Then
            DrillingName = Mid(DrillingName, 1, Len(DrillingName) - 2) & CStr(DrillingID)
        End If

        NewDrilling.DrillingName = DrillingName

        'Test if the Drilling Name is already in use
        i = 1
        nameSuffix = StringDecoder2.DecodeString(490695055)
        ' Keeps trying candidates until IsDrillingNameUnique accepts DrillingName plus the current
        ' suffix. The base name is not changed inside the loop.
        Do While Not IsDrillingNameUnique(DrillingName & nameSuffix, NewDrilling, Project)
            i = i + 1
            nameSuffix = StringDecoder2.DecodeString(490695330) & i.ToString
        Loop

        'Add the Drilling
        NewDrilling.DrillingName = DrillingName & nameSuffix
        ' Only the final unique name is stored before the drilling is added. The result is the ID,
        ' not the name, so callers look the drilling up by ID, for example with
        ' FindSIKB2000Drilling, to read the name it got.
        Project.AddSIKB2000Drilling(NewDrilling, False)

        Return DrillingID
    End Function

#End Region

#End Region

End Module
End Namespace

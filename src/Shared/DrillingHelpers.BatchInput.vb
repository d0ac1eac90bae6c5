Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers

    Private Function ComposeCaption(ByVal name As String, ByVal unit As String, Optional ByVal includeSuffix As Boolean = False) As String
        Dim caption As String = (StringDecoder3.DecodeString(490695052) &
                    If((includeSuffix AndAlso (((unit = StringDecoder2.DecodeString(490695055)) Or (unit = StringDecoder.Decode(490695074))) Or (unit = StringDecoder.Decode(490695067)))), StringDecryptor.DecodeString(1261223888), ""))
        Return caption & name & StringDecoder2.DecodeString(490694949) & unit
    End Function

    ''' <summary>
    ''' Returns True when the batch status equals one decoded value or is any value that
    ''' IsPlaceholderValue matches; ValidateBatchInput uses this for its final drilling check.
    ''' </summary>
    Public Function IsStatusAccepted(ByVal batch As B2B6DataProjectSIKB1000Batch) As Boolean
        Dim flag As Boolean = False
        Dim status As String = GetSIKB1000BatchVolumeSituation(batch)
        If ((status = StringDecryptor.DecodeString(1261223891)) Or IsPlaceholderValue(status)) Then
            flag = True
        End If
        Return flag
    End Function

    ''' <summary>
    ''' True when the value equals any of three decoded strings; all three comparisons run because
    ''' Or does not short-circuit.
    ''' </summary>
    Public Function IsPlaceholderValue(ByVal value As String) As Boolean
        Dim flag As Boolean = False
        If ((value = Global.Resources.StringDecoder.GetString(1261223831)) Or (value = Global.Resources.StringDecoder3.GetString(1261223343)) Or (value = Global.Resources.StringDecoder3.GetString(1261223808))) Then
            flag = True
        End If
        Return flag
    End Function

    ''' <summary>
    ''' Runs the checks in a fixed order, and once one fails the flag stays False and the later
    ''' checks are skipped. The text boxes must be filled before CreateResultLabels runs, because
    ''' the labels are computed from them. The 19-slot box array holds the grab count in slot 0 and
    ''' six three-box rows in slots 1 to 18, while the 28-slot label array holds the computed
    ''' results.
    ''' </summary>
    Public Function ValidateBatchInput(ByVal batch As B2B6DataProjectSIKB1000Batch) As Boolean
        Dim flag As Boolean = False
        Dim labels As Label()
        Dim textBoxes As TextBox()
        Dim batchPlan As B2B6DataProjectSIKB1000BatchPlan
        Dim unit As String
        Dim batchForm As B2B6DataProjectSIKB1000BatchForm
        textBoxes = New TextBox(18) {}
        labels = New Label(27) {}
        textBoxes = FillSubSectionTextBoxes(batch, textBoxes)
        labels = CreateResultLabels(batch, textBoxes, labels)
        batchForm = GetOrCreateForm(batch)
        batchPlan = GetOrCreatePlan(batch)
        unit = GetSIKB1000BatchMethod(batch)
        flag = True
        ' ParseDateSafe returning DateTime.MinValue is treated as a missing or unparsable time, so
        ' both start and end times are required.
        If (flag AndAlso (ParseDateSafe(batchForm.StartTime) = DateTime.MinValue)) Then
            flag = False
        End If
        If (flag AndAlso (ParseDateSafe(batchForm.EndTime) = DateTime.MinValue)) Then
            flag = False
        End If
        ' The filled-row minimum is waived when GetSIKB1000BatchMethod returns a method that IsSupportedUnit
        ' accepts.
        If (flag AndAlso ((CountFilledRows(textBoxes) < 1) And Not IsSupportedUnit(unit))) Then
            flag = False
        End If
        ' At least 12 grabbings are required; slot 0 holds the grab count chosen in
        ' FillSubSectionTextBoxes.
        If (flag AndAlso (ParseIntegerSafe(textBoxes(0).Text) < 12)) Then
            flag = False
        End If
        ' Label 27 needs a value of at least 1, and this check is also waived for a supported
        ' unit.
        If (flag AndAlso ((ParseIntegerSafe(labels(27).Text) < 1) And Not IsSupportedUnit(unit))) Then
            flag = False
        End If
        If (flag AndAlso (CountSamples(batchForm) < 1)) Then
            flag = False
        End If
        If (flag AndAlso (CountBarcodeSamples(batchForm) < 1)) Then
            flag = False
        End If
        If (flag AndAlso (CountPendingActivities(batchPlan) > 0)) Then
            flag = False
        End If
        ' A batch with no drillings is rejected only when its status counts as accepted.
        If (flag AndAlso ((CountBatchDrillings(batchForm) = 0) And IsStatusAccepted(batch))) Then
            flag = False
        End If
        Return flag
    End Function

    ''' <summary>
    ''' Replaces every slot with a new TextBox, then writes the sub-sections into consecutive
    ''' three-box rows. Sub-section k uses slots 3k-2, 3k-1 and 3k, so the second sub-section fills
    ''' 4, 5 and 6.
    ''' </summary>
    Public Function FillSubSectionTextBoxes(ByVal batch As B2B6DataProjectSIKB1000Batch, ByVal textBoxes As TextBox()) As TextBox()
        For index As Integer = 0 To UBound(textBoxes, 1)
            textBoxes(index) = New TextBox
        Next
        Dim count As Integer = 0
        Dim batchPlan As B2B6DataProjectSIKB1000BatchPlan = GetOrCreatePlan(batch)
        Dim batchForm As B2B6DataProjectSIKB1000BatchForm = GetOrCreateForm(batch)
        Dim batchType As String = GetSIKB1000BatchProtocol(batch)
        If (batchForm.BatchSubSections IsNot Nothing) Then
            For Each subSection As B2B6DataProjectSIKB1000BatchFormBatchSubSection In batchForm.BatchSubSections
                count += 1
                If (count > 6) Then
                    Exit For
                End If
                textBoxes((count * 3) - 2).Text = ExtractIdentifier(subSection.AverageHeight)
                textBoxes((count * 3) - 1).Text = ExtractSegment(subSection.AverageHeight, -1)
                textBoxes((count * 3) - 0).Text = subSection.SurfaceArea
            Next subSection
        End If
        ' The grab-count mode selects the source for slot 0: a decoded constant for 0, the plan
        ' value for 1, and the user-defined form value for 2 or 4. Any other mode leaves slot 0 as
        ' it was.
        If (GetGrabbingCount(batch) = 0) Then
            textBoxes(0).Text = StringDecryptor.DecodeString(1261222979)
        End If
        If (GetGrabbingCount(batch) = 1) Then
            textBoxes(0).Text = batchPlan.NumberOfGrabbings
        End If
        If (GetGrabbingCount(batch) = 2) Then
            textBoxes(0).Text = batchForm.UserDefinedNumberOfGrabbings
        End If
        If (GetGrabbingCount(batch) = 4) Then
            textBoxes(0).Text = batchForm.UserDefinedNumberOfGrabbings
        End If
        Return textBoxes
    End Function

    ''' <summary>
    ''' Labels are created only when the first slot is empty, so an array that already holds labels
    ''' is reused. Each step reads results written by earlier steps, so their order matters; for
    ''' example, SetTotalArea sums the row results that FillRowResults writes.
    ''' </summary>
    Public Function CreateResultLabels(ByVal batch As B2B6DataProjectSIKB1000Batch, ByVal textBoxes As TextBox(), ByVal labels As Label()) As Label()
        Dim batchType As String
        If (labels(0) Is Nothing) Then
            For index As Integer = 0 To UBound(labels, 1)
                labels(index) = New Label
            Next
        End If
        batchType = GetSIKB1000BatchProtocol(batch)
        ResetLabelTexts(labels)
        labels = SumAverageHeights(textBoxes, labels)
        labels = FillRowResults(textBoxes, labels)
        labels = SetTotalArea(labels)
        labels = CalculateBatchRows(batchType, textBoxes, labels)
        labels = SumGrabbingTotals(labels)
        labels = FillGrabbingCounts(batchType, textBoxes, labels)
        labels = ResetResultLabels(labels)
        labels = UpdateBatchLabels(batch, textBoxes, labels)
        labels = RenderRows(batchType, textBoxes, labels)
        Return labels
    End Function

    ''' <summary>
    ''' Walks the rows from slot 1 in steps of 3 and stops at the first row whose three boxes all
    ''' equal their decoded values. The count is the number of rows before that one, from 0 to 6.
    ''' </summary>
    Public Function CountFilledRows(ByVal textBoxes As TextBox()) As Integer
        Dim count As Integer = 0
        Dim index As Integer = 1
        Do While (index <= 18)
            If Not (((textBoxes(index).Text <> StringDecoder2.DecodeString(490695055)) Or (textBoxes((index + 1)).Text <> Global.Resources.StringDecoder.GetString(1261222976))) Or (textBoxes((index + 2)).Text <> StringDecoder.Decode(490695054))) Then
                Exit Do
            End If
            count += 1
            index += 3
        Loop
        Return count
    End Function

    ''' <summary>
    ''' Adds the third box of each row (slots 3, 6, …, 18) and writes the sum to label 0, swapping
    ''' one decoded result text for another.
    ''' </summary>
    Public Function SumAverageHeights(ByVal textBoxes As TextBox(), ByVal labels As Label()) As Label()
        Dim total As Double = 0
        For index As Integer = 3 To 18 Step 3
            total += ParseNumber(textBoxes(index).Text, -1)
        Next
        labels(0).Text = CStr(total)
        If (labels(0).Text = StringDecoder.Decode(490695067)) Then
            labels(0).Text = StringDecoder2.DecodeString(490695055)
        End If
        Return labels
    End Function

    ''' <summary>
    ''' Only rows below CountFilledRows are visited, and rows past that count are not written here.
    ''' Row r comes from box index 3r-2, so index 4 gives row 2, and its result goes to label 4r-3
    ''' (labels 1, 5, 9, …, 21).
    ''' </summary>
    Public Function FillRowResults(ByVal textBoxes As TextBox(), ByVal labels As Label()) As Label()
        Dim factor As Double
        Dim surface As Double
        Dim rowCount As Integer = CountFilledRows(textBoxes)
        For index As Integer = 1 To ((rowCount * 3) - 2) Step 3
            Dim row As Integer = CInt((index + 2) / 3)
            factor = 0
            surface = 0
            If (HasMatchingEntry(row, textBoxes) And HasMissingValue(row, textBoxes)) Then
                If ((textBoxes(index).Text <> StringDecoder3.DecodeString(490695052)) Or (textBoxes((index + 1)).Text <> Global.Resources.StringDecoder3.GetString(1261222982))) Then
                    ' The factor is parsed from the first two boxes of the row, joined between two
                    ' decoded parts.
                    factor = ParseNumber(JoinParts(StringDecoder3.DecodeString(490695052), textBoxes(index).Text, textBoxes((index + 1)).Text, StringDecoder.Decode(490695054)), -1)
                End If
                If (textBoxes((index + 2)).Text <> Global.Resources.StringDecoder.GetString(1261222976)) Then
                    surface = ParseNumber(textBoxes((index + 2)).Text, -1)
                End If
                Dim value As Double = factor * surface
                ' Results below 100 go through ParseNumber with 1 and larger ones with 0; for
                ' example, a factor of 2.5 and a surface of 30 give 75, which takes the first
                ' branch.
                labels(((row * 4) - 3)).Text = If(value < 100, CStr(ParseNumber(CStr(value), 1)), CStr(ParseNumber(CStr(value), 0)))
            Else
                labels(((row * 4) - 3)).Text = StringDecoder2.DecodeString(490695055)
            End If
        Next
        Return labels
    End Function

    ''' <summary>
    ''' Adds the six row results in labels 1, 5, 9, 13, 17 and 21 into label 25, using the same
    ''' below-100 split as the row results. It must run after FillRowResults.
    ''' </summary>
    Public Function SetTotalArea(ByVal labels As Label()) As Label()
        Dim total As Double = 0
        For index As Integer = 1 To 21 Step 4
            total += ParseNumber(labels(index).Text, -1)
        Next
        labels(25).Text = If(total < 100, CStr(ParseNumber(CStr(total), 1)), CStr(ParseNumber(CStr(total), 0)))
        If (labels(25).Text = Global.Resources.StringDecoder2.Decode(1261222979)) Then
            labels(25).Text = StringDecoder.Decode(490695054)
        End If
        Return labels
    End Function

    ''' <summary>
    ''' Returns part divided by whole times 100 only when both parse to values above zero; for
    ''' example, 30 and 120 give "25". Otherwise it returns a decoded fallback, so a zero whole
    ''' never reaches the division.
    ''' </summary>
    Public Function CalculatePercentage(ByVal part As String, ByVal whole As String) As String
        Dim result As String = ""
        If ((ParseNumber(part, -1) > 0) And (ParseNumber(whole, -1) > 0)) Then
            result = CStr(ParseNumber(part, -1) / ParseNumber(whole, -1) * 100)
        Else
            result = StringDecryptor.DecodeString(1261222979)
        End If
        Return result
    End Function

End Module
End Namespace

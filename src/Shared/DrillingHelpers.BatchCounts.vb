Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    ''' Maps the input to a number, then derives the label as 3 × fraction / 10. Four fixed strings
    ''' map straight to 0, 10, 16 and 40. Any other text goes through ParseIntegerSafe. So the label
    ''' is a whole number written as text, for example 40 gives "12". One computed value is swapped
    ''' back to the starting default.
    ''' </summary>
    Public Function ResolveSieveLabel(ByVal sieveValue As String) As String
        Dim result As String = Resources.StringDecoder2.Decode(1261222983)
        Dim fraction As Integer
        Dim roundedValue As Integer

        If sieveValue = Resources.CharTable.Decrypt(1261222980) Then
            fraction = 0
        ElseIf sieveValue = StringDecoder2.DecodeString(490695567) Then
            fraction = 10
        ElseIf sieveValue = Resources.StringDecoder2.Decode(1261223863) Then
            fraction = 16
        ElseIf sieveValue = Resources.StringDecoder3.GetString(1261223813) Then
            fraction = 40
        Else
            ' Only inputs that match none of the four fixed strings reach this line, so a numeric
            ' string such as "20" is used as its own fraction.
            fraction = ParseIntegerSafe(sieveValue)
        End If

        ' In Visual Basic "/" is floating-point division. Fraction 16 gives 48 / 10 = 4.8 before
        ' RoundUpToWhole, and 10 gives exactly 3.0. CInt then turns the result into the integer
        ' label.
        roundedValue = CInt(RoundUpToWhole(3 * fraction / 10))
        result = CStr(roundedValue)
        If result = StringDecoder.Decode(490695067) Then
            result = Resources.StringDecoder2.Decode(1261222983)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Counts the barcode samples whose TransportedToLab is not equal to one fixed string. A
    ''' Nothing sample or a Nothing BarcodeSamples list gives 0 instead of an error.
    ''' </summary>
    Public Function CountPendingBarcodeSamples(ByVal sample As B2B6DataProjectSIKB1000BatchFormSample) As Integer
        Dim result As Integer = 0

        If Not sample Is Nothing Then
            If Not sample.BarcodeSamples Is Nothing Then
                For Each barcodeSample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample In sample.BarcodeSamples
                    ' Any other value counts as pending, including Nothing and an empty string.
                    If Not (barcodeSample.TransportedToLab = Resources.CharTable.Decrypt(1261222980)) Then
                        result = result + 1
                    End If
                Next
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Counts the barcode samples whose TransportedToLab equals one fixed string. A Nothing sample
    ''' or list gives 0.
    ''' </summary>
    Public Function CountTransportedBarcodeSamples(ByVal sample As B2B6DataProjectSIKB1000BatchFormSample) As Integer
        Dim result As Integer = 0

        If Not sample Is Nothing Then
            If Not sample.BarcodeSamples Is Nothing Then
                For Each barcodeSample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample In sample.BarcodeSamples
                    If barcodeSample.TransportedToLab = Resources.StringDecoder2.Decode(1261222983) Then
                        result = result + 1
                    End If
                Next
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Builds one long text by appending, for each row, a separator string and then a
    ''' ComposeCaption(caption, value, flag) result. It shows that text in a modal frm0Info window.
    ''' The wait cursor stays up until the dialog has been closed.
    ''' </summary>
    Public Sub ShowBatchSummary(ByVal batch As B2B6DataProjectSIKB1000Batch)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim strPrint As String
        Dim controls(27) As Label
        Dim controlValues(18) As TextBox
        Dim blnAccepted As Boolean
        Dim blnColor As Boolean = True

        ' The plan and the form are fetched once here. All the count helpers below then read these
        ' same two objects.
        Dim batchPlan As B2B6DataProjectSIKB1000BatchPlan = GetOrCreatePlan(batch)
        Dim batchForm As B2B6DataProjectSIKB1000BatchForm = GetOrCreateForm(batch)

        Dim SampleSieveTest As B2B6DataProjectSIKB1000BatchFormSieveTest

        Dim sampleTotal As Integer

        Dim batchMethod As String = GetSIKB1000BatchMethod(batch)
        ' The array is reassigned from the return value, so the filled boxes are what
        ' CreateResultLabels and CountFilledRows see later.
        controlValues = FillSubSectionTextBoxes(batch, controlValues)
        controls = CreateResultLabels(batch, controlValues, controls)
        SampleSieveTest = GetOrCreateSieveTest(batchForm)
#Region "Collecting the general values"

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        sampleTotal = 0

        strPrint = Resources.StringDecoder2.Decode(1261222983)
        strPrint = strPrint & StringDecoder3.DecodeString(490695271)

        ' The batch name is appended as plain text, without going through ComposeCaption.
        strPrint = strPrint & Resources.CharTable.Decrypt(1261223825) & batch.BatchName

        ' The start time is formatted once to compare it with a fixed string. If it differs, it is
        ' formatted again with a second format. Otherwise a fallback text is shown in its place.
        strPrint = strPrint & StringDecoder2.DecodeString(490695117) & ComposeCaption(Resources.StringDecoder2.Decode(1261223862), If(FormatCompactDate(ParseDateSafe(batchForm.StartTime), StringDecoder3.DecodeString(490695156)) <> StringDecoder2.DecodeString(490695055), FormatCompactDate(ParseDateSafe(batchForm.StartTime), StringDecryptor.DecodeString(1261223128)), StringDecoder3.DecodeString(490695142)), True)

        strPrint = strPrint & Resources.StringDecoder3.GetString(1261223038) & ComposeCaption(StringDecoder.Decode(490695256), If(FormatCompactDate(ParseDateSafe(batchForm.EndTime), StringDecoder2.DecodeString(490694675)) <> Resources.StringDecoder3.GetString(1261222982), FormatCompactDate(ParseDateSafe(batchForm.EndTime), Resources.StringDecoder.GetString(1261223412)), StringDecoder2.DecodeString(490694915)), True)

        ' The flag for the next row depends on IsSupportedUnit applied to the value from GetSIKB1000BatchMethod.
        blnColor = Not IsSupportedUnit(batchMethod)
        ' If CountFilledRows returns 0, a fixed text is shown instead of the digit.
        strPrint = strPrint & Resources.StringDecoder3.GetString(1261223038) & ComposeCaption(StringDecoder.Decode(490695259), If(CountFilledRows(controlValues) = 0, Resources.StringDecoder3.GetString(1261223005), CStr(CountFilledRows(controlValues))), blnColor)

        ' total number of grabbings
        sampleTotal = SumGrabbings(batchForm)
        ' sampleTotal is reused as scratch for every count below. Each row reads it right after it
        ' is assigned. A total of 0 or less shows fallback text instead of a number.
        strPrint = strPrint & StringDecoder.Decode(490695109) & ComposeCaption(Resources.CharTable.Decrypt(1261223824), If(sampleTotal > 0, CStr(sampleTotal), StringDecoder3.DecodeString(490695142)), True)

        ' total number of drillings
        blnColor = Not IsSupportedUnit(batchMethod)
        sampleTotal = SumDrillings(batchForm)
        strPrint = strPrint & Resources.StringDecoder3.GetString(1261223038) & ComposeCaption(StringDecoder.Decode(490695258), If(sampleTotal > 0, CStr(sampleTotal), StringDecryptor.DecodeString(1261223109)), blnColor)

        strPrint = strPrint & StringDecoder3.DecodeString(490695073) & ComposeCaption(Resources.StringDecoder.GetString(1261223818), If(Not (SampleSieveTest.MassFractionGT8mm = StringDecoder.Decode(490695054)) Or _
            Not (SampleSieveTest.MassFractionGT16mm = StringDecoder.Decode(490695054)) Or _
            Not (SampleSieveTest.MassFractionGT40mm = StringDecoder2.DecodeString(490695055)) And _
            Not (SampleSieveTest.MassSieveSample = StringDecoder2.DecodeString(490695055)), Resources.CharTable.Decrypt(1261223827), Resources.StringDecoder2.Decode(1261223857)), False)

        ' Any GrabbingVerificationPerformed value other than the one compared string, Nothing
        ' included, selects the second text.
        strPrint = strPrint & StringDecoder2.DecodeString(490695117) & ComposeCaption(Resources.StringDecoder2.Decode(1261223856), If(batchForm.GrabbingVerificationPerformed = StringDecryptor.DecodeString(1261222982), StringDecoder3.DecodeString(490695270), StringDecoder.Decode(490695489)), False)

        ' total number of samples
        sampleTotal = CountSamples(batchForm)
        strPrint = strPrint & Resources.StringDecoder.GetString(1261222929) & ComposeCaption(StringDecoder2.DecodeString(490695260), CStr(sampleTotal), True)

        sampleTotal = CountBarcodeSamples(batchForm)
        strPrint = strPrint & Resources.CharTable.Decrypt(1261223031) & ComposeCaption(StringDecryptor.DecodeString(1261223894), CStr(sampleTotal), True)

        ' This row's flag comes from the batch status, not from a fixed value.
        blnAccepted = IsStatusAccepted(batch)
        sampleTotal = CountBatchDrillings(batchForm)
        strPrint = strPrint & Resources.CharTable.Decrypt(1261223031) & ComposeCaption(StringDecryptor.DecodeString(1261223889), CStr(sampleTotal), blnAccepted)

        sampleTotal = CountBatchLevelLists(batchForm)
        strPrint = strPrint & Resources.StringDecoder2.Decode(1261222927) & ComposeCaption(Resources.StringDecoder3.GetString(1261223809), CStr(sampleTotal), False)

        sampleTotal = CountVolumeMeasurements(batchForm)
        strPrint = strPrint & StringDecoder3.DecodeString(490695073) & ComposeCaption(Resources.StringDecoder.GetString(1261223829), CStr(sampleTotal), False)

        sampleTotal = CountActivities(batchPlan)
        strPrint = strPrint & StringDecoder.Decode(490695109) & ComposeCaption(Resources.CharTable.Decrypt(1261223826), CStr(sampleTotal), False)

        sampleTotal = CountFinishedActivities(batchPlan)
        strPrint = strPrint & StringDecoder2.DecodeString(490695117) & ComposeCaption(Resources.StringDecoder2.Decode(1261223859), CStr(sampleTotal), False)

        sampleTotal = CountPendingActivities(batchPlan)
        ' The caption itself depends on the count. When there are no pending activities, it begins
        ' with the same string that CountPendingActivities matches on. A fixed suffix is appended
        ' before ComposeCaption is called.
        strPrint = strPrint & StringDecryptor.DecodeString(1261222925) & ComposeCaption(If(sampleTotal > 0, Resources.StringDecoder3.GetString(1261223119), Resources.StringDecoder.GetString(1261222976)) & StringDecoder.Decode(490695252), CStr(sampleTotal), False)

        sampleTotal = CountActiveActivities(batchPlan)
        strPrint = strPrint & StringDecoder2.DecodeString(490695117) & ComposeCaption(Resources.StringDecoder2.Decode(1261223858), CStr(sampleTotal), False)

        ' Closing string appended after the last row, so the dialog text ends with it.
        strPrint = strPrint & StringDecoder2.DecodeString(490695263)
#End Region

        ' Using disposes the form once ShowDialog returns.
        Using print As New frm0Info
            print.Text = StringDecoder.Decode(490695255)
            print.blnAutoscroll = True
            print.intFontsize = 9
            print.strInfoText = strPrint

            print.ShowDialog()
        End Using

        ' Runs only after the user closes the dialog, because ShowDialog blocks until then.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Adds up CalculatedNumberOfGrabbings over all subsections, each parsed by ParseIntegerSafe.
    ''' For example "3" and "2" give 5. A Nothing collection gives 0, but batchForm itself must not
    ''' be Nothing.
    ''' </summary>
    Public Function SumGrabbings(ByVal batchForm As B2B6DataProjectSIKB1000BatchForm) As Integer
        Dim totalGrabbings As Integer = 0

        If Not batchForm.BatchSubSections Is Nothing Then
            For Each bs As B2B6DataProjectSIKB1000BatchFormBatchSubSection In batchForm.BatchSubSections
                totalGrabbings = totalGrabbings + ParseIntegerSafe(bs.CalculatedNumberOfGrabbings)
            Next
        End If

        Return totalGrabbings
    End Function
    ''' <summary>
    ''' Same summation as SumGrabbings, but over CalculatedNumberOfDrillings. For example "4", "1"
    ''' and "0" give 5.
    ''' </summary>
    Public Function SumDrillings(ByVal batchForm As B2B6DataProjectSIKB1000BatchForm) As Integer
        Dim totalDrillings As Integer = 0

        If Not batchForm.BatchSubSections Is Nothing Then
            For Each bs As B2B6DataProjectSIKB1000BatchFormBatchSubSection In batchForm.BatchSubSections
                totalDrillings = totalDrillings + ParseIntegerSafe(bs.CalculatedNumberOfDrillings)
            Next
        End If
        Return totalDrillings
    End Function

    ''' <summary>
    ''' Counts by enumerating, so it needs only For Each support from Samples. A Nothing list gives
    ''' 0.
    ''' </summary>
    Public Function CountSamples(ByVal batchForm As B2B6DataProjectSIKB1000BatchForm) As Integer
        Dim result As Integer = 0

        If Not batchForm.Samples Is Nothing Then
            For Each sample As B2B6DataProjectSIKB1000BatchFormSample In batchForm.Samples
                result += 1
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Nested count over every sample's barcode samples. A sample with a Nothing list adds nothing.
    ''' For example, lists of 3, Nothing and 2 give 5.
    ''' </summary>
    Public Function CountBarcodeSamples(ByVal batchForm As B2B6DataProjectSIKB1000BatchForm) As Integer
        Dim result As Integer = 0

        If Not batchForm.Samples Is Nothing Then

            For Each sample As B2B6DataProjectSIKB1000BatchFormSample In batchForm.Samples

                If Not sample.BarcodeSamples Is Nothing Then

                    For Each simpledrilling As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample In sample.BarcodeSamples
                        result = result + 1
                    Next
                End If
            Next

        End If

        Return result
    End Function

    ''' <summary>
    ''' Plain count of BatchDrillings, with Nothing treated as 0. This is the number of entries,
    ''' unlike SumDrillings, which adds up the per-subsection figures.
    ''' </summary>
    Public Function CountBatchDrillings(ByVal batchForm As B2B6DataProjectSIKB1000BatchForm) As Integer
        Dim result As Integer = 0

        If Not batchForm.BatchDrillings Is Nothing Then
            For Each batchDrilling As B2B6DataProjectSIKB1000BatchFormBatchDrilling In batchForm.BatchDrillings
                result = result + 1
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Plain count of BatchLevelLists, with Nothing treated as 0.
    ''' </summary>
    Public Function CountBatchLevelLists(ByVal batchForm As B2B6DataProjectSIKB1000BatchForm) As Integer
        Dim result As Integer = 0

        If Not batchForm.BatchLevelLists Is Nothing Then
            For Each blol As B2B6DataProjectSIKB1000BatchFormBatchLevelList In batchForm.BatchLevelLists
                result = result + 1
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Plain count of BatchVolumeMeasurements, with Nothing treated as 0.
    ''' </summary>
    Public Function CountVolumeMeasurements(ByVal batchForm As B2B6DataProjectSIKB1000BatchForm) As Integer
        Dim result As Integer = 0

        If Not batchForm.BatchVolumeMeasurements Is Nothing Then
            For Each batchVolumes As B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement In batchForm.BatchVolumeMeasurements
                result = result + 1
            Next
        End If

        Return result
    End Function


    ''' <summary>
    ''' Counts all activities whatever their status. An activity that matches none of the three
    ''' status strings below appears only in this total.
    ''' </summary>
    Public Function CountActivities(ByVal batchPlan As B2B6DataProjectSIKB1000BatchPlan) As Integer
        Dim result As Integer = 0

        If Not batchPlan.Activities Is Nothing Then
            For Each activity As B2B6DataProjectSIKB1000BatchPlanActivity In batchPlan.Activities
                result = result + 1
            Next
        End If

        Return result
    End Function


    ''' <summary>
    ''' Counts the activities whose ActivityStatus equals one fixed string. A Nothing list gives 0.
    ''' batchPlan itself must not be Nothing.
    ''' </summary>
    Public Function CountFinishedActivities(ByVal batchPlan As B2B6DataProjectSIKB1000BatchPlan) As Integer

        Dim result As Integer = 0

        If Not batchPlan.Activities Is Nothing Then
            For Each bs As B2B6DataProjectSIKB1000BatchPlanActivity In batchPlan.Activities
                If bs.ActivityStatus = Resources.StringDecoder3.GetString(1261223449) Then
                    result = result + 1
                End If

            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Counts the activities whose ActivityStatus equals one fixed string. ShowBatchSummary uses
    ''' that same string as its caption when the count is 0.
    ''' </summary>
    Public Function CountPendingActivities(ByVal batchPlan As B2B6DataProjectSIKB1000BatchPlan) As Integer

        Dim result As Integer = 0

        If Not batchPlan.Activities Is Nothing Then
            For Each bs As B2B6DataProjectSIKB1000BatchPlanActivity In batchPlan.Activities
                If bs.ActivityStatus = Resources.StringDecoder.GetString(1261222976) Then

                    result = result + 1
                End If


            Next
        End If


        Return result
    End Function
    ''' <summary>
    ''' Counts the activities whose ActivityStatus equals one fixed string, and reports 0 when
    ''' Activities is Nothing.
    ''' </summary>
    Public Function CountActiveActivities(ByVal batchPlan As B2B6DataProjectSIKB1000BatchPlan) As Integer

        Dim result As Integer = 0

        If Not batchPlan.Activities Is Nothing Then

            For Each bs As B2B6DataProjectSIKB1000BatchPlanActivity In batchPlan.Activities
                If bs.ActivityStatus = Resources.CharTable.Decrypt(1261223837) Then

                    result = result + 1
                End If
            Next
        End If

        Return result
    End Function
End Module
End Namespace

Imports System.Windows.Forms
Namespace [Shared]
    Partial Module DrillingHelpers
        ''' <summary>
        ''' Fills the third label of each row (index row*4-1) for the batch codes matched below and
        ''' returns the same labels array. Each row owns four labels starting at row*4-3, and three
        ''' text boxes at row*3-2 onward. Labels 25, 26 and 27 hold values shared by all rows.
        ''' </summary>
        Public Function CalculateBatchRows(ByVal batchCode As String, ByVal textBoxes() As System.Windows.Forms.TextBox, ByVal labels() As System.Windows.Forms.Label) As Windows.Forms.Label()
            ' Every loop below runs only over rows 1 to rowCount, so labels of rows after the last
            ' filled row keep their text.
            Dim rowCount As Integer = CountFilledRows(textBoxes)
            Dim rowValue, rowFactor As Integer
            Dim shares() As Double
            Dim total As Integer
            Dim available, assigned, remainder, target, increment As Integer
            Dim percentage, limitValue, currentValue As Double

            ' Or and And here do not short-circuit, so every decoder call and every helper in the
            ' row conditions is evaluated each time.
            If batchCode = Resources.StringDecoder.GetString(1261223326) Or batchCode = Resources.StringDecoder3.GetString(1261223811) Or batchCode = Resources.StringDecoder3.GetString(1261223810) Or batchCode = Resources.StringDecoder3.GetString(1261223821) Then
                For row As Integer = 1 To rowCount
                    rowValue = CalculateRowValue(batchCode, row, textBoxes, labels)
                    rowFactor = CalculateFactor(batchCode, row, textBoxes)
                    If rowValue > 0 And rowFactor > 0 Then
                        If HasMatchingEntry(row, textBoxes) = True And HasMissingValue(row, textBoxes) = True Then
                            ' For example, a rowValue of 7 and a rowFactor of 2 give 3.5, which is
                            ' passed through RoundUpToWhole before display.
                            labels(row * 4 - 1).Text = CStr(RoundUpToWhole(rowValue / rowFactor))
                        Else
                            labels(row * 4 - 1).Text = Resources.StringDecoder2.Decode(1261222983)
                        End If
                    Else
                        labels(row * 4 - 1).Text = Resources.StringDecoder.GetString(1261222976)
                    End If
                Next
            End If

            If batchCode = [Shared].StringDecoder3.DecodeString(490695579) Or batchCode = Resources.StringDecoder2.Decode(1261223869) Or batchCode = Resources.StringDecoder2.Decode(1261223549) Or _
            batchCode = Resources.StringDecoder2.Decode(1261223868) Then
                ' total is assigned only inside the two branches below. Any other code in this
                ' group leaves shares at one element and total at 0.
                ReDim shares(0)
                If batchCode = Resources.StringDecoder3.GetString(1261223934) Then
                    ' Matrizen
                    ReDim shares(6)
                    total = 6
                End If
                If batchCode = Resources.StringDecoder2.Decode(1261223549) Or _
                        batchCode = Resources.CharTable.Decrypt(1261223414) Or _
                        batchCode = Resources.CharTable.Decrypt(1261223836) Then
                    ReDim shares(12)
                    total = 12
                End If
                For row As Integer = 1 To rowCount
                    If HasMatchingEntry(row, textBoxes) = True And HasMissingValue(row, textBoxes) = True Then
                        labels(row * 4 - 1).Text = [Shared].StringDecoder3.DecodeString(490695069)
                    Else
                        labels(row * 4 - 1).Text = Resources.CharTable.Decrypt(1261222980)
                    End If
                Next
                ' available is the count left after one unit per row. With total 12 and 3 rows it
                ' is 9, and each row's share of it is added to the label reset above.
                available = total - rowCount
                For row As Integer = 1 To rowCount
                    If HasMatchingEntry(row, textBoxes) = True And HasMissingValue(row, textBoxes) = True Then
                        ' The row's percentage comes from its first label measured against
                        ' labels(25). A parse failure gives -1.
                        percentage = ParseNumber(CalculatePercentage(labels(row * 4 - 3).Text, labels(25).Text), -1)
                        increment = CInt(ExtractIdentifier(CStr(percentage / 100 * available)))
                        ' shares(row) keeps a Double built from a decoded prefix, the separator
                        ' SharedState.Rds and a segment of the same product string. The remainder
                        ' loop ranks rows by this value.
                        shares(row) = CDbl(Resources.CharTable.Decrypt(1261222986) & SharedState.Rds & ExtractSegment(CStr(percentage / 100 * available), -1))
                        labels(row * 4 - 1).Text = CStr(ParseNumber(labels(row * 4 - 1).Text, 0) + increment)
                    Else
                        labels(row * 4 - 1).Text = StringDecryptor.DecodeString(1261222979)
                    End If
                Next
                ' This sums only rows that pass both checks, so rows set to the fallback text do
                ' not count toward assigned.
                assigned = 0
                For row As Integer = 1 To rowCount
                    If HasMatchingEntry(row, textBoxes) = True And HasMissingValue(row, textBoxes) = True Then
                        assigned = assigned + CInt(labels(row * 4 - 1).Text)
                    End If
                Next
                ' remainder is how many units are still missing from total after the per-row
                ' increments.
                remainder = total - assigned
                If rowCount > 1 Then
                    ' Each pass gives one unit to a chosen row and lowers remainder by one. The
                    ' loop stops when remainder reaches exactly zero.
                    Do While remainder <> 0
                        target = 1
                        If rowCount >= 2 Then
                            For row As Integer = 1 To rowCount - 1
                                ' target ends as the last row whose share exceeds the share of the
                                ' row just before it. With shares 0.2, 0.7, 0.5 it is row 2, and
                                ' if none qualifies it stays 1.
                                If shares(row + 1) > shares(row) Then target = row + 1
                            Next
                            If HasMatchingEntry(target, textBoxes) = True And HasMissingValue(target, textBoxes) = True Then
                                labels(target * 4 - 1).Text = CStr(CInt(labels(target * 4 - 1).Text) + 1)
                            Else
                                labels(target * 4 - 1).Text = [Shared].StringDecoder3.DecodeString(490695052)
                            End If
                            remainder = remainder - 1
                            ' Zeroing the chosen share makes a later pass pick a different row,
                            ' unless every remaining share is zero, in which case row 1 is picked.
                            shares(target) = 0
                        End If
                    Loop
                End If
                If batchCode = Resources.StringDecoder3.GetString(1261223934) Then
                    For row As Integer = 1 To rowCount
                        limitValue = ParseNumber(JoinParts(Resources.StringDecoder.GetString(1261222976), textBoxes(row * 3 - 2).Text, textBoxes(row * 3 - 1).Text, Resources.StringDecoder3.GetString(1261222982)), -1)
                        currentValue = ParseNumber(labels(row * 4 - 1).Text, -1)
                        ' The limit is parsed from the row's first two text boxes joined with
                        ' decoded parts. When it is 1 or less, the row's count is doubled, for
                        ' example 3 becomes 6.
                        If limitValue <= 1 Then labels(row * 4 - 1).Text = CStr(2 * currentValue)
                    Next
                End If
            End If
            Return labels
        End Function

        ''' <summary>
        ''' Sums the third label of up to six rows (indices 3, 7, 11, 15, 19 and 23) into
        ''' labels(27). Unparsable labels add -1 each.
        ''' </summary>
        Public Function SumGrabbingTotals(ByVal labels() As System.Windows.Forms.Label) As Windows.Forms.Label()
            '
            ' Aktualisiert die Gesamtsumme
            '
            Dim total As Double

            total = 0
            For i As Integer = 3 To 23 Step 4
                total = total + ParseNumber(labels(i).Text, -1)
            Next
            ' The total is passed through ExtractIdentifier. A result equal to the decoded value
            ' checked next is replaced by a different decoded text.
            labels(27).Text = ExtractIdentifier(CStr(total))
            If labels(27).Text = Resources.StringDecoder.GetString(1261223003) Then
                labels(27).Text = Resources.StringDecoder2.Decode(1261222983)
            End If
            Return labels
        End Function

        ''' <summary>
        ''' Writes each row's CalculateRowValue result into its second label (index row*4-2). Rows
        ''' with a non-positive value, or that fail either entry check, get decoded placeholder text
        ''' instead.
        ''' </summary>
        Public Function FillGrabbingCounts(ByVal batchCode As String, ByVal textBoxes() As System.Windows.Forms.TextBox, ByVal labels() As System.Windows.Forms.Label) As Windows.Forms.Label()
            Dim rowCount, rowValue As Integer
            rowCount = CountFilledRows(textBoxes)
            For row As Integer = 1 To rowCount
                rowValue = CalculateRowValue(batchCode, row, textBoxes, labels)
                If rowValue > 0 Then
                    If HasMatchingEntry(row, textBoxes) = True And HasMissingValue(row, textBoxes) = True Then
                        labels(row * 4 - 2).Text = CStr(rowValue)
                    Else
                        labels(row * 4 - 2).Text = [Shared].StringDecoder.Decode(490695054)
                    End If
                Else
                    labels(row * 4 - 2).Text = Resources.StringDecoder2.Decode(1261222983)
                End If
            Next
            Return labels
        End Function

        ''' <summary>
        ''' Spreads a target count over the filled rows by percentage and adds each share to the
        ''' row's second label. It then copies that label into the third label for factor-1 rows and
        ''' refreshes the total in labels(27).
        ''' </summary>
        Public Function UpdateBatchLabels(ByVal batch As EvraNo.B2B6DataProjectSIKB1000Batch, ByVal textBoxes() As System.Windows.Forms.TextBox, ByVal labels() As System.Windows.Forms.Label) As Windows.Forms.Label()
            Dim plan As EvraNo.B2B6DataProjectSIKB1000BatchPlan
            Dim batchCode As String
            Dim grabbings, pageCount, deduction, mode, rowCount, target, sum, selected As Integer
            Dim shares() As Integer
            Dim percentage As Double

            plan = GetOrCreatePlan(batch)
            ' The returned form is not used here. The call runs for its effect on batch.
            GetOrCreateForm(batch)
            batchCode = GetSIKB1000BatchProtocol(batch)
            ' grabbings becomes -1 when the plan's NumberOfGrabbings equals the decoded value.
            grabbings = If(plan.NumberOfGrabbings <> Resources.StringDecoder3.GetString(1261222982), CInt(plan.NumberOfGrabbings), -1)
            If grabbings = -1 Then
                ' The protocol's description then gives the number of grabs, unless it is the
                ' blank value.
                grabbings = If(GetDescription(batchCode) = Resources.CharTable.Decrypt(1261222980), -1, CInt(GetDescription(batchCode)))
            End If
            ' A page count equal to the decoded value counts as 0. Other non-numeric text makes
            ' CInt throw.
            pageCount = If(textBoxes(0).Text <> Resources.StringDecoder.GetString(1261222976), CInt(textBoxes(0).Text), 0)
            deduction = If(labels(26).Text <> Resources.CharTable.Decrypt(1261222980), CInt(labels(26).Text), 0)
            mode = GetGrabbingCount(batch)
            rowCount = CountFilledRows(textBoxes)

            ' Any mode other than 1 or 2 leaves target at 0, so no shares are added.
            If mode = 0 Then target = 0
            If mode = 1 Then target = grabbings - deduction
            If mode = 2 Then target = pageCount - deduction

            If target > 0 Then
                If rowCount > 0 Then
                    ReDim shares(rowCount)
                    For row As Integer = 1 To rowCount
                        percentage = ParseNumber(CalculatePercentage(labels(row * 4 - 3).Text, labels(25).Text), -1)
                        ' For example, a target of 10 with three rows at 33.3, 33.3 and 33.4
                        ' percent gives 3, 3 and 3, a sum of 9.
                        shares(row) = CInt(RoundHalfUp(percentage / 100 * target, 0))
                    Next
                    sum = 0
                    For row As Integer = 1 To rowCount
                        sum = sum + shares(row)
                    Next
                    ' The whole rounding gap goes to one row, so the shares sum to target.
                    If rowCount > 1 Then
                        If sum <> target Then
                            selected = 1
                            For row As Integer = 1 To rowCount - 1
                                ' selected is the last row whose first label is smaller than the
                                ' previous row's. In the example above, row 2 is not below row 1,
                                ' and row 3 is not below row 2, so row 1 gets the extra unit and
                                ' the sum becomes 10.
                                If ParseNumber(labels((row + 1) * 4 - 3).Text, -1) < ParseNumber(labels(row * 4 - 3).Text, -1) Then selected = row + 1
                            Next
                            shares(selected) = shares(selected) + target - sum
                        End If
                    End If
                    For row As Integer = 1 To rowCount
                        ' The share is added to the label's current number, so repeated calls
                        ' accumulate. A label equal to the decoded value is first replaced by a
                        ' decoded default.
                        labels(row * 4 - 2).Text = CStr(CInt(If(labels(row * 4 - 2).Text <> Resources.StringDecoder.GetString(1261222976), labels(row * 4 - 2).Text, StringDecryptor.DecodeString(1261222978))) + shares(row))
                    Next
                End If
            End If

            ' This copy runs even when target is 0, so factor-1 rows always mirror their second
            ' label.
            For row As Integer = 1 To rowCount
                If CalculateFactor(batchCode, row, textBoxes) = 1 Then
                    labels(row * 4 - 1).Text = labels(row * 4 - 2).Text
                End If
            Next
            ' The total is refreshed on the same label array, which is modified in place and then
            ' returned.
            SumGrabbingTotals(labels)
            Return labels
        End Function
    End Module
End Namespace

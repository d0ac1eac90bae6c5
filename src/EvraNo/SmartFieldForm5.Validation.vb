Namespace EvraNo
Partial Public Class SmartFieldForm5
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs a fixed chain of checks, each wrapped in If blnReturn, so the first failing check shows
    ''' one exclamation message box titled with SharedState.strDialogTitle, moves focus to a control
    ''' and clears the flag, and every later block is then skipped. Several blocks run only when
    ''' _batchForm.GrabbingsCalculationMethod equals a particular text, and some also require
    ''' StatusLabel to be hidden. The function returns True only if every applicable check passed.
    ''' </summary>
    Private Function ValidateInputs() As Boolean
        ' Starts True. Every check below only ever sets it to False, never back to True.
        Dim blnReturn As Boolean = True
        Dim intGroup As Integer
        Dim intRow As Integer
        Dim intIndex As Integer
        Dim intPair As Integer
        Dim intCode As Integer

        ' a completed group of codes needs its preceding group to be filled in
        If blnReturn Then
            ' intGroup takes 4, 7, 10, 13 and 16. Each pass looks at the three boxes intGroup to
            ' intGroup+2 and at the three boxes just before them; for example, intGroup = 7 tests
            ' boxes 7–9 against boxes 4–6. Boxes 1–3 are only ever tested as the predecessor of
            ' group 4, and box 18 (16 + 2) is the highest index reached.
            For intGroup = 4 To 16 Step 3
                ' The current group counts as started when any one of its three boxes differs from
                ' the text it is compared with.
                If _grabbingTextBoxes(intGroup).Text <> [Shared].StringDecoder3.DecodeString(490695052) Or _
                    _grabbingTextBoxes(intGroup + 1).Text <> [Shared].StringDecoder3.DecodeString(490695052) Or _
                    _grabbingTextBoxes(intGroup + 2).Text <> [Shared].StringDecoder.Decode(490695054) Then

                    ' The preceding group fails only when all three of its boxes equal their
                    ' compared texts at once.
                    If _grabbingTextBoxes(intGroup - 3).Text = Resources.StringDecoder2.Decode(1261222983) And _
                        _grabbingTextBoxes(intGroup - 2).Text = Resources.StringDecoder3.GetString(1261222982) And _
                        _grabbingTextBoxes(intGroup - 1).Text = [Shared].StringDecoder2.DecodeString(490695055) Then

                        ' Both divisions are exact for every intGroup in the loop, so CInt just
                        ' turns the result into group numbers. For intGroup = 7, (7 + 2) / 3 = 3
                        ' and (7 − 1) / 3 = 2, so the message names group 3 and the group 2 before
                        ' it.
                        MsgBox([Shared].StringDecoder.Decode(490695571) & GetResourceText(CInt((intGroup + 2) / 3)) & _
                            [Shared].StringDecoder2.DecodeString(490694780) & GetResourceText(CInt((intGroup - 1) / 3)) & _
                            [Shared].StringDecryptor.DecodeString(1261223351), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                        ' Focus goes to the first box of the preceding group (index intGroup − 3),
                        ' because that is the group that must be filled in.
                        _grabbingTextBoxes(intGroup - 3).Focus()
                        blnReturn = False
                        ' Leaving the loop here keeps the user to a single message, for the first
                        ' gap found.
                        Exit For
                    End If
                End If
            Next
        End If

        If blnReturn Then
            ' The row-order check applies to only one calculation method. For any other method
            ' this block does nothing.
            If _batchForm.GrabbingsCalculationMethod = Resources.StringDecoder3.GetString(1261223002) Then
                ' The array is declared with an upper bound of 6, giving indexes 0 to 6. Index 0
                ' is left unused so that row numbers 1–6 match the indexes. Each row is five box
                ' texts joined together, so a row matches a comparison text only as a whole
                ' string.
                Dim strRows(6) As String
                ' Row 1 is built from the 18/17/16 FieldTextBoxes plus TwelfthTextBox and
                ' SixthTextBox. The rows below step down by three FieldTextBoxes each time, until
                ' row 6 uses FieldTextBox3/2/1 with SeventhTextBox and FirstTextBox.
                strRows(1) = FieldTextBox18.Text & FieldTextBox17.Text & FieldTextBox16.Text & TwelfthTextBox.Text & SixthTextBox.Text
                strRows(2) = FieldTextBox15.Text & FieldTextBox14.Text & FieldTextBox13.Text & EleventhTextBox.Text & FifthTextBox.Text
                strRows(3) = FieldTextBox12.Text & FieldTextBox11.Text & FieldTextBox10.Text & TenthTextBox.Text & FourthTextBox.Text
                strRows(4) = FieldTextBox9.Text & FieldTextBox8.Text & FieldTextBox7.Text & NinthTextBox.Text & ThirdTextBox.Text
                strRows(5) = FieldTextBox6.Text & FieldTextBox5.Text & FieldTextBox4.Text & EighthTextBox.Text & SecondTextBox.Text
                strRows(6) = FieldTextBox3.Text & FieldTextBox2.Text & FieldTextBox1.Text & SeventhTextBox.Text & FirstTextBox.Text

                ' Each row from 2 to 6 is compared with the row just before it. For example,
                ' intRow = 3 fails when strRows(2) equals the first text and strRows(3) does not
                ' equal the second.
                For intRow = 2 To 6
                    If strRows(intRow - 1) = Resources.StringDecoder.GetString(1261222976) And _
                        Not strRows(intRow) = Resources.CharTable.Decrypt(1261222980) Then

                        ' GetResourceText(intRow) and GetResourceText(intRow − 1) put the
                        ' offending row and its preceding row into the message.
                        MsgBox(Resources.StringDecoder.GetString(1261223493) & GetResourceText(intRow) & _
                            [Shared].StringDecryptor.DecodeString(1261223350) & GetResourceText(intRow - 1) & _
                            [Shared].StringDecryptor.DecodeString(1261223351), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                        ' (intRow − 1) * 3 − 2 gives the first grabbing box of the preceding row's
                        ' group. intRow = 2 gives index 1, and intRow = 6 gives index 13.
                        _grabbingTextBoxes((intRow - 1) * 3 - 2).Focus()
                        blnReturn = False
                        Exit For
                    End If
                Next
            End If
        End If

        If blnReturn Then
            ' intIndex takes 1, 4, 7, 10, 13 and 16, covering six groups of three boxes, indexes 1
            ' to 18.
            For intIndex = 1 To 16 Step 3
                ' In VB, And binds tighter than Or, so this condition has two alternative cases.
                ' The first fails a group when its first two boxes are not both at their compared
                ' texts while its third box equals a text. The second fails it when the first two
                ' boxes equal their texts while the third box differs.
                If (_grabbingTextBoxes(intIndex).Text <> Resources.StringDecoder.GetString(1261222976) Or _
                    _grabbingTextBoxes(intIndex + 1).Text <> Resources.CharTable.Decrypt(1261222980)) And _
                    _grabbingTextBoxes(intIndex + 2).Text = [Shared].StringDecoder3.DecodeString(490695052) Or _
                    _grabbingTextBoxes(intIndex).Text = Resources.StringDecoder.GetString(1261222976) And _
                    _grabbingTextBoxes(intIndex + 1).Text = [Shared].StringDecryptor.DecodeString(1261222979) And _
                    _grabbingTextBoxes(intIndex + 2).Text <> [Shared].StringDecoder2.DecodeString(490695055) Then

                    ' CInt((intIndex + 2) / 3) turns the box index into a group number: 1 gives 1,
                    ' 4 gives 2, and 16 gives 6.
                    MsgBox([Shared].StringDecoder2.DecodeString(490694783) & GetResourceText(CInt((intIndex + 2) / 3)) & _
                        [Shared].StringDecoder2.DecodeString(490694782), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)

                    ' Focus goes to the first of the three boxes, tested in order, whose text
                    ' equals its compared text. If none of them matches, focus is left where it
                    ' was, but the check still fails.
                    If _grabbingTextBoxes(intIndex).Text = Resources.StringDecoder2.Decode(1261222983) Then
                        _grabbingTextBoxes(intIndex).Focus()
                    ElseIf _grabbingTextBoxes(intIndex + 1).Text = Resources.StringDecoder2.Decode(1261222983) Then
                        _grabbingTextBoxes(intIndex + 1).Focus()
                    ElseIf _grabbingTextBoxes(intIndex + 2).Text = [Shared].StringDecoder.Decode(490695054) Then
                        _grabbingTextBoxes(intIndex + 2).Focus()
                    End If
                    blnReturn = False
                    Exit For
                End If
            Next
        End If

        If blnReturn Then
            ' These six independent checks run only for this calculation method. They pair
            ' FieldTextBox16/13/10/7/4/1 with TwelfthTextBox down to SeventhTextBox, one pair per
            ' row, starting from row 1.
            If _batchForm.GrabbingsCalculationMethod = [Shared].StringDecoder3.DecodeString(490695576) Then
                ' VB's And evaluates every operand. The leading blnReturn term is what stops a
                ' later pair from raising a second message once an earlier pair has failed.
                If blnReturn And FieldTextBox16.Text <> Resources.StringDecoder.GetString(1261222976) And TwelfthTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055) Then
                    MsgBox([Shared].StringDecryptor.DecodeString(1261223345), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    ' Focus goes to the row's Twelfth–Seventh box, the box whose text triggered
                    ' the failure.
                    TwelfthTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn And FieldTextBox13.Text <> Resources.StringDecoder2.Decode(1261222983) And EleventhTextBox.Text = Resources.StringDecoder3.GetString(1261222982) Then
                    MsgBox(Resources.StringDecoder.GetString(1261223492), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    EleventhTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn And FieldTextBox10.Text <> [Shared].StringDecoder.Decode(490695054) And TenthTextBox.Text = Resources.CharTable.Decrypt(1261222980) Then
                    MsgBox(Resources.StringDecoder2.Decode(1261223504), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    TenthTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn And FieldTextBox7.Text <> [Shared].StringDecryptor.DecodeString(1261222979) And NinthTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052) Then
                    MsgBox([Shared].StringDecoder.Decode(490695570), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    NinthTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn And FieldTextBox4.Text <> Resources.StringDecoder.GetString(1261222976) And EighthTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055) Then
                    MsgBox([Shared].StringDecryptor.DecodeString(1261223344), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    EighthTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn And FieldTextBox1.Text <> Resources.StringDecoder2.Decode(1261222983) And SeventhTextBox.Text = Resources.StringDecoder3.GetString(1261222982) Then
                    MsgBox(Resources.StringDecoder.GetString(1261223495), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    SeventhTextBox.Focus()
                    blnReturn = False
                End If
            End If
        End If

        If blnReturn Then
            ' This uses the same method value as the block above but applies only while
            ' StatusLabel is hidden. It repeats the row-by-row pairing against SixthTextBox down
            ' to FirstTextBox.
            If _batchForm.GrabbingsCalculationMethod = [Shared].StringDecoder3.DecodeString(490695576) And Not StatusLabel.Visible Then
                If blnReturn And FieldTextBox16.Text <> Resources.CharTable.Decrypt(1261222980) And SixthTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979) Then
                    MsgBox(Resources.StringDecoder3.GetString(1261223503), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    ' As above, focus moves to the box in the pair that holds the failing text.
                    SixthTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn And FieldTextBox13.Text <> [Shared].StringDecoder3.DecodeString(490695052) And FifthTextBox.Text = Resources.StringDecoder.GetString(1261222976) Then
                    MsgBox(Resources.CharTable.Decrypt(1261223496), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FifthTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn And FieldTextBox10.Text <> [Shared].StringDecoder2.DecodeString(490695055) And FourthTextBox.Text = Resources.StringDecoder2.Decode(1261222983) Then
                    MsgBox([Shared].StringDecoder3.DecodeString(490695578), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FourthTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn And FieldTextBox7.Text <> Resources.StringDecoder3.GetString(1261222982) And ThirdTextBox.Text = [Shared].StringDecoder.Decode(490695054) Then
                    MsgBox([Shared].StringDecoder2.DecodeString(490694777), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    ThirdTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn And FieldTextBox4.Text <> Resources.CharTable.Decrypt(1261222980) And SecondTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979) Then
                    MsgBox(Resources.StringDecoder3.GetString(1261223502), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    SecondTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn And FieldTextBox1.Text <> [Shared].StringDecoder3.DecodeString(490695052) And FirstTextBox.Text = Resources.StringDecoder.GetString(1261222976) Then
                    MsgBox(Resources.CharTable.Decrypt(1261223499), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FirstTextBox.Focus()
                    blnReturn = False
                End If
            End If
        End If

        If blnReturn Then
            ' For this other calculation method, each of TwelfthTextBox down to SeventhTextBox is
            ' paired with the FieldLabel of the same row: 68, 58, 48, 38, 28 and 18.
            If _batchForm.GrabbingsCalculationMethod = [Shared].StringDecoder.Decode(490695091) Then
                If blnReturn And TwelfthTextBox.Text <> Resources.CharTable.Decrypt(1261222980) And FieldLabel68.Text = [Shared].StringDecryptor.DecodeString(1261222979) Then
                    ' This reuses the message text used at the SixthTextBox check in the
                    ' StatusLabel-hidden block above.
                    MsgBox(Resources.StringDecoder3.GetString(1261223503), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    ' Focus goes to a FieldTextBox instead of the label, since a label cannot take
                    ' input. Here that is FieldTextBox18, the first box of row 1.
                    FieldTextBox18.Focus()
                    blnReturn = False
                End If
                If blnReturn And EleventhTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) And FieldLabel58.Text = Resources.StringDecoder.GetString(1261222976) Then
                    MsgBox(Resources.CharTable.Decrypt(1261223496), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FieldTextBox15.Focus()
                    blnReturn = False
                End If
                If blnReturn And TenthTextBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) And FieldLabel48.Text = Resources.StringDecoder2.Decode(1261222983) Then
                    MsgBox([Shared].StringDecoder3.DecodeString(490695578), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FieldTextBox12.Focus()
                    blnReturn = False
                End If
                If blnReturn And NinthTextBox.Text <> Resources.StringDecoder3.GetString(1261222982) And FieldLabel38.Text = [Shared].StringDecoder.Decode(490695054) Then
                    MsgBox([Shared].StringDecoder2.DecodeString(490694777), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FieldTextBox9.Focus()
                    blnReturn = False
                End If
                If blnReturn And EighthTextBox.Text <> Resources.CharTable.Decrypt(1261222980) And FieldLabel28.Text = [Shared].StringDecryptor.DecodeString(1261222979) Then
                    MsgBox(Resources.StringDecoder3.GetString(1261223502), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FieldTextBox9.Focus()
                    blnReturn = False
                End If
                If blnReturn And SeventhTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) And FieldLabel18.Text = Resources.StringDecoder.GetString(1261222976) Then
                    MsgBox(Resources.CharTable.Decrypt(1261223499), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FieldTextBox3.Focus()
                    blnReturn = False
                End If
            End If
        End If

        If blnReturn Then
            ' This is the same FieldLabel pairing as the block above, now against SixthTextBox
            ' down to FirstTextBox, and it runs only while StatusLabel is hidden.
            If _batchForm.GrabbingsCalculationMethod = [Shared].StringDecoder.Decode(490695091) And Not StatusLabel.Visible Then
                If blnReturn And SixthTextBox.Text <> Resources.StringDecoder2.Decode(1261222983) And FieldLabel68.Text = Resources.StringDecoder3.GetString(1261222982) Then
                    MsgBox(Resources.StringDecoder.GetString(1261223494), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    ' Focus goes to FieldTextBox18, the first input box of the row whose
                    ' FieldLabel68 failed.
                    FieldTextBox18.Focus()
                    blnReturn = False
                End If
                If blnReturn And FifthTextBox.Text <> [Shared].StringDecoder.Decode(490695054) And FieldLabel58.Text = Resources.CharTable.Decrypt(1261222980) Then
                    MsgBox(Resources.StringDecoder2.Decode(1261223507), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FieldTextBox15.Focus()
                    blnReturn = False
                End If
                If blnReturn And FourthTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) And FieldLabel48.Text = [Shared].StringDecoder3.DecodeString(490695052) Then
                    MsgBox([Shared].StringDecoder.Decode(490695597), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FieldTextBox12.Focus()
                    blnReturn = False
                End If
                If blnReturn And ThirdTextBox.Text <> Resources.StringDecoder.GetString(1261222976) And FieldLabel38.Text = [Shared].StringDecoder2.DecodeString(490695055) Then
                    MsgBox([Shared].StringDecryptor.DecodeString(1261223347), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FieldTextBox9.Focus()
                    blnReturn = False
                End If
                If blnReturn And SecondTextBox.Text <> Resources.StringDecoder2.Decode(1261222983) And FieldLabel28.Text = Resources.StringDecoder3.GetString(1261222982) Then
                    MsgBox(Resources.StringDecoder.GetString(1261223489), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FieldTextBox9.Focus()
                    blnReturn = False
                End If
                If blnReturn And FirstTextBox.Text <> [Shared].StringDecoder.Decode(490695054) And FieldLabel18.Text = Resources.CharTable.Decrypt(1261222980) Then
                    MsgBox(Resources.StringDecoder2.Decode(1261223506), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    FieldTextBox3.Focus()
                    blnReturn = False
                End If
            End If
        End If

        ' check the allowed code combinations per group
        If blnReturn Then
            ' Each group's first two boxes are tested against three forbidden combinations of
            ' texts. The third box of each group is handled separately below.
            For intPair = 1 To 16 Step 3
                ' And binds tighter than Or, so each line is one complete pair of values that
                ' fails the group.
                If _grabbingTextBoxes(intPair).Text = [Shared].StringDecoder3.DecodeString(490695042) And _grabbingTextBoxes(intPair + 1).Text = Resources.CharTable.Decrypt(1261222986) Or _
                    _grabbingTextBoxes(intPair).Text = [Shared].StringDecryptor.DecodeString(1261222978) And _grabbingTextBoxes(intPair + 1).Text = [Shared].StringDecoder.Decode(490695054) Or _
                    _grabbingTextBoxes(intPair).Text = Resources.StringDecoder2.Decode(1261222983) And _grabbingTextBoxes(intPair + 1).Text = Resources.StringDecoder.GetString(1261223003) Then

                    MsgBox([Shared].StringDecoder2.DecodeString(490694776), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    ' Three separate tests decide where focus goes. The first two move focus to
                    ' the group's first box, and the third moves it to the second box. If none of
                    ' them matches, focus is left unchanged, but the group still fails.
                    If _grabbingTextBoxes(intPair).Text = [Shared].StringDecoder2.DecodeString(490695064) And _grabbingTextBoxes(intPair + 1).Text = [Shared].StringDecoder3.DecodeString(490695042) Then
                        _grabbingTextBoxes(intPair).Focus()
                    End If
                    If _grabbingTextBoxes(intPair).Text = Resources.CharTable.Decrypt(1261222986) And _grabbingTextBoxes(intPair + 1).Text = Resources.StringDecoder3.GetString(1261222982) Then
                        _grabbingTextBoxes(intPair).Focus()
                    End If
                    If _grabbingTextBoxes(intPair).Text = [Shared].StringDecoder2.DecodeString(490695055) And _grabbingTextBoxes(intPair + 1).Text = [Shared].StringDecoder3.DecodeString(490695042) Then
                        _grabbingTextBoxes(intPair + 1).Focus()
                    End If
                    ' The flag is set to False here, so all later blocks are skipped.
                    blnReturn = False
                End If
            Next
        End If

        If blnReturn Then
            ' intCode takes 3, 6, …, 18, which is the third box of each of the six groups.
            For intCode = 3 To 18 Step 3
                If _grabbingTextBoxes(intCode).Text = [Shared].StringDecoder2.DecodeString(490695064) Then
                    MsgBox([Shared].StringDecoder3.DecodeString(490695573), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    _grabbingTextBoxes(intCode).Focus()
                    blnReturn = False
                End If
            Next
        End If

        If blnReturn Then
            ' For this method, while StatusLabel is hidden, each row's Twelfth–Seventh value must
            ' be at least its Sixth–First value. AndAlso short-circuits, so once a row has failed,
            ' later rows are not parsed.
            If _batchForm.GrabbingsCalculationMethod = [Shared].StringDecryptor.DecodeString(1261223384) And Not StatusLabel.Visible Then
                ' Worked example: if TwelfthTextBox holds "5" and SixthTextBox holds "8", then 5 <
                ' 8, so the check fails and focus goes to TwelfthTextBox. If the two values are
                ' equal, the check passes.
                If blnReturn AndAlso [Shared].DrillingHelpers.ParseIntegerSafe(TwelfthTextBox.Text) < [Shared].DrillingHelpers.ParseIntegerSafe(SixthTextBox.Text) Then
                    MsgBox([Shared].StringDecoder2.DecodeString(490694779), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    TwelfthTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn AndAlso [Shared].DrillingHelpers.ParseIntegerSafe(EleventhTextBox.Text) < [Shared].DrillingHelpers.ParseIntegerSafe(FifthTextBox.Text) Then
                    MsgBox(Resources.StringDecoder2.Decode(1261223517), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    EleventhTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn AndAlso [Shared].DrillingHelpers.ParseIntegerSafe(TenthTextBox.Text) < [Shared].DrillingHelpers.ParseIntegerSafe(FourthTextBox.Text) Then
                    MsgBox(Resources.StringDecoder3.GetString(1261223497), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    TenthTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn AndAlso [Shared].DrillingHelpers.ParseIntegerSafe(NinthTextBox.Text) < [Shared].DrillingHelpers.ParseIntegerSafe(ThirdTextBox.Text) Then
                    MsgBox([Shared].StringDecoder.Decode(490695596), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    NinthTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn AndAlso [Shared].DrillingHelpers.ParseIntegerSafe(EighthTextBox.Text) < [Shared].DrillingHelpers.ParseIntegerSafe(SecondTextBox.Text) Then
                    MsgBox(Resources.CharTable.Decrypt(1261223498), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    EighthTextBox.Focus()
                    blnReturn = False
                End If
                If blnReturn AndAlso [Shared].DrillingHelpers.ParseIntegerSafe(SeventhTextBox.Text) < [Shared].DrillingHelpers.ParseIntegerSafe(FirstTextBox.Text) Then
                    MsgBox([Shared].StringDecryptor.DecodeString(1261223346), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    SeventhTextBox.Focus()
                    blnReturn = False
                End If
            End If
        End If

        ' the total count must equal the sum of the row counts
        If blnReturn Then
            ' Under this method, CountTextBox must equal the sum of the six row labels
            ' FieldLabel66, 56, 46, 36, 26 and 16. For example, label values 2, 3, 0, 0, 1 and 4
            ' sum to 10, so a count of 10 passes and a count of 9 fails.
            If _batchForm.GrabbingsCalculationMethod = Resources.CharTable.Decrypt(1261223509) Then
                If [Shared].DrillingHelpers.ParseIntegerSafe(CountTextBox.Text) <> [Shared].DrillingHelpers.ParseIntegerSafe(FieldLabel66.Text) + _
                    [Shared].DrillingHelpers.ParseIntegerSafe(FieldLabel56.Text) + [Shared].DrillingHelpers.ParseIntegerSafe(FieldLabel46.Text) + _
                    [Shared].DrillingHelpers.ParseIntegerSafe(FieldLabel36.Text) + [Shared].DrillingHelpers.ParseIntegerSafe(FieldLabel26.Text) + _
                    [Shared].DrillingHelpers.ParseIntegerSafe(FieldLabel16.Text) Then

                    MsgBox(Resources.CharTable.Decrypt(1261223508), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    ' Focus goes to CountTextBox rather than to a label, since the labels cannot
                    ' be edited.
                    CountTextBox.Focus()
                    blnReturn = False
                End If
            End If
        End If

        If blnReturn Then
            ' At least one of the three check boxes must be ticked. The check fails only when all
            ' three are unchecked.
            If Not PrimaryCheckBox.Checked And Not ThirdCheckBox.Checked And Not SecondCheckBox.Checked Then
                MsgBox([Shared].StringDecoder2.DecodeString(490694778), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                ' Focus goes to ApplyButton because a check box has no single failing field to
                ' point at.
                ApplyButton.Focus()
                blnReturn = False
            End If
        End If

        ' The result is True only if every applicable check above left the flag untouched.
        Return blnReturn

    End Function


End Class
End Namespace

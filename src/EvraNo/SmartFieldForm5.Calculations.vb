Namespace EvraNo
    Partial Public Class SmartFieldForm5
        Inherits Form

        ''' <summary>
        ''' The method option boxes InitializeComponent creates: ThirdCheckBox beside ApplyButton
        ''' (grabbings from the plan) and PrimaryCheckBox beside OkButton (entered total).
        ''' </summary>
        Friend Function FirstMethodOption() As CheckBox
            Return ThirdCheckBox
        End Function
        Friend Function SecondMethodOption() As CheckBox
            Return PrimaryCheckBox
        End Function

        ''' <summary>
        ''' Later checks overwrite earlier ones: with both method options checked the result is 2,
        ''' and a checked SecondCheckBox turns any result into 4.
        ''' </summary>
        Private Function ComputeStatus() As Integer
            Dim status As Integer = 0
            If FirstMethodOption.Checked Then
                status = 1
            End If
            If SecondMethodOption.Checked Then
                status = 2
            End If
            If Not FirstMethodOption.Checked And Not SecondMethodOption.Checked And _grabbingTextBoxes(0).Text <> [Shared].StringDecryptor.DecodeString(1261222979) Then
                For index As Integer = 1 To UBound(_grabbingTextBoxes)
                    If _grabbingTextBoxes(index).Text = Global.Resources.StringDecoder.GetString(1261222976) Then
                        status = 0
                        Exit For
                    End If
                    status = 3
                Next
                status = 3
            End If
            If SecondCheckBox.Checked Then
                status = 4
            End If
            Return status
        End Function

        ''' <summary>
        ''' The two If blocks are tested separately, so a method matching neither leaves every box
        ''' unchanged, and the totals are not recalculated here.
        ''' </summary>
        Private Sub ApplyMethodLabels(ByVal method As String)
            If method = [Shared].StringDecryptor.DecodeString(1261223348) Then
                ' Copies the reference labels into the twelve inputs in a fixed cross order, so
                ' TwelfthTextBox takes FieldLabel66 and FirstTextBox takes FieldLabel14.
                TwelfthTextBox.Text = FieldLabel66.Text
                EleventhTextBox.Text = FieldLabel56.Text
                TenthTextBox.Text = FieldLabel46.Text
                NinthTextBox.Text = FieldLabel36.Text
                EighthTextBox.Text = FieldLabel26.Text
                SeventhTextBox.Text = FieldLabel16.Text
                SixthTextBox.Text = FieldLabel64.Text
                FifthTextBox.Text = FieldLabel54.Text
                FourthTextBox.Text = FieldLabel44.Text
                ThirdTextBox.Text = FieldLabel34.Text
                SecondTextBox.Text = FieldLabel24.Text
                FirstTextBox.Text = FieldLabel14.Text
            End If
            If method = [Shared].StringDecoder2.DecodeString(490694755) Then
                ' Resets all twelve inputs and both total labels to fixed texts.
                TwelfthTextBox.Text = [Shared].StringDecoder.Decode(490695054)
                EleventhTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
                TenthTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)
                NinthTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
                EighthTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
                SeventhTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
                SixthTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
                FifthTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052)
                FourthTextBox.Text = [Shared].StringDecoder.Decode(490695054)
                ThirdTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
                SecondTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)
                FirstTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
                SecondLabel.Text = Global.Resources.StringDecoder.GetString(1261222976)
                ThirdLabel.Text = Global.Resources.CharTable.Decrypt(1261222980)
            End If
        End Sub

        ''' <summary>
        ''' SecondLabel totals the Twelfth to Seventh boxes and ThirdLabel totals the Sixth to First
        ''' boxes; for example 3, 2 and four boxes of 0 make SecondLabel "5".
        ''' </summary>
        Private Sub UpdateTotals()
            SecondLabel.Text = CStr([Shared].DrillingHelpers.ParseIntegerSafe(TwelfthTextBox.Text) + [Shared].DrillingHelpers.ParseIntegerSafe(EleventhTextBox.Text) + _
                [Shared].DrillingHelpers.ParseIntegerSafe(TenthTextBox.Text) + [Shared].DrillingHelpers.ParseIntegerSafe(NinthTextBox.Text) + _
                [Shared].DrillingHelpers.ParseIntegerSafe(EighthTextBox.Text) + [Shared].DrillingHelpers.ParseIntegerSafe(SeventhTextBox.Text))

            ThirdLabel.Text = CStr([Shared].DrillingHelpers.ParseIntegerSafe(SixthTextBox.Text) + [Shared].DrillingHelpers.ParseIntegerSafe(FifthTextBox.Text) + _
                [Shared].DrillingHelpers.ParseIntegerSafe(FourthTextBox.Text) + [Shared].DrillingHelpers.ParseIntegerSafe(ThirdTextBox.Text) + _
                [Shared].DrillingHelpers.ParseIntegerSafe(SecondTextBox.Text) + [Shared].DrillingHelpers.ParseIntegerSafe(FirstTextBox.Text))
        End Sub

        ''' <summary>
        ''' Never returns Nothing: when the list is Nothing or no ID matches, a new empty
        ''' sub-section comes back, and with duplicate IDs the first match wins.
        ''' </summary>
        Private Function FindSubSection(ByVal id As Integer) As B2B6DataProjectSIKB1000BatchFormBatchSubSection
            Dim result As New B2B6DataProjectSIKB1000BatchFormBatchSubSection
            If _batchForm.BatchSubSections IsNot Nothing Then
                For Each subSection As B2B6DataProjectSIKB1000BatchFormBatchSubSection In _batchForm.BatchSubSections
                    If subSection.ID = id Then
                        result = subSection
                        Exit For
                    End If
                Next
            End If
            Return result
        End Function

        Private Sub ClearSubSections()
            ' Sub-sections are dropped only when CountFilledRows reports no filled rows; otherwise
            ' they are kept as they are.
            If [Shared].DrillingHelpers.CountFilledRows(_grabbingTextBoxes) = 0 Then
                _batchForm.BatchSubSections = Nothing
            End If
        End Sub

        Private Sub RefreshInputs()

            ' Does nothing unless the shared changed flag is set; when rows have gaps, the result
            ' labels are reset instead.
            If [Shared].SharedState.blnTextBoxChanged Then

                If ErZijnGeenLegeRegels() Then

                    Dim grabbingCount As Integer = [Shared].DrillingHelpers.GetGrabbingCount(curPartijkeuring)

                    ' Count 1 takes the plan's number unless it equals the comparison text, in
                    ' which case it uses the description for the batch code; count 2 takes the
                    ' user-defined number.
                    Select Case grabbingCount
                        Case 1
                            CountTextBox.Text = If(_batchPlan.NumberOfGrabbings <> Global.Resources.StringDecoder3.GetString(1261222982), _batchPlan.NumberOfGrabbings, [Shared].DrillingHelpers.GetDescription(_batchCode))
                        Case 2
                            CountTextBox.Text = _batchForm.UserDefinedNumberOfGrabbings
                    End Select

                    ' The labels must be rebuilt before the next Select, which reads _labels(26).
                    _labels = [Shared].DrillingHelpers.CreateResultLabels(curPartijkeuring, _grabbingTextBoxes, _labels)

                    Select Case grabbingCount
                        Case 0
                            FirstMethodOption.Checked = True
                            SecondMethodOption.Checked = False
                            ' The shared flag is cleared while CountTextBox is written and then
                            ' put back, so it ends with the value it had before; in cases 1 and 2
                            ' nothing is written between the save and the restore.
                            Dim savedChanged As Boolean = [Shared].SharedState.blnTextBoxChanged
                            [Shared].SharedState.blnTextBoxChanged = False
                            CountTextBox.Text = If(_labels(26).Text <> Global.Resources.CharTable.Decrypt(1261222980), _labels(26).Text, [Shared].DrillingHelpers.GetDescription(_batchCode))
                            [Shared].SharedState.blnTextBoxChanged = savedChanged

                        Case 1
                            FirstMethodOption.Checked = True
                            SecondMethodOption.Checked = False
                            Dim savedChanged As Boolean = [Shared].SharedState.blnTextBoxChanged
                            [Shared].SharedState.blnTextBoxChanged = False
                            [Shared].SharedState.blnTextBoxChanged = savedChanged

                        Case 2
                            FirstMethodOption.Checked = False
                            SecondMethodOption.Checked = True
                            Dim savedChanged As Boolean = [Shared].SharedState.blnTextBoxChanged
                            [Shared].SharedState.blnTextBoxChanged = False
                            [Shared].SharedState.blnTextBoxChanged = savedChanged

                    End Select

                    ' For counts 0 and 1 the first option is checked, so UpdateAverage overwrites
                    ' the count just set; a count outside 0 to 2 leaves both options as they were.
                    If Not SecondMethodOption.Checked Then
                        UpdateAverage()
                    End If
                    ' Runs last so that it compares the final count text.
                    HighlightResult()

                    ' Text longer than seven characters, such as "12345678", gets 7-point type;
                    ' shorter text gets 8-point type.
                    If Len(FieldLabel09.Text) > 7 Then
                        FieldLabel09.Font = New Font(FieldLabel09.Font.Name, 7.0F, FontStyle.Regular)
                    Else
                        FieldLabel09.Font = New Font(FieldLabel09.Font.Name, 8.0F, FontStyle.Regular)
                    End If

                Else

                    [Shared].DrillingHelpers.ResetLabelTexts(_labels)

                End If
            End If
        End Sub

        'returns False when a filled row follows an empty row
        Public Function ErZijnGeenLegeRegels() As Boolean
            ' Rows are boxes 1–3, 4–6, and so on up to 16–18, and box 0 is never read; for
            ' example, if row 4–6 has any box that differs and boxes 1–3 all equal their
            ' comparison texts, the result is False.
            Dim result As Boolean = True
            For index As Integer = 4 To 16 Step 3
                ' Or and And do not short-circuit, so all six boxes are read on every pass.
                If _grabbingTextBoxes(index).Text <> [Shared].StringDecoder.Decode(490695054) Or _grabbingTextBoxes(index + 1).Text <> [Shared].StringDecoder.Decode(490695054) Or _grabbingTextBoxes(index + 2).Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
                    If _grabbingTextBoxes(index - 3).Text = Global.Resources.StringDecoder.GetString(1261222976) And _grabbingTextBoxes(index - 2).Text = [Shared].StringDecoder2.DecodeString(490695055) And _grabbingTextBoxes(index - 1).Text = [Shared].StringDecoder3.DecodeString(490695052) Then
                        result = False
                        Exit For
                    End If
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' Sums the six labels at indexes 2, 6, 10, 14, 18 and 22; -1 is passed to ParseNumber as
        ''' the second argument for each label.
        ''' </summary>
        Private Sub UpdateAverage()
            Dim total As Double = 0
            For index As Integer = 2 To 22 Step 4
                total += [Shared].DrillingHelpers.ParseNumber(_labels(index).Text, -1)
            Next
            CountTextBox.Text = [Shared].DrillingHelpers.ExtractIdentifier(CStr(total))

            ' A total of exactly zero, including values that cancel out such as 2 and -2, replaces
            ' the written result with the comparison text.
            If total = 0 Then
                CountTextBox.Text = [Shared].StringDecoder.Decode(490695054)
            End If

        End Sub

        'if the counts are equal, paint the count green
        Private Sub HighlightResult()
            ' Compares the texts exactly, so "12" and "12.0" count as different and the box stays
            ' white; equal texts give a light green background.
            If _labels(26).Text = CountTextBox.Text Then
                CountTextBox.BackColor = Color.FromArgb(192, 255, 192)
            Else
                CountTextBox.BackColor = Color.FromArgb(255, 255, 255)
            End If
        End Sub

        Private Sub UpdateLabelTexts()
            ' Labels change only for this one calculation method; for any other method they keep
            ' their old text.
            If _batchForm.GrabbingsCalculationMethod = Global.Resources.StringDecoder2.Decode(1261222914) Then

                ' Each result label pairs a ratio box with a count box, here FieldTextBox16 with
                ' SixthTextBox; FormatRootRatio runs only when both differ from their comparison
                ' texts, and otherwise a fixed text is shown.
                If FieldTextBox16.Text <> [Shared].StringDecryptor.DecodeString(1261222979) And SixthTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                    FourthLabel.Text = [Shared].DrillingHelpers.FormatRootRatio(_batchCode, FieldTextBox16.Text, SixthTextBox.Text)
                Else
                    FourthLabel.Text = [Shared].StringDecoder.Decode(490695054)
                End If

                If FieldTextBox13.Text <> [Shared].StringDecoder3.DecodeString(490695052) And FifthTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Then
                    FifthLabel.Text = [Shared].DrillingHelpers.FormatRootRatio(_batchCode, FieldTextBox13.Text, FifthTextBox.Text)
                Else
                    FifthLabel.Text = Global.Resources.CharTable.Decrypt(1261222980)
                End If

                If FieldTextBox10.Text <> Global.Resources.StringDecoder.GetString(1261222976) And FourthTextBox.Text <> [Shared].StringDecoder.Decode(490695054) Then
                    SixthLabel.Text = [Shared].DrillingHelpers.FormatRootRatio(_batchCode, FieldTextBox10.Text, FourthTextBox.Text)
                Else
                    SixthLabel.Text = [Shared].StringDecryptor.DecodeString(1261222979)
                End If

                If FieldTextBox7.Text <> [Shared].StringDecoder2.DecodeString(490695055) And ThirdTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then
                    SeventhLabel.Text = [Shared].DrillingHelpers.FormatRootRatio(_batchCode, FieldTextBox7.Text, ThirdTextBox.Text)
                Else
                    SeventhLabel.Text = [Shared].StringDecoder3.DecodeString(490695052)
                End If

                If FieldTextBox4.Text <> Global.Resources.StringDecoder2.Decode(1261222983) And SecondTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) Then
                    EighthLabel.Text = [Shared].DrillingHelpers.FormatRootRatio(_batchCode, FieldTextBox4.Text, SecondTextBox.Text)
                Else
                    EighthLabel.Text = Global.Resources.StringDecoder.GetString(1261222976)
                End If

                If FieldTextBox1.Text <> Global.Resources.StringDecoder3.GetString(1261222982) And FirstTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then
                    NinthLabel.Text = [Shared].DrillingHelpers.FormatRootRatio(_batchCode, FieldTextBox1.Text, FirstTextBox.Text)
                Else
                    NinthLabel.Text = [Shared].StringDecoder2.DecodeString(490695055)
                End If

            End If
        End Sub

        'arrange eventhandlers for all input controls and the popup menu.
        Private Sub HookFocusEvents()
            ' Only direct children of ContentPanel are hooked, so controls nested in other
            ' containers get no handler, and a second call adds the handler twice.
            For Each inputControl As Control In ContentPanel.Controls
                If TypeOf inputControl Is TextBox Or TypeOf inputControl Is ComboBox Or TypeOf inputControl Is CheckBox Or TypeOf inputControl Is ListBox Or TypeOf inputControl Is Button Then
                    AddHandler inputControl.GotFocus, AddressOf OnPopup
                End If
            Next
            AddHandler SecondMenuItem.Popup, AddressOf OnPopup
        End Sub

        Private Sub OnPopup(ByVal sender As Object, ByVal e As System.EventArgs)
            ' MessagePanel must not be Nothing here, or reading IsDisposed throws.
            If Not [Shared].SharedState.MessagePanel.IsDisposed Then
                ' Locks the menu only for this form's own visible panel; a hidden panel or one
                ' with another name leaves the menu state as it was.
                If [Shared].SharedState.MessagePanel.Name = Me.Name & [Shared].StringDecoder2.DecodeString(490694742) And [Shared].SharedState.MessagePanel.Visible Then
                    [Shared].DrillingHelpers.FocusOkButton([Shared].SharedState.MessagePanel)
                    [Shared].DrillingHelpers.DisableMenuItems(SecondMenuItem, SecondMenuItem)
                End If
            Else
                ' The menu is enabled again only once the panel has been disposed.
                [Shared].DrillingHelpers.EnableMenuItems(SecondMenuItem, SecondMenuItem)
            End If
        End Sub

    End Class

End Namespace

Imports [Shared]

Namespace EvraNo
    Partial Public Class BatchDefinitionForm
        Inherits Form

        ''' <summary>
        ''' Fills TwentyFifthLabel with the batch volume from the form, or else the plan-derived
        ''' value, or else a placeholder text, and then sizes its font to the text length.
        ''' </summary>
        Private Sub UpdateResultLabel()
            ' Joins FirstTextBox and RemarkTextBox between two decoded texts; the result is the
            ' second argument to FormatProductValue.
            Dim parts As String = DrillingHelpers.JoinParts(StringDecryptor.DecodeString(1261222979), FirstTextBox.Text, RemarkTextBox.Text, Global.Resources.CharTable.Decrypt(1261222980))
            Dim volumeValue As String = DrillingHelpers.FormatProductValue(DrillingHelpers.GetBatchVolumeText(curPartijkeuringForm), parts)
            ' Only when the formatted form volume equals this decoded constant does the plan value
            ' from ComputePlanValue take its place, with a further placeholder if that value is
            ' also blank by the same test.
            If volumeValue = Global.Resources.StringDecoder3.GetString(1261222982) Then
                Dim planValue As String = ComputePlanValue(curPartijkeuringPlan)
                If planValue = StringDecoder3.DecodeString(490695052) Then
                    TwentyFifthLabel.Text = Global.Resources.StringDecoder3.GetString(1261223005)
                Else
                    TwentyFifthLabel.Text = planValue
                End If
            Else
                TwentyFifthLabel.Text = volumeValue
            End If
            ' Len counts characters, so "12.5 m3" (7) is shown at 9 points and "125.50 m3" (9) at
            ' 8 points, keeping longer values inside the label.
            If Len(TwentyFifthLabel.Text) <= 7 Then
                TwentyFifthLabel.Font = New Font(TwentyFifthLabel.Font.Name, 9.0F, FontStyle.Regular)
            Else
                TwentyFifthLabel.Font = New Font(TwentyFifthLabel.Font.Name, 8.0F, FontStyle.Regular)
            End If
        End Sub

        ''' <summary>
        ''' Derives a plan value from curPartijkeuringPlan.Volume and Density through
        ''' ConvertDeviationValue, then picks a formatting step by its size.
        ''' </summary>
        Private Function ComputePlanValue(ByVal plan As B2B6DataProjectSIKB1000BatchPlan) As String
            Dim planValue As String = DrillingHelpers.ConvertDeviationValue(curPartijkeuringPlan.Volume, curPartijkeuringPlan.Density)
            ' A parsed value over 100, such as 250.4, goes through ExtractIdentifier; 100 or less,
            ' such as 42.37, goes through NormalizeNumber with 1 as the second argument.
            If DrillingHelpers.ParseNumber(planValue, -1) > 100 Then
                planValue = DrillingHelpers.ExtractIdentifier(planValue)
            Else
                planValue = DrillingHelpers.NormalizeNumber(planValue, 1)
            End If
            Return planValue
        End Function

        Private Sub RefreshSieveLabels()
            ' Starts from result label 27; the checks below can each overwrite it, so the last
            ' matching check wins.
            TitleLabel.Text = _grabbingLabels(27).Text
            If curPartijkeuringForm.GrabbingsCalculationMethod = StringDecoder2.DecodeString(490694781) Then
                TitleLabel.Text = CStr(DrillingHelpers.SumDrillings(curPartijkeuringForm))
            End If
            ' A particular material choice stored in _batchProtocol overrides both the label text and
            ' the summed drillings.
            If _batchProtocol = StringDecryptor.DecodeString(1261223506) Then
                TitleLabel.Text = Global.Resources.StringDecoder2.Decode(1261223551)
            End If
            If TitleLabel.Text = Global.Resources.CharTable.Decrypt(1261222980) Then
                TitleLabel.Text = StringDecoder2.DecodeString(490694915)
            End If
        End Sub

        Private Sub RefreshGrabbingTextBoxes()
            ' The grabbing count shown in DateLabel depends on GrabbingsCalculationMethod; these
            ' checks run in sequence, so a later match overwrites an earlier one.
            If curPartijkeuringForm.GrabbingsCalculationMethod = StringDecoder.Decode(490695067) Or curPartijkeuringForm.GrabbingsCalculationMethod = StringDecoder2.DecodeString(490695055) Then
                DateLabel.Text = DrillingHelpers.GetDescription(_batchProtocol)
            End If
            If curPartijkeuringForm.GrabbingsCalculationMethod = Global.Resources.CharTable.Decrypt(1261222997) Then
                ' Uses result label 26 unless its text equals a decoded constant, in which case
                ' the plan's NumberOfGrabbings is shown instead.
                DateLabel.Text = If(_grabbingLabels(26).Text <> StringDecoder3.DecodeString(490695052), _grabbingLabels(26).Text, curPartijkeuringPlan.NumberOfGrabbings)
            End If
            If curPartijkeuringForm.GrabbingsCalculationMethod = StringDecryptor.DecodeString(1261223338) Then
                ' Requires _grabbingTextBoxes to hold at least one element.
                DateLabel.Text = _grabbingTextBoxes(0).Text
            End If
            If curPartijkeuringForm.GrabbingsCalculationMethod = Global.Resources.CharTable.Decrypt(1261223059) Then
                DateLabel.Text = curPartijkeuringForm.UserDefinedNumberOfGrabbings
            End If
            If curPartijkeuringForm.GrabbingsCalculationMethod = Global.Resources.StringDecoder2.Decode(1261222914) Then
                DateLabel.Text = CStr(DrillingHelpers.SumGrabbings(curPartijkeuringForm))
            End If
            ' Replaces a text that matches the decoded constant with a placeholder so DateLabel is
            ' not left showing it.
            If DateLabel.Text = Global.Resources.StringDecoder.GetString(1261222976) Then
                DateLabel.Text = StringDecoder.Decode(490695074)
            End If
        End Sub

        ''' <summary>
        ''' Shows the recorded D95 rating in EighthLabel and its unit in SeventhLabel, choosing
        ''' precision and unit by the size of the rating.
        ''' </summary>
        Private Sub UpdateD95Display()
            Dim parts As String = DrillingHelpers.JoinParts(Global.Resources.StringDecoder2.Decode(1261222983), FirstTextBox.Text, RemarkTextBox.Text, StringDecoder2.DecodeString(490695055))
            Dim ratingText As String = DrillingHelpers.CalculateRatingText(ThirdComboBox.Text, _sieveTest.D95, parts)
            Dim ratingValue As Double = DrillingHelpers.ParseNumber(ratingText, -1)
            Dim unitLabelText As String = DrillingHelpers.GetLabel(ThirdComboBox.Text)
            SeventhLabel.Text = unitLabelText
            ' Values strictly between 0 and 1 are scaled by 1000, for example 0.0456 becomes 45.6
            ' before rounding, and two specific unit texts are swapped for others to match the
            ' scaled value.
            If ratingValue < 1 And ratingValue > 0 Then
                ratingValue = DrillingHelpers.RoundHalfUp(ratingValue * 1000, 0L)
                ratingText = CStr(ratingValue)
                EighthLabel.Text = DrillingHelpers.ExtractIdentifier(ratingText)
                If unitLabelText = StringDecoder3.DecodeString(490695604) Then
                    SeventhLabel.Text = Global.Resources.StringDecoder3.GetString(1261223534)
                End If
                If unitLabelText = StringDecoder3.DecodeString(490695607) Then
                    SeventhLabel.Text = Global.Resources.StringDecoder3.GetString(1261223529)
                End If
            ElseIf ratingValue < 10 Then
                EighthLabel.Text = DrillingHelpers.ExtractIdentifier(ratingText) & SharedState.Rds & DrillingHelpers.ExtractSegment(ratingText, 1)
            Else
                ' Ratings of 10 and above are rounded with 0 as the second argument, for example
                ' 12.6 passed to RoundHalfUp.
                EighthLabel.Text = CStr(DrillingHelpers.RoundHalfUp(ratingValue, 0L))
            End If
            ' A zero rating, which took the branch above, is always replaced by a fixed text here,
            ' as is a result equal to the decoded constant.
            If EighthLabel.Text = StringDecoder2.DecodeString(490695055) Or ratingValue = 0 Then
                EighthLabel.Text = Global.Resources.StringDecoder.GetString(1261223135)
            End If
            ' The unit label is hidden when its text matches this decoded constant, so no stray
            ' unit is shown next to a missing value.
            If SeventhLabel.Text = StringDecryptor.DecodeString(1261222979) Then
                SeventhLabel.Visible = False
            Else
                SeventhLabel.Visible = True
            End If
        End Sub

        ''' <summary>
        ''' Computes the limit derived from the material, its description and the D95, and shows it
        ''' with its unit in TenthLabel and NinthLabel.
        ''' </summary>
        Private Sub UpdateFractionDisplay()
            Dim description As String = DrillingHelpers.GetDescription(ThirdComboBox.Text)
            Dim d95 As String
            ' Falls back to the plan's ExpectedD95 when the recorded D95 matches the decoded
            ' constant; UpdateD95Display has no such fallback.
            If _sieveTest.D95 = Global.Resources.StringDecoder.GetString(1261222976) Then
                d95 = curPartijkeuringPlan.ExpectedD95
            Else
                d95 = _sieveTest.D95
            End If
            Dim parts As String = DrillingHelpers.JoinParts(Global.Resources.StringDecoder3.GetString(1261222982), FirstTextBox.Text, RemarkTextBox.Text, Global.Resources.StringDecoder2.Decode(1261222983))
            Dim ratingText As String = DrillingHelpers.CalculateRatingText(ThirdComboBox.Text, d95, parts)
            Dim limitText As String = DrillingHelpers.CalculateLimitText(ThirdComboBox.Text, description, ratingText, d95)
            Dim limitValue As Double = DrillingHelpers.ParseNumber(limitText, -1)
            Dim unitLabelText As String = DrillingHelpers.GetLabel(ThirdComboBox.Text)
            NinthLabel.Text = unitLabelText
            ' Shows the identifier of the limit, followed by SharedState.Rds and segment 2 unless
            ' segment 2 equals a decoded constant, in which case another decoded text follows
            ' instead.
            TenthLabel.Text = DrillingHelpers.ExtractIdentifier(limitText) & If(DrillingHelpers.ExtractSegment(limitText, 2) = StringDecoder.Decode(490694968), StringDecryptor.DecodeString(1261222979), SharedState.Rds & DrillingHelpers.ExtractSegment(limitText, 2))
            ' A limit that parses to 0 is shown as a fixed text rather than as a number.
            If TenthLabel.Text = Global.Resources.CharTable.Decrypt(1261222980) Or limitValue = 0 Then
                TenthLabel.Text = StringDecoder.Decode(490695074)
            End If
            If NinthLabel.Text = Global.Resources.StringDecoder2.Decode(1261222983) Then
                NinthLabel.Visible = False
            Else
                NinthLabel.Visible = True
            End If
        End Sub

        ''' <summary>
        ''' Same D95 and limit derivation as UpdateFractionDisplay, but shows the display code from
        ''' GetDisplayCode and hides EleventhLabel when there is no code.
        ''' </summary>
        Private Sub UpdateD95Result()
            Dim description As String = DrillingHelpers.GetDescription(ThirdComboBox.Text)
            Dim d95 As String
            If _sieveTest.D95 = Global.Resources.CharTable.Decrypt(1261222980) Then
                d95 = curPartijkeuringPlan.ExpectedD95
            Else
                d95 = _sieveTest.D95
            End If
            Dim parts As String = DrillingHelpers.JoinParts(Global.Resources.StringDecoder.GetString(1261222976), FirstTextBox.Text, RemarkTextBox.Text, StringDecoder3.DecodeString(490695052))
            Dim ratingText As String = DrillingHelpers.CalculateRatingText(ThirdComboBox.Text, d95, parts)
            Dim limitText As String = DrillingHelpers.CalculateLimitText(ThirdComboBox.Text, description, ratingText, d95)
            TwelfthLabel.Text = DrillingHelpers.GetDisplayCode(ThirdComboBox.Text, limitText)
            If TwelfthLabel.Text = StringDecryptor.DecodeString(1261222979) Then
                TwelfthLabel.Text = Global.Resources.StringDecoder2.Decode(1261223550)
                EleventhLabel.Visible = False
            Else
                EleventhLabel.Visible = True
            End If
        End Sub

        ''' <summary>
        ''' Sets SeventeenthLabel to the expected minutes, computed from the volume and
        ''' SecondTextBox with either the material description or the user-defined grab count, or to
        ''' a fixed text with a warning when data is missing.
        ''' </summary>
        Private Sub RecalculateResultText()
            Dim parts As String = DrillingHelpers.JoinParts(StringDecoder2.DecodeString(490695055), FirstTextBox.Text, RemarkTextBox.Text, Global.Resources.StringDecoder.GetString(1261222976))
            Dim volumeValue As String = DrillingHelpers.FormatProductValue(DrillingHelpers.GetBatchVolumeText(curPartijkeuringForm), parts)
            ' If the form yields no volume by this test, the plan-derived value is used when it is
            ' present.
            If volumeValue = StringDecryptor.DecodeString(1261222979) Then
                If ComputePlanValue(curPartijkeuringPlan) <> Global.Resources.StringDecoder.GetString(1261222976) Then
                    volumeValue = ComputePlanValue(curPartijkeuringPlan)
                End If
            End If
            Dim material As String = ThirdComboBox.Text
            Dim description As String = DrillingHelpers.GetDescription(material)
            ' The description path is tried first; when the material or parts test fails, the
            ' user-defined number of grabbings is used as the third argument instead.
            If SecondTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) And parts <> StringDecoder3.DecodeString(490695052) And volumeValue <> StringDecryptor.DecodeString(1261222979) And material <> Global.Resources.CharTable.Decrypt(1261222980) Then
                SeventeenthLabel.Text = DrillingHelpers.CalculateMinutes(volumeValue, SecondTextBox.Text, description)
            ElseIf SecondTextBox.Text <> StringDecoder.Decode(490695054) And volumeValue <> StringDecryptor.DecodeString(1261222979) And curPartijkeuringForm.UserDefinedNumberOfGrabbings <> StringDecoder3.DecodeString(490695052) Then
                SeventeenthLabel.Text = DrillingHelpers.CalculateMinutes(volumeValue, SecondTextBox.Text, curPartijkeuringForm.UserDefinedNumberOfGrabbings)
            Else
                ' The warning appears only after a text box edit and while the minutes label is
                ' shown, so refreshes without user input stay silent.
                If SharedState.blnTextBoxChanged And SeventeenthLabel.Visible And SecondTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then
                    Dim missingFields As String = Global.Resources.StringDecoder.GetString(1261222976)
                    If material = Global.Resources.StringDecoder.GetString(1261222976) Then
                        ' Each missing item is appended after a prefix chosen by comparing the
                        ' text built so far with a decoded constant.
                        missingFields = missingFields & If(missingFields <> Global.Resources.StringDecoder2.Decode(1261222983), Global.Resources.StringDecoder3.GetString(1261223022), Global.Resources.StringDecoder.GetString(1261222976)) & StringDecoder.Decode(490695629)
                    End If
                    If volumeValue = Global.Resources.CharTable.Decrypt(1261222980) Then
                        missingFields = missingFields & If(missingFields <> StringDecoder3.DecodeString(490695052), Global.Resources.StringDecoder.GetString(1261223160), Global.Resources.CharTable.Decrypt(1261222980)) & StringDecoder2.DecodeString(490695576)
                    End If
                    MsgBox(Global.Resources.CharTable.Decrypt(1261223536) & missingFields & Global.Resources.StringDecoder.GetString(1261223273), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                End If
                ' Always set when neither calculation path applies, whether or not the warning was
                ' shown.
                SeventeenthLabel.Text = StringDecryptor.DecodeString(1261223109)
            End If
        End Sub

        ''' <summary>
        ''' After a text edit, sets FourthComboBox to a decoded default when it matches one constant
        ''' and ThirdComboBox matches another; ToggleControlsVisibility reads FourthComboBox, so
        ''' this changes which controls it shows.
        ''' </summary>
        Private Sub ResetTextBoxIfChanged()
            If SharedState.blnTextBoxChanged AndAlso FourthComboBox.Text = Global.Resources.StringDecoder.GetString(1261222976) AndAlso ThirdComboBox.Text = Global.Resources.CharTable.Decrypt(1261223539) Then
                FourthComboBox.Text = StringDecoder2.DecodeString(490695579)
            End If
        End Sub

        ''' <summary>
        ''' Runs only after a combo box change; _batchProtocol and the result labels are set first
        ''' because the two refresh methods read them, and the D95 displays then follow.
        ''' </summary>
        Private Sub LoadSieveData()
            If SharedState.blnComboBoxChanged Then
                _batchProtocol = ThirdComboBox.Text
                _grabbingLabels = DrillingHelpers.CreateResultLabels(curPartijkeuring, _grabbingTextBoxes, _grabbingLabels)
                RefreshSieveLabels()
                RefreshGrabbingTextBoxes()
                UpdateD95Display()
                UpdateFractionDisplay()
            End If
        End Sub

        ''' <summary>
        ''' A single IsSupportedUnit test on FourthComboBox sets EighteenthLabel's text and shows or
        ''' hides the minutes input and its labels together, so they never disagree.
        ''' </summary>
        Private Sub ToggleControlsVisibility()
            If DrillingHelpers.IsSupportedUnit(FourthComboBox.Text) Then
                EighteenthLabel.Text = Global.Resources.StringDecoder.GetString(1261223525)
                SecondTextBox.Visible = True
                NineteenthLabel.Visible = True
                FirstLabel.Visible = True
                SeventeenthLabel.Visible = True
                TwentiethLabel.Visible = True
            Else
                EighteenthLabel.Text = StringDecoder2.DecodeString(490695578)
                SecondTextBox.Visible = False
                NineteenthLabel.Visible = False
                FirstLabel.Visible = False
                SeventeenthLabel.Visible = False
                TwentiethLabel.Visible = False
            End If
        End Sub

    End Class
End Namespace

Namespace EvraNo
    Partial Public Class SmartFieldForm3
        Inherits System.Windows.Forms.Form

        Private Sub OnCheckBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstCheckBox.CheckStateChanged, SecondCheckBox.CheckStateChanged, ThirdCheckBox.CheckStateChanged, FourthCheckBox.CheckStateChanged
            ' Saves the shared blnCheckBoxChanged flag, holds it False while this handler changes
            ' other boxes, and restores it at the end, so the method leaves the flag as it found
            ' it.
            Dim wasChanged As Boolean = [Shared].SharedState.blnCheckBoxChanged
            [Shared].SharedState.blnCheckBoxChanged = False

            ' OliepanGCheck and the four boxes exclude each other: checking any of the four clears
            ' OliepanGCheck. For example, ticking SecondCheckBox while OliepanGCheck is ticked
            ' leaves only SecondCheckBox ticked. All four operands are evaluated, because Or does
            ' not short-circuit.
            If FourthCheckBox.Checked Or SecondCheckBox.Checked Or ThirdCheckBox.Checked Or FirstCheckBox.Checked Then
                OliepanGCheck.Checked = False
            End If

            [Shared].SharedState.blnCheckBoxChanged = wasChanged
        End Sub

        ''' <summary>
        ''' Mirror of OnCheckBoxChanged, using the same save, clear and restore of the shared flag.
        ''' </summary>
        Private Sub OnSelectAllChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OliepanGCheck.CheckStateChanged
            Dim wasChanged As Boolean = [Shared].SharedState.blnCheckBoxChanged
            [Shared].SharedState.blnCheckBoxChanged = False

            ' Ticking OliepanGCheck clears all four of the other boxes. Unticking it leaves them
            ' as they are.
            If OliepanGCheck.Checked Then
                FourthCheckBox.Checked = False
                SecondCheckBox.Checked = False
                ThirdCheckBox.Checked = False
                FirstCheckBox.Checked = False
            End If

            [Shared].SharedState.blnCheckBoxChanged = wasChanged
        End Sub

        Private Sub FocusFirstCheckBox()
            ' Focus moves to CheckBox14, the first entry of _firstCheckBoxes, only when one of
            ' the two Pid text boxes has focus; otherwise nothing changes.
            If PidTextBox.Focused Or PidUnitTextBox.Focused Then
                CheckBox14.Focus()
            End If
        End Sub

        Private Sub OnArrowKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            Dim nav As Navigate

            ' Only arrow keys that an earlier handler has not already marked as handled are
            ' processed; every other key passes through untouched.
            If Not e.Handled And (e.KeyCode = Windows.Forms.Keys.Left Or e.KeyCode = Windows.Forms.Keys.Up Or e.KeyCode = Windows.Forms.Keys.Right Or e.KeyCode = Windows.Forms.Keys.Down) Then
                ' A new Navigate is created for each key press, so no navigation state is kept
                ' between presses.
                nav = New Navigate

                If e.KeyCode = Windows.Forms.Keys.Up Then
                    ' e.Handled takes whatever the Navigate call returns for ContentPanel, so a
                    ' False result leaves the key free for default processing.
                    e.Handled = nav.Up(ContentPanel)
                End If

                If e.KeyCode = Windows.Forms.Keys.Down Then
                    e.Handled = nav.Down(ContentPanel)
                End If

                If e.KeyCode = Windows.Forms.Keys.Right Then
                    e.Handled = nav.Right(ContentPanel)
                End If

                If e.KeyCode = Windows.Forms.Keys.Left Then
                    e.Handled = nav.Left(ContentPanel)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Runs three checks in a fixed order and stops at the first failure: each later check runs
        ''' only while passValidationCheck is still True. A failure shows one warning, moves focus
        ''' to the control to correct and returns False. The method returns True only when all three
        ''' checks pass.
        ''' </summary>
        Private Function ValidateSelection() As Boolean
            Dim passValidationCheck As Boolean = True

            If passValidationCheck = True Then
                ' First rule: when GeurTextBox holds either of the two compared values, none of
                ' GeurZCheck, GeurMCheck, GeurSCheck or GeurUCheck may be ticked.
                If (GeurTextBox.Text = [Shared].StringDecryptor.DecodeString(1261223109) Or GeurTextBox.Text = Resources.StringDecoder3.GetString(1261222982)) And (GeurZCheck.Checked Or GeurMCheck.Checked Or GeurSCheck.Checked Or GeurUCheck.Checked) Then
                    MsgBox(Resources.StringDecoder.GetString(1261223093), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    GeurTextBox.Focus()

                    passValidationCheck = False
                End If
            End If

            If passValidationCheck = True Then
                ' Second rule: when GeurTextBox holds neither of these two values, at least one of
                ' the same four boxes must be ticked. The warning text includes what was typed in
                ' GeurTextBox.
                If GeurTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) AndAlso GeurTextBox.Text <> Resources.StringDecoder3.GetString(1261223005) Then
                    If Not GeurZCheck.Checked And Not GeurMCheck.Checked And Not GeurSCheck.Checked And Not GeurUCheck.Checked Then
                        MsgBox(Resources.StringDecoder2.Decode(1261223084) + GeurTextBox.Text + Resources.StringDecoder2.Decode(1261223087), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                        GeurZCheck.Focus()

                        passValidationCheck = False
                    End If
                End If
            End If

            If passValidationCheck = True Then
                ' Third rule: compares PidTextBox and PidUnitTextBox against fixed values and, on
                ' a mismatch, sends focus to the unit box. And evaluates both comparisons.
                If PidTextBox.Text <> Resources.CharTable.Decrypt(1261222980) And PidUnitTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055) Then
                    MsgBox([Shared].StringDecryptor.DecodeString(1261223080), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    PidUnitTextBox.Focus()

                    passValidationCheck = False
                End If
            End If

            Return passValidationCheck
        End Function

        ''' <summary>
        ''' Fills slots 1 to 10 of _firstCheckBoxes and slots 1 to 44 of _allBoxes, leaving slot 0
        ''' unused. Both arrays must already be sized to at least 11 and 45 elements before this
        ''' runs. Each call adds the handlers again, so calling it twice would make every click run
        ''' each handler twice.
        ''' </summary>
        Private Sub WireClickHandlers()
            Dim int1, lastcombo As Integer
            Dim flag As Boolean

            ' Group whose Click events go to OnUnitCheckClicked.
            _firstCheckBoxes(1) = CheckBox14
            _firstCheckBoxes(2) = CheckBox09
            _firstCheckBoxes(3) = CheckBox04
            _firstCheckBoxes(4) = ThirtyFifthCheckBox
            _firstCheckBoxes(5) = ThirtiethCheckBox
            _firstCheckBoxes(6) = TwentyFifthCheckBox
            _firstCheckBoxes(7) = TwentiethCheckBox
            _firstCheckBoxes(8) = FifteenthCheckBox
            _firstCheckBoxes(9) = TenthCheckBox
            _firstCheckBoxes(10) = NinthCheckBox

            ' Group whose Click events go to OnColourCheckClicked. It shares no control with the
            ' first group.
            _allBoxes(1) = CheckBox13
            _allBoxes(2) = CheckBox11
            _allBoxes(3) = CheckBox12
            _allBoxes(4) = CheckBox10
            _allBoxes(5) = CheckBox08
            _allBoxes(6) = CheckBox06
            _allBoxes(7) = CheckBox07
            _allBoxes(8) = CheckBox05
            _allBoxes(9) = CheckBox03
            _allBoxes(10) = CheckBox01
            _allBoxes(11) = CheckBox02
            _allBoxes(12) = ThirtySixthCheckBox
            _allBoxes(13) = ThirtyFourthCheckBox
            _allBoxes(14) = ThirtySecondCheckBox
            _allBoxes(15) = ThirtyThirdCheckBox
            _allBoxes(16) = ThirtyFirstCheckBox
            _allBoxes(17) = TwentyNinthCheckBox
            _allBoxes(18) = TwentySeventhCheckBox
            _allBoxes(19) = TwentyEighthCheckBox
            _allBoxes(20) = TwentySixthCheckBox
            _allBoxes(21) = TwentyFourthCheckBox
            _allBoxes(22) = TwentySecondCheckBox
            _allBoxes(23) = TwentyThirdCheckBox
            _allBoxes(24) = TwentyFirstCheckBox
            _allBoxes(25) = NineteenthCheckBox
            _allBoxes(26) = SeventeenthCheckBox
            _allBoxes(27) = EighteenthCheckBox
            _allBoxes(28) = SixteenthCheckBox
            _allBoxes(29) = FourteenthCheckBox
            _allBoxes(30) = TwelfthCheckBox
            _allBoxes(31) = ThirteenthCheckBox
            _allBoxes(32) = EleventhCheckBox
            _allBoxes(33) = EighthCheckBox
            _allBoxes(34) = SixthCheckBox
            _allBoxes(35) = SeventhCheckBox
            _allBoxes(36) = FifthCheckBox
            _allBoxes(37) = GeurZCheck
            _allBoxes(38) = GeurMCheck
            _allBoxes(39) = GeurSCheck
            _allBoxes(40) = GeurUCheck
            _allBoxes(41) = FourthCheckBox
            _allBoxes(42) = SecondCheckBox
            _allBoxes(43) = ThirdCheckBox
            _allBoxes(44) = FirstCheckBox

            int1 = 1

            Do While True
                ' Empty slots are skipped instead of raising an error on AddHandler.
                If _firstCheckBoxes(int1) Is Nothing Then
                    flag = False
                Else
                    flag = True
                End If

                If flag = True Then
                    AddHandler _firstCheckBoxes(int1).Click, AddressOf OnUnitCheckClicked
                End If

                int1 = int1 + 1

                ' The loop stops after slot 10, the last filled entry.
                If int1 > 10 Then
                    Exit Do
                End If
            Loop

            lastcombo = 1

            Do While True
                If _allBoxes(lastcombo) Is Nothing Then
                    flag = False
                Else
                    flag = True
                End If

                If flag = True Then
                    AddHandler _allBoxes(lastcombo).Click, AddressOf OnColourCheckClicked
                End If

                lastcombo = lastcombo + 1

                ' The loop stops after slot 44, the last filled entry.
                If lastcombo > 44 Then
                    Exit Do
                End If
            Loop
        End Sub

        ''' <summary>
        ''' Picks the next style from the button's current background colour. A button with any
        ''' other background is left unchanged.
        ''' </summary>
        Private Sub UpdateButtonHighlight(ByVal target As System.Windows.Forms.Button)
            If target.BackColor = Color.White Then
                ApplyButtonStyle(Resources.StringDecoder3.GetString(1261223070), target)
            ElseIf target.BackColor = Color.Black Then
                ' This passes the same value that ApplyButtonStyle tests second, so a Black button
                ' becomes White with regular black text.
                ApplyButtonStyle(Resources.CharTable.Decrypt(1261222980), target)
            ElseIf target.BackColor = Color.WhiteSmoke Then
                ApplyButtonStyle([Shared].StringDecoder3.DecodeString(490694981), target)
            End If
        End Sub

        ''' <summary>
        ''' Each style string is tested separately against fixed values. Each match replaces the
        ''' font with a copy of the same name and size in a new weight and sets both colours. A
        ''' string matching none of the values changes nothing.
        ''' </summary>
        Private Sub ApplyButtonStyle(ByVal style As String, ByVal target As System.Windows.Forms.Button)
            If style = [Shared].StringDecryptor.DecodeString(1261223083) Then
                target.Font = New Font(target.Font.Name, target.Font.Size, FontStyle.Regular)
                target.ForeColor = Color.Gray
                target.BackColor = Color.WhiteSmoke
            End If

            If style = Resources.CharTable.Decrypt(1261222980) Then
                target.Font = New Font(target.Font.Name, target.Font.Size, FontStyle.Regular)
                target.ForeColor = Color.Black
                target.BackColor = Color.White
            End If

            If style = [Shared].StringDecoder.Decode(490694798) Then
                target.Font = New Font(target.Font.Name, target.Font.Size, FontStyle.Bold)
                target.ForeColor = Color.White
                target.BackColor = Color.Black
            End If
        End Sub

        Private Sub OnNextStepClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeurTextBox.LostFocus
            ' Leaving a text box, or tapping the panel, calls CollapseSipPanel with this form and
            ' ContentPanel.
            [Shared].DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        End Sub

        Private Sub OnPreviousStepClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeurTextBox.GotFocus
            ' Entering a text box calls EnableSipLayout with the same two arguments.
            [Shared].DrillingHelpers.EnableSipLayout(Me, ContentPanel)
        End Sub

        Private Sub OnPreviousPageClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PidTextBox.GotFocus
            [Shared].DrillingHelpers.EnableSipLayout(Me, ContentPanel)
        End Sub

        Private Sub OnPreviousSectionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PidUnitTextBox.GotFocus
            [Shared].DrillingHelpers.EnableSipLayout(Me, ContentPanel)
        End Sub

        Private Sub OnNextPageClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PidTextBox.LostFocus
            [Shared].DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        End Sub

        Private Sub OnNextSectionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PidUnitTextBox.LostFocus
            [Shared].DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        End Sub

        Private Sub OnNextGroupClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentPanel.Click
            [Shared].DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        End Sub

    End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class SmartFieldForm2
    Inherits Form

    ''' <summary>
    ''' Handles every KeyDown on the form. Arrow keys pressed in the edge fields of a tab jump to
    ''' another tab, and other arrow presses inside one of the four tab panels are passed on to
    ''' Navigate. Right and Left cycle through all four tabs, wrapping from 3 to 0 and from 0 to 3.
    ''' Down and Up move one tab without wrapping. For example, Right with tab 3 selected and the
    ''' security level combo box focused selects tab 0 and focuses the project number box.
    ''' </summary>
    Private Sub HandleArrowKeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Set whenever a tab jump is made, so the same key press is not also handled by the
        ' Navigate step at the end.
        Dim blnCursorMovedAlready As Boolean = False

        ' Code for the right arrow key.
        If e.KeyCode = Keys.Right Then
            ' And does not short-circuit, so every branch evaluates both the tab index test and
            ' the Focused test.
            If MainTabs().SelectedIndex = 0 And txtVeldwerkbureau().Focused = True Then
                MainTabs().SelectedIndex = 1
                txtOpdrachtgever().Focus()
                blnCursorMovedAlready = True
            ElseIf MainTabs().SelectedIndex = 1 And txtCPOLMobiel().Focused = True Then
                MainTabs().SelectedIndex = 2
                txtOpdrachtgeverAdres1().Focus()
                blnCursorMovedAlready = True
            ElseIf MainTabs().SelectedIndex = 2 And txtOpdrachtgeverAdres1Land().Focused = True Then
                MainTabs().SelectedIndex = 3
                txtLocatieNaam().Focus()
                blnCursorMovedAlready = True
            ElseIf MainTabs().SelectedIndex = 3 And cboVeiligheidsniveau().Focused = True Then
                MainTabs().SelectedIndex = 0
                txtProjectNummer().Focus()
                blnCursorMovedAlready = True
            End If
        End If

        ' Code for the left arrow key.
        If e.KeyCode = Keys.Left Then
            ' Left from a field that Right lands on goes back to the field Right lands on in the
            ' previous tab. So the sponsor box on tab 1 returns to the project number box, not to
            ' the field office box that Right leaves from.
            If MainTabs().SelectedIndex = 0 And txtProjectNummer().Focused = True Then
                MainTabs().SelectedIndex = 3
                txtLocatieNaam().Focus()
                blnCursorMovedAlready = True
            ElseIf MainTabs().SelectedIndex = 1 And txtOpdrachtgever().Focused = True Then
                MainTabs().SelectedIndex = 0
                txtProjectNummer().Focus()
                blnCursorMovedAlready = True
            ElseIf MainTabs().SelectedIndex = 2 And txtOpdrachtgeverAdres1().Focused = True Then
                MainTabs().SelectedIndex = 1
                txtOpdrachtgever().Focus()
                blnCursorMovedAlready = True
            ElseIf MainTabs().SelectedIndex = 3 And txtLocatieNaam().Focused = True Then
                MainTabs().SelectedIndex = 2
                txtOpdrachtgeverAdres1().Focus()
                blnCursorMovedAlready = True
            End If
        End If

        ' Code for the down arrow key.
        If e.KeyCode = Keys.Down Then
            ' Same moves as Right, but there is no branch for tab 3. Down on the last tab
            ' therefore falls through to the Navigate step.
            If MainTabs().SelectedIndex = 0 And txtVeldwerkbureau().Focused = True Then
                MainTabs().SelectedIndex = 1
                txtOpdrachtgever().Focus()
                blnCursorMovedAlready = True
            ElseIf MainTabs().SelectedIndex = 1 And txtCPOLMobiel().Focused = True Then
                MainTabs().SelectedIndex = 2
                txtOpdrachtgeverAdres1().Focus()
                blnCursorMovedAlready = True
            ElseIf MainTabs().SelectedIndex = 2 And txtOpdrachtgeverAdres1Land().Focused = True Then
                MainTabs().SelectedIndex = 3
                txtLocatieNaam().Focus()
                blnCursorMovedAlready = True
            End If
        End If

        ' Code for the up arrow key.
        If e.KeyCode = Keys.Up Then
            ' Up from a tab's landing field returns to the field that Down leaves from on the
            ' previous tab. For example, the sponsor box on tab 1 goes back to the field office box on tab
            ' 0.
            If MainTabs().SelectedIndex = 1 And txtOpdrachtgever().Focused = True Then
                MainTabs().SelectedIndex = 0
                txtVeldwerkbureau().Focus()
                blnCursorMovedAlready = True
            ElseIf MainTabs().SelectedIndex = 2 And txtOpdrachtgeverAdres1().Focused = True Then
                MainTabs().SelectedIndex = 1
                txtCPOLMobiel().Focus()
                blnCursorMovedAlready = True
            ElseIf MainTabs().SelectedIndex = 3 And txtLocatieNaam().Focused = True Then
                MainTabs().SelectedIndex = 2
                txtOpdrachtgeverAdres1Land().Focus()
                blnCursorMovedAlready = True
            End If

            ' These checks run after the Up jumps above, so they see the tab just selected. When
            ' FindFocusedChild returns Nothing for that tab's panel, focus goes to the tab's
            ' default field. They do not set blnCursorMovedAlready, so the Navigate step below
            ' still runs for this key.
            If MainTabs().SelectedIndex = 0 And DrillingHelpers.FindFocusedChild(ProjectPanel()) Is Nothing Then
                txtProjectNummer().Focus()
            End If
            If MainTabs().SelectedIndex = 1 And DrillingHelpers.FindFocusedChild(ContactPanel()) Is Nothing Then
                txtOpdrachtgever().Focus()
            End If
            If MainTabs().SelectedIndex = 2 And DrillingHelpers.FindFocusedChild(SponsorPanel()) Is Nothing Then
                txtOpdrachtgeverAdres1().Focus()
            End If
            If MainTabs().SelectedIndex = 3 And DrillingHelpers.FindFocusedChild(LocationPanel()) Is Nothing Then
                txtLocatieNaam().Focus()
            End If
        End If

        If blnCursorMovedAlready = False Then
            ' Starts as a new Panel that belongs to no tab. If none of the four panels has a
            ' focused direct child, the identity test below fails and the key is left unhandled.
            Dim WhichControl As New Panel
            ' Only the direct children in each panel's Controls are examined. If more than one
            ' panel matches, a later loop overrides an earlier one.
            For Each textbox As Control In ProjectPanel().Controls
                If textbox.Focused = True Then
                    WhichControl = ProjectPanel()
                End If
            Next
            For Each textbox As Control In ContactPanel().Controls
                If textbox.Focused = True Then
                    WhichControl = ContactPanel()
                End If
            Next
            For Each textbox As Control In SponsorPanel().Controls
                If textbox.Focused = True Then
                    WhichControl = SponsorPanel()
                End If
            Next
            For Each textbox As Control In LocationPanel().Controls
                If textbox.Focused = True Then
                    WhichControl = LocationPanel()
                End If
            Next

            If (WhichControl Is ProjectPanel() Or WhichControl Is ContactPanel() Or WhichControl Is SponsorPanel() Or WhichControl Is LocationPanel()) AndAlso (e.KeyCode = Keys.Left Or _
                e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down) Then
                ' e.Handled takes the Boolean returned by the Navigate method for the pressed
                ' direction.
                Dim nav As New Navigate
                If e.KeyCode = Keys.Up Then e.Handled = nav.Up(WhichControl)
                If e.KeyCode = Keys.Down Then e.Handled = nav.Down(WhichControl)
                If e.KeyCode = Keys.Right Then e.Handled = nav.Right(WhichControl)
                If e.KeyCode = Keys.Left Then e.Handled = nav.Left(WhichControl)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swaps the security level combo box for its text box so a new entry can be typed. While
    ''' SharedState.blnComboBoxChanged is False, it does nothing but reset the cursor and menu.
    ''' </summary>
    Private Sub ResetFirstEntryBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVeiligheidsniveau.SelectedIndexChanged

        Cursor.Current = Cursors.WaitCursor

        If SharedState.blnComboBoxChanged = True Then

            ' The text box takes over the combo box's tab position, and the hidden combo box is
            ' moved to tab index 1000.
            If cboVeiligheidsniveau().Text = "Select a Date Range" Then
                txtVeiligheidsniveau().Text = "New Choice"
                cboVeiligheidsniveau().Visible = False
                txtVeiligheidsniveau().TabIndex = cboVeiligheidsniveau().TabIndex
                cboVeiligheidsniveau().TabIndex = 1000
                txtVeiligheidsniveau().Visible = True
            End If

            If cboVeiligheidsniveau().Text = "Change Frequency" Then
                txtVeiligheidsniveau().Text = "Select an Item"
            End If

            BackgroundPanel().Focus()

            ' Focus goes to the text box only when the combo box text is "Change Frequency". Any
            ' other value puts focus on the combo box.
            If cboVeiligheidsniveau().Text = "Change Frequency" Then
                txtVeiligheidsniveau().Focus()
            Else
                cboVeiligheidsniveau().Focus()
            End If

        End If

        Cursor.Current = Cursors.Default

        Me.Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Folds the text typed in the security level text box back into its combo box and shows the combo box
    ''' again. The flag is held False for the whole method, so the reset handlers, which act only
    ''' while it is True, make no swap in response to list changes made here. It is set back to True
    ''' at the end.
    ''' </summary>
    Private Sub CommitFirstEditedItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVeiligheidsniveau.LostFocus
        SharedState.blnComboBoxChanged = False
        ResizeLayout()
        Dim BlnWasItemChanged As Boolean = False
        ' BlnWasItemChanged ends True when the typed text equals the ToString of an existing item,
        ' which is an exact, case-sensitive match. In that case the list and the selection are
        ' left as they are.
        For Each iTem As Object In cboVeiligheidsniveau().Items
            If iTem.ToString = txtVeiligheidsniveau().Text Then
                BlnWasItemChanged = True
            End If
        Next

        txtVeiligheidsniveau().Visible = False
        cboVeiligheidsniveau().Visible = True

        ' For new text, one fixed entry is removed, the typed text is appended, a fixed entry is
        ' appended after it, and the typed text becomes the selection.
        If BlnWasItemChanged = False And Not txtVeiligheidsniveau().Text = "Change Freq<>uency" Then
            cboVeiligheidsniveau().Items.Remove("New Choice")
            cboVeiligheidsniveau().Items.Add(txtVeiligheidsniveau().Text)
            cboVeiligheidsniveau().Items.Add("Select a Date Range")
            cboVeiligheidsniveau().SelectedItem = txtVeiligheidsniveau().Text
        End If

        cboVeiligheidsniveau().TabIndex = txtVeiligheidsniveau().TabIndex
        txtVeiligheidsniveau().TabIndex = 1001
        ' Puts the hidden text box back to its placeholder so the next swap starts from a known
        ' value.
        txtVeiligheidsniveau().Text = "Select an Item"

        If cboVeiligheidsniveau().Text = "Select a Choice" Then
            cboVeiligheidsniveau().Text = "Select an Item"
        End If

        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Same swap as ResetFirstEntryBox, here for the research type combo box and its text box. It is
    ''' triggered by "New Choice" and moves the combo box to tab index 1011.
    ''' </summary>
    Private Sub ConfirmEntryText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondaryComboBox.SelectedIndexChanged

        Cursor.Current = Cursors.WaitCursor

        If SharedState.blnComboBoxChanged = True Then

            If SecondaryComboBox().Text = "New Choice" Then
                txtTypeOnderzoek().Text = "Select a Choice"
                SecondaryComboBox().Visible = False
                txtTypeOnderzoek().TabIndex = SecondaryComboBox().TabIndex
                SecondaryComboBox().TabIndex = 1011
                txtTypeOnderzoek().Visible = True
            End If

            If SecondaryComboBox().Text = "Change Freq<>uency" Then
                txtTypeOnderzoek().Text = "Select an Item"
            End If

            BackgroundPanel().Focus()

            If SecondaryComboBox().Text = "New Choice" Then
                txtTypeOnderzoek().Focus()
            Else
                SecondaryComboBox().Focus()
            End If

        End If

        Cursor.Current = Cursors.Default

        Me.Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Commit counterpart of ConfirmEntryText. The typed text is not added when it is still the
    ''' "Select an Item" placeholder or is already in the list.
    ''' </summary>
    Private Sub CommitSecondEditedItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTypeOnderzoek.LostFocus
        SharedState.blnComboBoxChanged = False
        ResizeLayout()
        Dim BlnWasItemChanged As Boolean = False
        For Each iTem As Object In SecondaryComboBox().Items
            If iTem.ToString = txtTypeOnderzoek().Text Then
                BlnWasItemChanged = True
            End If
        Next

        txtTypeOnderzoek().Visible = False
        SecondaryComboBox().Visible = True

        ' Here the removed entry is "Select a Date Range" and "New Choice" is appended after the
        ' typed text.
        If BlnWasItemChanged = False And Not txtTypeOnderzoek().Text = "Select an Item" Then
            SecondaryComboBox().Items.Remove("Select a Date Range")
            SecondaryComboBox().Items.Add(txtTypeOnderzoek().Text)
            SecondaryComboBox().Items.Add("New Choice")
            SecondaryComboBox().SelectedItem = txtTypeOnderzoek().Text
        End If

        SecondaryComboBox().TabIndex = txtTypeOnderzoek().TabIndex
        txtTypeOnderzoek().TabIndex = 1011
        txtTypeOnderzoek().Text = "Select an Item"

        If SecondaryComboBox().Text = "Change Frequency" Then
            SecondaryComboBox().Text = "Change Frequency"
        End If

        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Same swap for the phase combo box and its text box. It is triggered by "New Choice" and
    ''' moves the combo box to tab index 1012.
    ''' </summary>
    Private Sub ResetThirdEntryBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimaryComboBox.SelectedIndexChanged

        Cursor.Current = Cursors.WaitCursor

        If SharedState.blnComboBoxChanged = True Then

            If PrimaryComboBox().Text = "New Choice" Then
                txtFase().Text = "Select a Choice"
                PrimaryComboBox().Visible = False
                txtFase().TabIndex = PrimaryComboBox().TabIndex
                PrimaryComboBox().TabIndex = 1012
                txtFase().Visible = True
            End If

            If PrimaryComboBox().Text = "Select an Item" Then
                txtFase().Text = "Change Frequency"
            End If

            BackgroundPanel().Focus()

            ' Focus goes to the phase text box only when the combo box text is "Select a Choice".
            ' Otherwise it stays on the combo box.
            If PrimaryComboBox().Text = "Select a Choice" Then
                txtFase().Focus()
            Else
                PrimaryComboBox().Focus()
            End If

        End If

        Cursor.Current = Cursors.Default

        Me.Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Commit counterpart of ResetThirdEntryBox. It follows the same steps and flag handling as
    ''' CommitFirstEditedItem.
    ''' </summary>
    Private Sub CommitThirdEditedItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFase.LostFocus
        SharedState.blnComboBoxChanged = False
        ResizeLayout()
        Dim BlnWasItemChanged As Boolean = False
        For Each iTem As Object In PrimaryComboBox().Items
            If iTem.ToString = txtFase().Text Then
                BlnWasItemChanged = True
            End If
        Next

        txtFase().Visible = False
        PrimaryComboBox().Visible = True

        ' For example, with items "Auger" and "New Choice" and "Probe" typed, the list becomes
        ' "Auger", "Probe", "New Choice" with "Probe" selected. "New Choice" stays the last entry.
        If BlnWasItemChanged = False And Not txtFase().Text = "Select an Item" Then
            PrimaryComboBox().Items.Remove("New Choice")
            PrimaryComboBox().Items.Add(txtFase().Text)
            PrimaryComboBox().Items.Add("New Choice")
            PrimaryComboBox().SelectedItem = txtFase().Text
        End If

        PrimaryComboBox().TabIndex = txtFase().TabIndex
        txtFase().TabIndex = 1012
        ' Resets the hidden phase text box to the placeholder text that ResetThirdEntryBox also writes.
        txtFase().Text = "Change Frequency"

        If PrimaryComboBox().Text = "Change Frequency" Then
            PrimaryComboBox().Text = "Change Freq<>uency"
        End If
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Moves focus to the location name box when it sits in one of the three text boxes that the commit
    ''' handlers hide. Focus anywhere else is left alone.
    ''' </summary>
    Private Sub FocusFallbackControl()

        If txtVeiligheidsniveau().Focused = True Or txtTypeOnderzoek().Focused = True Or txtFase().Focused = True Then
            txtLocatieNaam().Focus()
        End If

    End Sub

    ''' <summary>
    ''' KeyPress filter for the digits-only inputs, the house numbers of the sponsor and the location
    ''' addresses. Digits and control characters such as Backspace
    ''' pass through, and every other character is marked handled so it is not inserted.
    ''' Char.IsDigit accepts any Unicode decimal digit, not only 0 to 9.
    ''' </summary>
    Private Sub FilterDigitKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOpdrachtgeverAdres1Nr.KeyPress, txtLocatieAdres1Nr.KeyPress
        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            ' allow digits and control chars
        Else
            ' if it is not accepted, set Handled to tell
            ' Windows Forms not to process it
            e.Handled = True
        End If
    End Sub

End Class
End Namespace

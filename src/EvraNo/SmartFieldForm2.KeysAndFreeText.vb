Imports [Shared]

Namespace EvraNo
Partial Public Class SmartFieldForm2
    Inherits Form

    ''' <summary>
    ''' Handles every KeyDown on the form. Arrow keys pressed in the edge fields of a tab jump to
    ''' another tab, and other arrow presses inside one of the four tab panels are passed on to
    ''' Navigate. Right and Left cycle through all four tabs, wrapping from 3 to 0 and from 0 to 3.
    ''' Down and Up move one tab without wrapping. For example, Right with tab 3 selected and the
    ''' choice combo box focused selects tab 0 and focuses the search text box.
    ''' </summary>
    Private Sub HandleArrowKeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Set whenever a tab jump is made, so the same key press is not also handled by the
        ' Navigate step at the end.
        Dim blnCursorMovedAlready As Boolean = False

        ' Code for the right arrow key.
        If e.KeyCode = Keys.Right Then
            ' And does not short-circuit, so every branch evaluates both the tab index test and
            ' the Focused test.
            If GetMainTabs().SelectedIndex = 0 And GetNameTextBox().Focused = True Then
                GetMainTabs().SelectedIndex = 1
                GetStateTextBox().Focus()
                blnCursorMovedAlready = True
            ElseIf GetMainTabs().SelectedIndex = 1 And GetCityBox().Focused = True Then
                GetMainTabs().SelectedIndex = 2
                ReferenceTextBox().Focus()
                blnCursorMovedAlready = True
            ElseIf GetMainTabs().SelectedIndex = 2 And SearchTextBox().Focused = True Then
                GetMainTabs().SelectedIndex = 3
                GetPhoneBox().Focus()
                blnCursorMovedAlready = True
            ElseIf GetMainTabs().SelectedIndex = 3 And GetChoiceComboBox().Focused = True Then
                GetMainTabs().SelectedIndex = 0
                GetSearchTextBox().Focus()
                blnCursorMovedAlready = True
            End If
        End If

        ' Code for the left arrow key.
        If e.KeyCode = Keys.Left Then
            ' Left from a field that Right lands on goes back to the field Right lands on in the
            ' previous tab. So the state box on tab 1 returns to the search text box, not to the
            ' name box that Right leaves from.
            If GetMainTabs().SelectedIndex = 0 And GetSearchTextBox().Focused = True Then
                GetMainTabs().SelectedIndex = 3
                GetPhoneBox().Focus()
                blnCursorMovedAlready = True
            ElseIf GetMainTabs().SelectedIndex = 1 And GetStateTextBox().Focused = True Then
                GetMainTabs().SelectedIndex = 0
                GetSearchTextBox().Focus()
                blnCursorMovedAlready = True
            ElseIf GetMainTabs().SelectedIndex = 2 And ReferenceTextBox().Focused = True Then
                GetMainTabs().SelectedIndex = 1
                GetStateTextBox().Focus()
                blnCursorMovedAlready = True
            ElseIf GetMainTabs().SelectedIndex = 3 And GetPhoneBox().Focused = True Then
                GetMainTabs().SelectedIndex = 2
                ReferenceTextBox().Focus()
                blnCursorMovedAlready = True
            End If
        End If

        ' Code for the down arrow key.
        If e.KeyCode = Keys.Down Then
            ' Same moves as Right, but there is no branch for tab 3. Down on the last tab
            ' therefore falls through to the Navigate step.
            If GetMainTabs().SelectedIndex = 0 And GetNameTextBox().Focused = True Then
                GetMainTabs().SelectedIndex = 1
                GetStateTextBox().Focus()
                blnCursorMovedAlready = True
            ElseIf GetMainTabs().SelectedIndex = 1 And GetCityBox().Focused = True Then
                GetMainTabs().SelectedIndex = 2
                ReferenceTextBox().Focus()
                blnCursorMovedAlready = True
            ElseIf GetMainTabs().SelectedIndex = 2 And SearchTextBox().Focused = True Then
                GetMainTabs().SelectedIndex = 3
                GetPhoneBox().Focus()
                blnCursorMovedAlready = True
            End If
        End If

        ' Code for the up arrow key.
        If e.KeyCode = Keys.Up Then
            ' Up from a tab's landing field returns to the field that Down leaves from on the
            ' previous tab. For example, the state box on tab 1 goes back to the name box on tab
            ' 0.
            If GetMainTabs().SelectedIndex = 1 And GetStateTextBox().Focused = True Then
                GetMainTabs().SelectedIndex = 0
                GetNameTextBox().Focus()
                blnCursorMovedAlready = True
            ElseIf GetMainTabs().SelectedIndex = 2 And ReferenceTextBox().Focused = True Then
                GetMainTabs().SelectedIndex = 1
                GetCityBox().Focus()
                blnCursorMovedAlready = True
            ElseIf GetMainTabs().SelectedIndex = 3 And GetPhoneBox().Focused = True Then
                GetMainTabs().SelectedIndex = 2
                SearchTextBox().Focus()
                blnCursorMovedAlready = True
            End If

            ' These checks run after the Up jumps above, so they see the tab just selected. When
            ' FindFocusedChild returns Nothing for that tab's panel, focus goes to the tab's
            ' default field. They do not set blnCursorMovedAlready, so the Navigate step below
            ' still runs for this key.
            If GetMainTabs().SelectedIndex = 0 And DrillingHelpers.FindFocusedChild(GetActionPanel()) Is Nothing Then
                GetSearchTextBox().Focus()
            End If
            If GetMainTabs().SelectedIndex = 1 And DrillingHelpers.FindFocusedChild(GetFooterPanel()) Is Nothing Then
                GetStateTextBox().Focus()
            End If
            If GetMainTabs().SelectedIndex = 2 And DrillingHelpers.FindFocusedChild(GetToolbarPanel()) Is Nothing Then
                ReferenceTextBox().Focus()
            End If
            If GetMainTabs().SelectedIndex = 3 And DrillingHelpers.FindFocusedChild(ContentPanel()) Is Nothing Then
                GetPhoneBox().Focus()
            End If
        End If

        If blnCursorMovedAlready = False Then
            ' Starts as a new Panel that belongs to no tab. If none of the four panels has a
            ' focused direct child, the identity test below fails and the key is left unhandled.
            Dim WhichControl As New Panel
            ' Only the direct children in each panel's Controls are examined. If more than one
            ' panel matches, a later loop overrides an earlier one.
            For Each textbox As Control In GetActionPanel().Controls
                If textbox.Focused = True Then
                    WhichControl = GetActionPanel()
                End If
            Next
            For Each textbox As Control In GetFooterPanel().Controls
                If textbox.Focused = True Then
                    WhichControl = GetFooterPanel()
                End If
            Next
            For Each textbox As Control In GetToolbarPanel().Controls
                If textbox.Focused = True Then
                    WhichControl = GetToolbarPanel()
                End If
            Next
            For Each textbox As Control In ContentPanel().Controls
                If textbox.Focused = True Then
                    WhichControl = ContentPanel()
                End If
            Next

            If (WhichControl Is GetActionPanel() Or WhichControl Is GetFooterPanel() Or WhichControl Is GetToolbarPanel() Or WhichControl Is ContentPanel()) AndAlso (e.KeyCode = Keys.Left Or _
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
    ''' Swaps the first combo box for its text box so a new entry can be typed. While
    ''' SharedState.blnComboBoxChanged is False, it does nothing but reset the cursor and menu.
    ''' </summary>
    Private Sub ResetFirstEntryBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChoiceComboBox.SelectedIndexChanged

        Cursor.Current = Cursors.WaitCursor

        If SharedState.blnComboBoxChanged = True Then

            ' The text box takes over the combo box's tab position, and the hidden combo box is
            ' moved to tab index 1000.
            If GetChoiceComboBox().Text = "Select a Date Range" Then
                GetStreetBox().Text = "New Choice"
                GetChoiceComboBox().Visible = False
                GetStreetBox().TabIndex = GetChoiceComboBox().TabIndex
                GetChoiceComboBox().TabIndex = 1000
                GetStreetBox().Visible = True
            End If

            If GetChoiceComboBox().Text = "Change Frequency" Then
                GetStreetBox().Text = "Select an Item"
            End If

            GetMainPanel().Focus()

            ' Focus goes to the text box only when the combo box text is "Change Frequency". Any
            ' other value puts focus on the combo box.
            If GetChoiceComboBox().Text = "Change Frequency" Then
                GetStreetBox().Focus()
            Else
                GetChoiceComboBox().Focus()
            End If

        End If

        Cursor.Current = Cursors.Default

        Me.Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Folds the text typed in the first text box back into its combo box and shows the combo box
    ''' again. The flag is held False for the whole method, so the reset handlers, which act only
    ''' while it is True, make no swap in response to list changes made here. It is set back to True
    ''' at the end.
    ''' </summary>
    Private Sub CommitFirstEditedItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetStreetBox.LostFocus
        SharedState.blnComboBoxChanged = False
        ResizeLayout()
        Dim BlnWasItemChanged As Boolean = False
        ' BlnWasItemChanged ends True when the typed text equals the ToString of an existing item,
        ' which is an exact, case-sensitive match. In that case the list and the selection are
        ' left as they are.
        For Each iTem As Object In GetChoiceComboBox().Items
            If iTem.ToString = GetStreetBox().Text Then
                BlnWasItemChanged = True
            End If
        Next

        GetStreetBox().Visible = False
        GetChoiceComboBox().Visible = True

        ' For new text, one fixed entry is removed, the typed text is appended, a fixed entry is
        ' appended after it, and the typed text becomes the selection.
        If BlnWasItemChanged = False And Not GetStreetBox().Text = "Change Freq<>uency" Then
            GetChoiceComboBox().Items.Remove("New Choice")
            GetChoiceComboBox().Items.Add(GetStreetBox().Text)
            GetChoiceComboBox().Items.Add("Select a Date Range")
            GetChoiceComboBox().SelectedItem = GetStreetBox().Text
        End If

        GetChoiceComboBox().TabIndex = GetStreetBox().TabIndex
        GetStreetBox().TabIndex = 1001
        ' Puts the hidden text box back to its placeholder so the next swap starts from a known
        ' value.
        GetStreetBox().Text = "Select an Item"

        If GetChoiceComboBox().Text = "Select a Choice" Then
            GetChoiceComboBox().Text = "Select an Item"
        End If

        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Same swap as ResetFirstEntryBox, here for the secondary combo box and the search box. It is
    ''' triggered by "New Choice" and moves the combo box to tab index 1011.
    ''' </summary>
    Private Sub ConfirmEntryText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondaryComboBox.SelectedIndexChanged

        Cursor.Current = Cursors.WaitCursor

        If SharedState.blnComboBoxChanged = True Then

            If SecondaryComboBox().Text = "New Choice" Then
                GetSearchBox().Text = "Select a Choice"
                SecondaryComboBox().Visible = False
                GetSearchBox().TabIndex = SecondaryComboBox().TabIndex
                SecondaryComboBox().TabIndex = 1011
                GetSearchBox().Visible = True
            End If

            If SecondaryComboBox().Text = "Change Freq<>uency" Then
                GetSearchBox().Text = "Select an Item"
            End If

            GetMainPanel().Focus()

            If SecondaryComboBox().Text = "New Choice" Then
                GetSearchBox().Focus()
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
    Private Sub CommitSecondEditedItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetSearchBox.LostFocus
        SharedState.blnComboBoxChanged = False
        ResizeLayout()
        Dim BlnWasItemChanged As Boolean = False
        For Each iTem As Object In SecondaryComboBox().Items
            If iTem.ToString = GetSearchBox().Text Then
                BlnWasItemChanged = True
            End If
        Next

        GetSearchBox().Visible = False
        SecondaryComboBox().Visible = True

        ' Here the removed entry is "Select a Date Range" and "New Choice" is appended after the
        ' typed text.
        If BlnWasItemChanged = False And Not GetSearchBox().Text = "Select an Item" Then
            SecondaryComboBox().Items.Remove("Select a Date Range")
            SecondaryComboBox().Items.Add(GetSearchBox().Text)
            SecondaryComboBox().Items.Add("New Choice")
            SecondaryComboBox().SelectedItem = GetSearchBox().Text
        End If

        SecondaryComboBox().TabIndex = GetSearchBox().TabIndex
        GetSearchBox().TabIndex = 1011
        GetSearchBox().Text = "Select an Item"

        If SecondaryComboBox().Text = "Change Frequency" Then
            SecondaryComboBox().Text = "Change Frequency"
        End If

        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Same swap for the primary combo box and the title box. It is triggered by "New Choice" and
    ''' moves the combo box to tab index 1012.
    ''' </summary>
    Private Sub ResetThirdEntryBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimaryComboBox.SelectedIndexChanged

        Cursor.Current = Cursors.WaitCursor

        If SharedState.blnComboBoxChanged = True Then

            If PrimaryComboBox().Text = "New Choice" Then
                GetTitleBox().Text = "Select a Choice"
                PrimaryComboBox().Visible = False
                GetTitleBox().TabIndex = PrimaryComboBox().TabIndex
                PrimaryComboBox().TabIndex = 1012
                GetTitleBox().Visible = True
            End If

            If PrimaryComboBox().Text = "Select an Item" Then
                GetTitleBox().Text = "Change Frequency"
            End If

            GetMainPanel().Focus()

            ' Focus goes to the title box only when the combo box text is "Select a Choice".
            ' Otherwise it stays on the combo box.
            If PrimaryComboBox().Text = "Select a Choice" Then
                GetTitleBox().Focus()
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
    Private Sub CommitThirdEditedItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetTitleBox.LostFocus
        SharedState.blnComboBoxChanged = False
        ResizeLayout()
        Dim BlnWasItemChanged As Boolean = False
        For Each iTem As Object In PrimaryComboBox().Items
            If iTem.ToString = GetTitleBox().Text Then
                BlnWasItemChanged = True
            End If
        Next

        GetTitleBox().Visible = False
        PrimaryComboBox().Visible = True

        ' For example, with items "Auger" and "New Choice" and "Probe" typed, the list becomes
        ' "Auger", "Probe", "New Choice" with "Probe" selected. "New Choice" stays the last entry.
        If BlnWasItemChanged = False And Not GetTitleBox().Text = "Select an Item" Then
            PrimaryComboBox().Items.Remove("New Choice")
            PrimaryComboBox().Items.Add(GetTitleBox().Text)
            PrimaryComboBox().Items.Add("New Choice")
            PrimaryComboBox().SelectedItem = GetTitleBox().Text
        End If

        PrimaryComboBox().TabIndex = GetTitleBox().TabIndex
        GetTitleBox().TabIndex = 1012
        ' Resets the hidden title box to the placeholder text that ResetThirdEntryBox also writes.
        GetTitleBox().Text = "Change Frequency"

        If PrimaryComboBox().Text = "Change Frequency" Then
            PrimaryComboBox().Text = "Change Freq<>uency"
        End If
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Moves focus to the phone box when it sits in one of the three text boxes that the commit
    ''' handlers hide. Focus anywhere else is left alone.
    ''' </summary>
    Private Sub FocusFallbackControl()

        If GetStreetBox().Focused = True Or GetSearchBox().Focused = True Or GetTitleBox().Focused = True Then
            GetPhoneBox().Focus()
        End If

    End Sub

    ''' <summary>
    ''' KeyPress filter for the digits-only inputs, the house numbers of the sponsor and the location
    ''' addresses. Digits and control characters such as Backspace
    ''' pass through, and every other character is marked handled so it is not inserted.
    ''' Char.IsDigit accepts any Unicode decimal digit, not only 0 to 9.
    ''' </summary>
    Private Sub FilterDigitKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NameTextBox.KeyPress, GetCommentBox.KeyPress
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

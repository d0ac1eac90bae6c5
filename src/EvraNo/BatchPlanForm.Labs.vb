Imports [Shared]

Namespace EvraNo
Partial Public Class BatchPlanForm
    Inherits System.Windows.Forms.Form
    
#Region "Event Sinks"

    ''' <summary>
    ''' Turns the text typed in MachineText into a MachineCombo entry, then hides the text box
    ''' and shows the combo again. The combo items are changed while SharedState.blnComboBoxChanged
    ''' is false, so handlers that test that flag, such as ShowLabEntry, do nothing for these
    ''' changes.
    ''' </summary>
    Private Sub CommitMachineEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles MachineText.LostFocus
        SharedState.blnComboBoxChanged = False

        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)

        Dim blnItemMatch As Boolean = False

        Dim itm As Object
        For Each itm In MachineCombo.Items 'loop through combobox items
            ' The match is an exact, case-sensitive string compare. The loop runs over every item
            ' even after a match is found.
            If itm.ToString = MachineText.Text Then blnItemMatch = True
        Next
        MachineText.Visible = False
        MachineCombo.Visible = True

        'If the text is not in the list then add it to the combobox, add other, and select it
        If Not blnItemMatch And Not MachineText.Text = "     Choose or type one.....     " Then
            ' The separator item is removed. Then the typed name is appended and "Other" is
            ' appended after it, and the new name is selected. For example, typing "Acme" leaves
            ' the items ending in "Acme", "Other".
            MachineCombo.Items.Remove("------------------------------")
            MachineCombo.Items.Add(MachineText.Text)
            MachineCombo.Items.Add("Other")
            MachineCombo.SelectedItem = MachineText.Text
        End If
        ' The combo takes back the text box's tab slot and the hidden text box is parked at 1005.
        MachineCombo.TabIndex = MachineText.TabIndex
        MachineText.TabIndex = 1005
        ' Resets the text box to its prompt text, ready for the next time it is shown.
        MachineText.Text = "(Bill Recipient if shipper is other than"
        ' If the combo still shows its choose prompt, that prompt is replaced by the same text now
        ' put in the text box.
        If MachineCombo.Text = "     Choose one or type ship method.....     " Then
            MachineCombo.Text = "(Bill Recipient if shipper is other than"
        End If
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Runs only while SharedState.blnComboBoxChanged is true, so the combo changes made inside
    ''' CommitMachineEntry and CommitLabEntry are ignored. Picking "Other" swaps LabCombo for
    ''' LabText so a new lab name can be typed. Any other pick is stored in SharedState.strLab.
    ''' </summary>
    Private Sub ShowLabEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabCombo.SelectedIndexChanged
        If SharedState.blnComboBoxChanged Then
            Cursor.Current = Cursors.WaitCursor

            If LabCombo.Text = "Other" Then
                LabText.Text = "     Type lab name if lab is not listed..... "
                LabCombo.Visible = False
                ' The text box takes over the combo's tab slot, and the hidden combo is parked at
                ' 1000.
                LabText.TabIndex = LabCombo.TabIndex
                LabCombo.TabIndex = 1000
                LabText.Visible = True
                LabText.Enabled = True
                ' Focus goes to the panel first and then to the text box, which was just made
                ' visible and enabled.
                ContentPanel.Focus()
                LabText.Focus()
            Else
                SharedState.strLab = LabCombo.Text
                LabCombo.Focus()
            End If
            Cursor.Current = Cursors.Default
        End If
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Commits a typed lab name and swaps LabText back to LabCombo rebound to the
    ''' updated lab list. The flag stays false throughout, so any handler call triggered by the
    ''' rebinding or by setting the text does nothing.
    ''' </summary>
    Private Sub CommitLabEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabText.LostFocus
        SharedState.blnComboBoxChanged = False

        If Not LabText.Text = "     Type lab name if lab is not listed..... " Then
            AddAdditionalLab()
            DrillingHelpers.SaveLabToRegistry(LabText.Text)
        End If

        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        LabText.Visible = False
        LabText.Enabled = False
        ' The combo takes back the text box's tab slot and the hidden text box is parked at 1000.
        LabCombo.TabIndex = LabText.TabIndex
        LabText.TabIndex = 1000
        LabCombo.Visible = True
        ' Rebinding to strLabArray picks up the lab that AddAdditionalLab may have just appended.
        ' Setting Text afterwards shows the typed name in the combo.
        LabCombo.DataSource = SharedState.strLabArray
        LabCombo.Text = LabText.Text
        LabText.Text = "     Type lab name if lab is not listed..... "

        SharedState.blnComboBoxChanged = True

        Menu = _mainMenu
    End Sub

#End Region

    ''' <summary>
    ''' Adds the name typed in LabText to both shared lab arrays, unless the text box is
    ''' hidden, holds "(select one)", or the name already exactly matches a LabCombo item.
    ''' </summary>
    Private Sub AddAdditionalLab()
        If LabText.Visible And Not LabText.Text = "(select one)" Then
            Dim blnItemMatch As Boolean = False
            Dim itm As Object
            For Each itm In LabCombo.Items 'loop through combobox items
                If itm.ToString = LabText.Text Then
                    blnItemMatch = True
                End If
            Next
            If blnItemMatch = False Then
                ' Grows the array by one slot, creating a one-element array when it is Nothing.
                ' For example, Nothing becomes slot 0, and an array with UBound 2 becomes UBound 3
                ' with the name in slot 3.
                If SharedState.strAdditionalLabsArray Is Nothing Then
                    ReDim SharedState.strAdditionalLabsArray(0)
                Else
                    ReDim Preserve SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray) + 1)
                End If
                SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray)) = LabText.Text
                ' The data object is handed the same array, now holding the new name.
                SharedState.myB2B6Data.AdditionalLabs = SharedState.strAdditionalLabsArray

                ' strLabArray must already exist here. It grows by one, the new lab takes the old
                ' last slot, and the prompt moves to the new last slot. For example, [A, B,
                ' prompt] becomes [A, B, New, prompt], so the prompt always stays last.
                ReDim Preserve SharedState.strLabArray(UBound(SharedState.strLabArray) + 1)
                SharedState.strLabArray(UBound(SharedState.strLabArray) - 1) = LabText.Text
                SharedState.strLabArray(UBound(SharedState.strLabArray)) = "     Type lab name if lab is not listed..... "
            End If
        End If
    End Sub

    ''' <summary>
    ''' If any of the listed text inputs has focus, focus is moved to FirstTextBox.
    ''' </summary>
    Private Sub EnsureControlFocus()
        If SecondHiddenTextBox.Focused Or FirstHiddenTextBox.Focused Or FourthTextBox.Focused Or ThirdHiddenTextBox.Focused Or MachineText.Focused Or CountText.Focused Or LabText.Focused Then
            FirstTextBox.Focus()
        End If
    End Sub

#Region "Key Down Sink"

    ''' <summary>
    ''' Arrow keys move between the six tabs of MainTabs and, within a tab, between the controls on
    ''' that tab's panel. SharedState.blnTabControlChanged is false while this runs and is set true
    ''' at the end.
    ''' </summary>
    Private Sub HandleArrowKeyNavigation(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        'tabcontol catch
        SharedState.blnTabControlChanged = False

        Dim blnTab As Boolean = False
        'tab Down on right panel
        If e.KeyCode = Keys.Down Then

            ' Down always leaves tab 0 for tab 1. From the other tabs it moves on only when that
            ' tab's listed last input has focus. Tab 5 wraps to tab 0 without focusing a control.
            If MainTabs.SelectedIndex = 0 Then
                MainTabs.SelectedIndex = 1
                MaterialCombo.Focus()
                blnTab = True

            ElseIf MainTabs.SelectedIndex = 1 And FifthTextBox.Focused Then
                MainTabs.SelectedIndex = 2
                PlanCombo.Focus()
                blnTab = True
            ElseIf MainTabs.SelectedIndex = 2 And NotesText.Focused Then
                MainTabs.SelectedIndex = 3
                GrabCountText.Focus()
                blnTab = True
            ElseIf MainTabs.SelectedIndex = 3 And LabCombo.Focused Then
                MainTabs.SelectedIndex = 4
                CommentTextBox.Focus()
                blnTab = True
            ElseIf MainTabs.SelectedIndex = 4 And CommentTextBox.Focused Then
                MainTabs.SelectedIndex = 5
                TenthTextBox.Focus()
                blnTab = True

            ElseIf MainTabs.SelectedIndex = 5 And TenthTextBox.Focused Then
                MainTabs.SelectedIndex = 0

                blnTab = True

            End If

        End If
        'tab Up on right panel
        If e.KeyCode = Keys.Up Then
            ' Up from tab 0 wraps to tab 5. From the other tabs it moves back only when that tab's
            ' listed first input has focus.
            If MainTabs.SelectedIndex = 0 Then
                MainTabs.SelectedIndex = 5
                TenthTextBox.Focus()
                blnTab = True

            ElseIf MainTabs.SelectedIndex = 1 And MaterialCombo.Focused Then
                MainTabs.SelectedIndex = 0

                blnTab = True
            ElseIf MainTabs.SelectedIndex = 2 And PlanCombo.Focused Then
                MainTabs.SelectedIndex = 1
                FifthTextBox.Focus()
                blnTab = True
            ElseIf MainTabs.SelectedIndex = 3 And (SaveButton.Focused Or GrabCountText.Focused) Then
                MainTabs.SelectedIndex = 2
                NotesText.Focus()
                blnTab = True
            ElseIf MainTabs.SelectedIndex = 4 And CommentTextBox.Focused Then
                MainTabs.SelectedIndex = 3
                LabCombo.Focus()
                blnTab = True
            ElseIf MainTabs.SelectedIndex = 5 And TenthTextBox.Focused Then
                MainTabs.SelectedIndex = 4
                CommentTextBox.Focus()
                blnTab = True
            End If

            ' This block checks the index the block above may have just set. For example, Up from
            ' tab 1 with MaterialCombo focused lands on tab 0 with nothing focused there, so it goes
            ' on to tab 5 and focuses TenthTextBox. For the other tabs, if nothing on the current
            ' tab's panel has focus, that tab's entry control is focused.
            If MainTabs.SelectedIndex = 0 And DrillingHelpers.FindFocusedChild(FooterPanel) Is Nothing Then
                MainTabs.SelectedIndex = 5
                TenthTextBox.Focus()
                blnTab = True
            ElseIf MainTabs.SelectedIndex = 1 And DrillingHelpers.FindFocusedChild(DetailPanel) Is Nothing Then
                FifthTextBox.Focus()
                blnTab = True
            ElseIf MainTabs.SelectedIndex = 2 And DrillingHelpers.FindFocusedChild(SecondPanel) Is Nothing Then
                NotesText.Focus()
                blnTab = True
            ElseIf MainTabs.SelectedIndex = 3 And DrillingHelpers.FindFocusedChild(ActionPanel) Is Nothing Then
                LabCombo.Focus()
                blnTab = True
            ElseIf MainTabs.SelectedIndex = 4 And DrillingHelpers.FindFocusedChild(CommentPanel) Is Nothing Then
                CommentTextBox.Focus()
                blnTab = True
            ElseIf MainTabs.SelectedIndex = 5 And DrillingHelpers.FindFocusedChild(FirstPanel) Is Nothing Then
                TenthTextBox.Focus()
                blnTab = True
            End If
        End If

        ' Finds the panel that holds the focused control. Later loops override earlier ones. If no
        ' control matches, pnlControl stays a new empty Panel that none of the checks below
        ' accept, so the key is left unhandled.
        If blnTab = False Then
            Dim pnlControl As New Panel
            Dim ctl As Control
            For Each ctl In FooterPanel.Controls
                If ctl.Focused Then
                    pnlControl = FooterPanel
                End If
            Next
            For Each ctl In DetailPanel.Controls
                If ctl.Focused Then
                    pnlControl = DetailPanel
                End If
            Next
            For Each ctl In SecondPanel.Controls
                If ctl.Focused Then
                    pnlControl = SecondPanel
                End If
            Next
            For Each ctl In ActionPanel.Controls
                If ctl.Focused Then
                    pnlControl = ActionPanel
                End If
            Next
            For Each ctl In CommentPanel.Controls
                If ctl.Focused Then
                    pnlControl = CommentPanel
                End If
            Next
            For Each ctl In FirstPanel.Controls
                If ctl.Focused Then
                    pnlControl = FirstPanel
                End If
            Next

            ' If pnlControl and control is in range

            If ((pnlControl Is FooterPanel) Or (pnlControl Is DetailPanel) Or (pnlControl Is SecondPanel) Or (pnlControl Is ActionPanel) Or (pnlControl Is FirstPanel)) _
            AndAlso ((e.KeyCode = Keys.Left) _
            Or (e.KeyCode = Keys.Up) _
            Or (e.KeyCode = Keys.Right) _
            Or (e.KeyCode = Keys.Down)) Then
                ' For these five panels all four arrows go to Navigate, and its return value
                ' decides e.Handled.
                Dim Navigate As New Navigate
                If e.KeyCode = Keys.Up Then
                    e.Handled = Navigate.Up(pnlControl)
                End If
                If e.KeyCode = Keys.Down Then
                    e.Handled = Navigate.Down(pnlControl)
                End If
                If e.KeyCode = Keys.Right Then
                    e.Handled = Navigate.Right(pnlControl)
                End If
                If e.KeyCode = Keys.Left Then
                    e.Handled = Navigate.Left(pnlControl)
                End If
            End If
            ' On CommentPanel only Up and Down are routed to Navigate. Left and Right leave
            ' e.Handled false.
            If (pnlControl Is CommentPanel) AndAlso ((e.KeyCode = Keys.Left) Or (e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Right) Or (e.KeyCode = Keys.Down)) Then
                Dim Navigate As New Navigate
                If e.KeyCode = Keys.Up Then
                    e.Handled = Navigate.Up(pnlControl)
                End If
                If e.KeyCode = Keys.Down Then
                    e.Handled = Navigate.Down(pnlControl)
                End If
            End If
        End If

        SharedState.blnTabControlChanged = True
    End Sub

#End Region

End Class

End Namespace

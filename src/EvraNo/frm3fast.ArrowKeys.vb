Namespace EvraNo
    Partial Public Class frm3fast
        Inherits System.Windows.Forms.Form

        Private Sub ShowEditorForSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommentTextBox.LostFocus
            ' The flag stays False while the list and editor are changed below and is set back to
            ' True only at the end.
            [Shared].SharedState.blnComboBoxChanged = False
            If CommentTextBox.Text <> "" And CommentTextBox.Text <> "Andere..." Then
                ' Typed text is added only when it is non-empty, not the editor's "Andere..." start
                ' text, not already in SortBox and ModeBox matches the decoded mode string, so
                ' duplicates never enter the list.
                If Not [Shared].DrillingHelpers.ComboContainsItem(SortBox, CommentTextBox.Text, False) Then
                    If ModeBox.Text = [Shared].StringDecryptor.DecodeString(1261223375) Then
                        SortBox.Items.Add(CommentTextBox.Text)
                        SortBox.SelectedText = CommentTextBox.Text
                    End If
                End If
            End If
            [Shared].DrillingHelpers.CollapseSipPanel(Me, FirstPanel)
            CommentTextBox.Visible = False
            CommentTextBox.Enabled = False
            SortBox.TabIndex = CommentTextBox.TabIndex
            CommentTextBox.TabIndex = 1000 ' to prevent next panel from presenting
            SortBox.Visible = True ' Else the main menu is also visible !
            ' This copy must come before the next line overwrites the editor text, or the typed
            ' value would be lost.
            SortBox.Text = CommentTextBox.Text
            CommentTextBox.Text = "New Item" ' Temporary to fill overridable tabpage title
            [Shared].SharedState.blnComboBoxChanged = True
            ' This restores the form menu kept in _mainMenu.
            Menu = _mainMenu
        End Sub

        Private Sub HandleArrowKeyNavigation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            [Shared].SharedState.blnTabControlChanged = False
            ' This starts as a fresh Panel that belongs to no panel, so the check below passes
            ' only if a focused control was found. If several panels matched, the last loop to
            ' match would win.
            Dim panelerror As New Panel
            For Each ctrl As Control In SecondPanel.Controls
                If ctrl.Focused = True Then panelerror = SecondPanel
            Next
            For Each ctrl As Control In ThirdPanel.Controls
                If ctrl.Focused = True Then panelerror = ThirdPanel
            Next
            For Each ctrl As Control In FourthPanel.Controls
                If ctrl.Focused = True Then panelerror = FourthPanel
            Next
            If panelerror Is SecondPanel Or panelerror Is ThirdPanel Or panelerror Is FourthPanel Then
                ' keydown with arrowkeys only when textbox are in the same panel
                If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
                    Dim nav As New Navigate
                    ' e.Handled takes whatever Navigate returns, so an unhandled key keeps its
                    ' default behaviour.
                    If e.KeyCode = Keys.Up Then e.Handled = nav.Up(panelerror)
                    If e.KeyCode = Keys.Down Then e.Handled = nav.Down(panelerror)
                    If e.KeyCode = Keys.Right Then e.Handled = nav.Right(panelerror)
                    If e.KeyCode = Keys.Left Then e.Handled = nav.Left(panelerror)
                End If
            End If
            If (e.KeyCode = Keys.Enter) Then
                ' Enter moves from the first tab to the second only while MainListBox has focus.
                If (MainTabControl.SelectedIndex = 0) And (MainListBox.Focused = True) Then MainTabControl.SelectedIndex = 1
            End If
            [Shared].SharedState.blnTabControlChanged = True
        End Sub
    End Class
End Namespace

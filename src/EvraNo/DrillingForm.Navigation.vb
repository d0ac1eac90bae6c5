Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingForm
    Inherits System.Windows.Forms.Form

    Private Sub WireFocusEvents()
        ' Only direct children of MainPanel are wired, so FooterPanel controls never trigger this
        ' check on focus.
        For Each ctl As Control In MainPanel.Controls
            If TypeOf ctl Is TextBox _
            Or TypeOf ctl Is ComboBox _
            Or TypeOf ctl Is CheckBox _
            Or TypeOf ctl Is ListBox _
            Or TypeOf ctl Is Button Then
                AddHandler ctl.GotFocus, AddressOf UpdateMessagePanel
            End If
        Next

        ' Opening either menu runs the same check, so the menus are re-disabled while this form's
        ' message panel is showing.
        AddHandler NextMenuItem.Popup, AddressOf UpdateMessagePanel
        AddHandler CommandsMenuItem.Popup, AddressOf UpdateMessagePanel

    End Sub

    Private Sub UpdateMessagePanel(ByVal sender As Object, ByVal e As System.EventArgs)
        If SharedState.blnTextBoxChanged = True Then
            If SharedState.MessagePanel.IsDisposed = False Then
                ' The panel counts only if it belongs to this form, meaning its name is this
                ' form's name plus "_WP", and it is currently visible.
                If SharedState.MessagePanel.Name = Me.Name & "_WP" And SharedState.MessagePanel.Visible = True Then
                    DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                    DrillingHelpers.DisableMenuItems(NextMenuItem, CommandsMenuItem)
                End If
            Else
                ' A disposed message panel means it was closed, so the menus are re-enabled.
                DrillingHelpers.EnableMenuItems(NextMenuItem, CommandsMenuItem)
            End If
        End If

    End Sub

    Private Sub HandleArrowKeys(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' This placeholder is neither MainPanel nor FooterPanel, so the footer branches are
        ' skipped unless a focused child is found below.
        Dim ctlsender As New Panel
        Dim ctlFocus As String = ""
        Dim Ctrl As Integer
        Dim Direction As Navigate

        For Each ctl As Control In CType(MainPanel, Control).Controls
            If ctl.Focused Then
                ctlsender = MainPanel
                ctlFocus = ctl.Name
            End If
        Next

        ' The footer is scanned second, so if both panels report a focused child, FooterPanel
        ' wins.
        For Each ctl As Control In CType(FooterPanel, Control).Controls
            If ctl.Focused Then
                ctlsender = FooterPanel
                ctlFocus = ctl.Name
            End If
        Next

        If e.KeyCode = Keys.Up And ctlsender.Name = FooterPanel.Name Then

            If ctlFocus = txtDerajat.Name _
            Or ctlFocus = txtDegree.Name _
            Or ctlFocus = txtSudut.Name _
            Or ctlFocus = cbDerajat.Name _
            Or ctlFocus = BoringDetailsButton.Name _
            Or ctlFocus = DepthTextBox.Name Then
                Me.ChoiceBox.Focus()
                e.Handled = True
            End If

            If ctlFocus = LevelTextBox.Name _
            Or ctlFocus = LevelComboBox.Name Then
                Me.DrillingNameTextBox.Focus()
                e.Handled = True
            End If
        End If

        If e.KeyCode = Keys.Down And ctlsender.Name = FooterPanel.Name Then

            ' Each match takes the single character after the name prefix as the row digit, which
            ' must be a digit for CInt to succeed. Ctrl stays 0 if no prefix matches.
            If Mid(ctlFocus, 1, 7) = LevelTextBox.Name Then
                Ctrl = CInt(Mid(ctlFocus, 8, 1))
            End If

            If Mid(ctlFocus, 1, 8) = LevelComboBox.Name Then
                Ctrl = CInt(Mid(ctlFocus, 9, 1))
            End If

            If Mid(ctlFocus, 1, 6) = txtDegree.Name Then
                Ctrl = CInt(Mid(ctlFocus, 7, 1))
            End If

            ' The jump to BoringDetailsButton applies only on the row where Ctrl * 6 equals the upper bound.
            ' For example, Ctrl = 2 needs UBound 12, which is 13 boxes.
            If UBound(_textBoxes) = Ctrl * 6 Then

                If ctlFocus = LevelTextBox.Name & Ctrl & txtDerajat.Name _
                Or ctlFocus = LevelTextBox.Name & Ctrl & txtDegree.Name _
                Or ctlFocus = DepthTextBox.Name & Ctrl & txtSudut.Name _
                Or ctlFocus = LevelTextBox.Name & Ctrl & cbDerajat.Name _
                Or ctlFocus = LevelComboBox.Name & Ctrl & DrillingNameTextBox.Name _
                Or ctlFocus = DrillingNameTextBox.Name & Ctrl & LevelComboBox.Name _
                Or ctlFocus = BoringDetailsButton.Name & Ctrl & txtSudut.Name _
                Or ctlFocus = LevelTextBox.Name & Ctrl & ChoiceBox.Name Then

                    BoringDetailsButton.Focus()

                    e.Handled = True

                End If
            End If
        End If

        'out of FooterPanel usage
        If DrillingNameTextBox.Focused And e.KeyCode = Keys.Down Then
            ' Down from DrillingNameTextBox always goes to the fourth text box, whichever panel holds the
            ' focus.
            _textBoxes(3).Focus()
            e.Handled = True
        End If

        If BoringDetailsButton.Focused And e.KeyCode = Keys.Up Then
            ' Up from BoringDetailsButton goes to the fourth box from the end. With UBound 12, that is index
            ' 9.
            _textBoxes(UBound(_textBoxes, 1) - 3).Focus()
            e.Handled = True
        End If

        ' Navigate runs only when none of the special cases above handled the key. Its Boolean
        ' result becomes e.Handled.
        If e.Handled = False Then

            If CInt(e.KeyCode) = Keys.Left _
            Or CInt(e.KeyCode) = Keys.Up _
            Or CInt(e.KeyCode) = Keys.Right _
            Or CInt(e.KeyCode) = Keys.Down Then

                Direction = New Navigate

                If e.KeyCode = Keys.Up Then
                    e.Handled = Direction.Up(ctlsender)
                End If
                If e.KeyCode = Keys.Down Then
                    e.Handled = Direction.Down(ctlsender)
                End If
                If e.KeyCode = Keys.Right Then
                    e.Handled = Direction.Right(ctlsender)
                End If
                If e.KeyCode = Keys.Left Then
                    e.Handled = Direction.Left(ctlsender)
                End If
            End If
        End If
    End Sub

End Class
End Namespace

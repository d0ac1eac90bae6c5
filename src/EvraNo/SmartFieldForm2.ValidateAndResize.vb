Imports [Shared]

Namespace EvraNo
Partial Public Class SmartFieldForm2
    Inherits Form

#Region " Form level variables "
#End Region

#Region " Checking For blank Fields "
    ''' <summary>
    ''' Returns True only when every check passes and False as soon as one fails. Checks run in a
    ''' fixed order: tab 0 first, then tab 2, then tab 3, so the user is always sent to the earliest
    ''' failing field and sees just one message per call.
    ''' </summary>
    Private Function ValidateFields() As Boolean
        ' -- positive assumption algorithm -- '
        Dim blnError As Boolean = True
        ' The loop body runs at most once, because it always ends in Exit While. It serves as a
        ' block that any failing check can leave early, leaving blnError False.
        While (blnError)
            ' The project number box is compared with a decoded value; a match fails validation
            ' and returns the user to tab 0.
            If (Me.GetSearchTextBox.Text = Resources.StringDecoder2.Decode(1261222983)) Then
                MsgBox(Resources.StringDecoder.GetString(1261223133), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.GetMainTabs.SelectedIndex = 0
                Me.GetSearchTextBox.Focus()
                Me.GetSearchTextBox.SelectAll()
                blnError = False
                Exit While
            End If

            ' The uniqueness lookup runs only while _isInitialized is False. Once it succeeds, the
            ' flag stays True and the lookup is not repeated on later calls.
            If Not _isInitialized Then
                If DrillingHelpers.IsProjectNumberAvailable(Me.GetSearchTextBox.Text, curProject) Then
                    _isInitialized = True
                Else
                    ' The message joins two decoded pieces with the typed project number between
                    ' them, so the user sees which number was refused.
                    MsgBox([Shared].StringDecryptor.DecodeString(1261222968) & Me.GetSearchTextBox.Text & [Shared].StringDecryptor.DecodeString(1261222971), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.GetMainTabs.SelectedIndex = 0
                    Me.GetSearchTextBox.Focus()
                    Me.GetSearchTextBox.SelectAll()
                    blnError = False
                    Exit While
                End If
            End If

            ' Paired check on tab 2. It fails when ReferenceTextBox equals one decoded value while
            ' NameTextBox does not equal another. VB's And evaluates both sides before combining
            ' them, so both Text properties are always read.
            If (Me.ReferenceTextBox.Text = Resources.StringDecoder3.GetString(1261222982) And Not Me.NameTextBox.Text = Resources.StringDecoder.GetString(1261222976)) Then
                MsgBox([Shared].StringDecoder.Decode(490694939), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.GetMainTabs.SelectedIndex = 2
                Me.ReferenceTextBox.Focus()
                Me.ReferenceTextBox.SelectAll()
                blnError = False
                Exit While
            End If

            ' Second tab 2 pair: NameTextBox against NotesTextBox, with the same shape as the
            ' check above. A failure here returns focus to NameTextBox rather than to the notes.
            If (Me.NameTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055) And Not Me.NotesTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)) Then
                MsgBox(Resources.StringDecoder2.Decode(1261223114), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.GetMainTabs.SelectedIndex = 2
                Me.NameTextBox.Focus()
                Me.NameTextBox.SelectAll()
                blnError = False
                Exit While
            End If

            ' ReferenceTextBox is checked a second time, now paired with CodeTextBox, so a
            ' Reference entry can fail on either partner field with a different message.
            If (Me.ReferenceTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052) And Not Me.CodeTextBox.Text = [Shared].StringDecoder.Decode(490695054)) Then
                MsgBox(Resources.StringDecoder.GetString(1261223132), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.GetMainTabs.SelectedIndex = 2
                Me.ReferenceTextBox.Focus()
                Me.ReferenceTextBox.SelectAll()
                blnError = False
                Exit While
            End If

            ' First tab 3 pair: GetEmailBox against GetCommentBox. It runs only after every tab 0
            ' and tab 2 check has passed.
            If (Me.GetEmailBox.Text = Resources.CharTable.Decrypt(1261222980) And Not Me.GetCommentBox.Text = Resources.StringDecoder2.Decode(1261222983)) Then
                MsgBox([Shared].StringDecryptor.DecodeString(1261222970), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.GetMainTabs.SelectedIndex = 3
                Me.GetEmailBox.Focus()
                Me.GetEmailBox.SelectAll()
                blnError = False
                Exit While
            End If

            ' GetCommentBox is in turn checked against GetStateBox; a failure focuses the comment
            ' box on tab 3.
            If (Me.GetCommentBox.Text = Resources.StringDecoder3.GetString(1261222982) And Not Me.GetStateBox.Text = Resources.StringDecoder.GetString(1261222976)) Then
                MsgBox([Shared].StringDecoder.Decode(490694938), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.GetMainTabs.SelectedIndex = 3
                Me.GetCommentBox.Focus()
                Me.GetCommentBox.SelectAll()
                blnError = False
                Exit While
            End If

            ' GetEmailBox is checked again, this time paired with GetCountryBox, each pair with
            ' its own message.
            If (Me.GetEmailBox.Text = [Shared].StringDecoder2.DecodeString(490695055) And Not Me.GetCountryBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)) Then
                MsgBox(Resources.StringDecoder2.Decode(1261223125), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.GetMainTabs.SelectedIndex = 3
                Me.GetEmailBox.Focus()
                Me.GetEmailBox.SelectAll()
                blnError = False
                Exit While
            End If
            ' This line is reached only when no check failed, so the function leaves the loop with
            ' blnError still True.
            Exit While
        End While
        Return blnError
    End Function
#End Region '  -- Local functions Called by the rest of the program

#Region " Code for the resizing of the controls "

    ''' <summary>
    ''' Uses the Focused property of each panel's children rather than the event sender, so it acts
    ''' on whichever panel currently holds focus and changes nothing if no child of the four panels
    ''' is focused. A matching panel is shortened, made scrollable and the input panel is enabled.
    ''' </summary>
    Private Sub UpdateFocusedPanelLayout()

        ' GetActionPanel gets the same resize as the other panels but has no scroll helper, so its
        ' focused box is not scrolled into view.
        For Each ctrl As Control In Me.GetActionPanel.Controls
            If ctrl.Focused Then
                ' For example, with intPixelFactor 2 and a visible desktop 400 pixels high, the
                ' panel becomes 400 - 129 * 2 = 142 pixels high. GetMainTabs is then set to the
                ' full 400.
                Me.GetActionPanel.Height = Me.GetInputPanel.VisibleDesktop.Height - (129 * SharedState.intPixelFactor)
                Me.GetActionPanel.AutoScroll = True
                Me.GetInputPanel.Enabled = True
                Me.GetMainTabs.Height = Me.GetInputPanel.VisibleDesktop.Height
            End If
        Next ctrl

        ' Same resize for GetFooterPanel, followed by ScrollTextBoxesPanelOne, which scrolls it if
        ' the focused box sits low.
        For Each ctrl As Control In Me.GetFooterPanel.Controls
            If ctrl.Focused Then
                Me.GetFooterPanel.Height = Me.GetInputPanel.VisibleDesktop.Height - (129 * SharedState.intPixelFactor)
                Me.GetFooterPanel.AutoScroll = True
                Me.GetInputPanel.Enabled = True
                Me.GetMainTabs.Height = Me.GetInputPanel.VisibleDesktop.Height
                ScrollTextBoxesPanelOne()
            End If
        Next ctrl

        ' GetToolbarPanel follows the same pattern and is paired with ScrollTextBoxesPanelTwo.
        For Each ctrl As Control In Me.GetToolbarPanel.Controls
            If ctrl.Focused Then
                Me.GetToolbarPanel.Height = Me.GetInputPanel.VisibleDesktop.Height - (129 * SharedState.intPixelFactor)
                Me.GetToolbarPanel.AutoScroll = True
                Me.GetInputPanel.Enabled = True
                Me.GetMainTabs.Height = Me.GetInputPanel.VisibleDesktop.Height
                ScrollTextBoxesPanelTwo()
            End If
        Next ctrl

        ' ContentPanel follows the same pattern and is paired with ScrollTextBoxesPanelThree.
        For Each ctrl As Control In Me.ContentPanel.Controls
            If ctrl.Focused Then
                Me.ContentPanel.Height = Me.GetInputPanel.VisibleDesktop.Height - (129 * SharedState.intPixelFactor)
                Me.ContentPanel.AutoScroll = True
                Me.GetInputPanel.Enabled = True
                Me.GetMainTabs.Height = Me.GetInputPanel.VisibleDesktop.Height
                ScrollTextBoxesPanelThree()
            End If
        Next ctrl


    End Sub

    ''' <summary>
    ''' Undoes UpdateFocusedPanelLayout. It fixes the tab width, turns the input panel off, resets
    ''' scrolling and gives every panel the full visible desktop height.
    ''' </summary>
    Private Sub ResizeLayout()
        ' -- Changes the controls and form's height back when the text boxes lose focus and the keyboard is closed -- '
        Me.GetMainTabs.Width = 240 * SharedState.intPixelFactor
        ' Must come before ApplyScrollSettings, which branches on GetInputPanel.Enabled. With the
        ' panel disabled it takes the reset branch.
        Me.GetInputPanel.Enabled = False
        ApplyScrollSettings()
        ' For example, with intPixelFactor 2 and a visible desktop 400 high, GetMainTabs becomes
        ' 400 - 52 = 348 pixels high, while each of the four panels gets the full 400.
        Me.GetMainTabs.Height = Me.GetInputPanel.VisibleDesktop.Height - (26 * SharedState.intPixelFactor)
        Me.GetActionPanel.Height = Me.GetInputPanel.VisibleDesktop.Height
        Me.GetFooterPanel.Height = Me.GetInputPanel.VisibleDesktop.Height
        Me.GetToolbarPanel.Height = Me.GetInputPanel.VisibleDesktop.Height
        Me.ContentPanel.Height = Me.GetInputPanel.VisibleDesktop.Height
    End Sub

    ''' <summary>
    ''' Branches on whether the input panel is enabled. When enabled, the main panel is fitted to
    ''' the visible desktop with scrolling on. Otherwise it is scrolled back to the top and sized to
    ''' the whole form.
    ''' </summary>
    Private Sub ApplyScrollSettings()
        ' -- allows the form to resize with scrolling -- '
        Dim rectFormSize As Rectangle
        If (Me.GetInputPanel.Enabled) Then
            rectFormSize = Me.GetInputPanel.VisibleDesktop
            Me.GetMainPanel.Height = rectFormSize.Height
            Me.GetMainPanel.AutoScroll = True
            Me.AutoScroll = True
        Else
            ' Resetting the scroll position before changing the height keeps the content from
            ' staying offset once the panel is full size again.
            Me.GetMainPanel.AutoScrollPosition = New Point(0, 0)
            Me.GetMainPanel.Height = Me.Height
        End If
    End Sub
#End Region '  -- Code for the resizing of the controls

#Region " Code to scroll the textboxes and make sure that the keyboard doesn't block them out "
    ''' <summary>
    ''' Looks only at TextBox children of GetFooterPanel. It is called from UpdateFocusedPanelLayout
    ''' after that panel has been shortened and made scrollable.
    ''' </summary>
    Private Sub ScrollTextBoxesPanelOne()
        ' -- Goes through the text boxes in that page and scrolls the panel down when a focused text box is low on the page -- '
        For Each ctrl As Control In Me.GetFooterPanel.Controls
            If (TypeOf ctrl Is TextBox) Then
                If ctrl.Focused = True Then

                End If
                ' For example, with intPixelFactor 2, a focused box whose top is below 220 pixels
                ' makes the panel scroll to an offset of 100. A box at 220 or higher is left where
                ' it is. The offset is fixed and does not depend on how low the box is.
                If (ctrl.Focused = True And ctrl.Location.Y > 110 * SharedState.intPixelFactor) Then
                    ' -- auto scroll doesn't seem to work -- '
                    Me.GetFooterPanel.AutoScrollPosition = New Point(0, 50 * SharedState.intPixelFactor)

                End If
            End If
        Next ctrl

    End Sub

    ''' <summary>
    ''' Same rule as ScrollTextBoxesPanelOne, applied to GetToolbarPanel.
    ''' </summary>
    Private Sub ScrollTextBoxesPanelTwo()
        ' -- Goes through the text boxes in that page and scrolls the panel down when a focused text box is low on the page -- '
        For Each ctrl As Control In Me.GetToolbarPanel.Controls
            If (TypeOf ctrl Is TextBox) Then
                If ctrl.Focused = True Then

                End If
                If (ctrl.Focused = True And ctrl.Location.Y > 110 * SharedState.intPixelFactor) Then
                    Me.GetToolbarPanel.AutoScrollPosition = New Point(0, 50 * SharedState.intPixelFactor)

                End If
            End If
        Next ctrl
    End Sub

    ''' <summary>
    ''' Same rule again, applied to ContentPanel. All three helpers share the 110 threshold and 50
    ''' offset, so a change to one usually belongs in all three.
    ''' </summary>
    Private Sub ScrollTextBoxesPanelThree()
        ' -- Goes through the text boxes in that page and scrolls the panel down when a focused text box is low on the page -- '
        For Each ctrl As Control In Me.ContentPanel.Controls
            If (TypeOf ctrl Is TextBox) Then
                If ctrl.Focused = True Then

                End If
                If (ctrl.Focused = True And ctrl.Location.Y > 110 * SharedState.intPixelFactor) Then
                    Me.ContentPanel.AutoScrollPosition = New Point(0, 50 * SharedState.intPixelFactor)

                End If
            End If
        Next ctrl
    End Sub

#End Region
#Region " Code to handle when a text field gains or loses focus "

#Region " Code to handle when a textbox gains or loses focus "
    ''' <summary>
    ''' Every HandleLayoutResize handler ignores sender and e and calls ResizeLayout
    ''' unconditionally, so any change to ResizeLayout applies to all of them at once.
    ''' </summary>
    Private Sub HandleLayoutResize01(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetActionPanel.Click
        ResizeLayout()
    End Sub

    Private Sub HandleLayoutResize02(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetFooterPanel.Click
        ResizeLayout()
    End Sub

    Private Sub HandleLayoutResize03(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetToolbarPanel.Click
        ResizeLayout()
    End Sub

    Private Sub HandleLayoutResize04(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentPanel.Click
        ResizeLayout()
    End Sub

    ''' <summary>
    ''' Every HandleFocusLayout handler ignores sender and e; UpdateFocusedPanelLayout itself finds
    ''' the focused control by scanning the four panels.
    ''' </summary>
    Private Sub HandleFocusLayout01(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetSearchTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize05(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetSearchTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout02(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetSearchBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize06(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetNameTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout03(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetTitleBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize07(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetStateTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout04(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetNameTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize08(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout05(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetStateTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize09(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCountryTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout06(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    ''' <summary>
    ''' HandleFocusLayout06 and HandleFocusLayout07 are adjacent but behave identically; each one is
    ''' only a forwarder to UpdateFocusedPanelLayout.
    ''' </summary>
    Private Sub HandleFocusLayout07(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCountryTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize10(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetZipTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleLayoutResize11(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCityTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout08(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetZipTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize12(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCodeTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout09(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCityTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize13(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetZipBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout10(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCodeTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize14(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCityBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout11(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetZipBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize15(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferenceTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout12(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCityBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize16(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout13(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferenceTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize17(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotesTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout14(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize18(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodeTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout15(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotesTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize19(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SponsorAddress2TextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout16(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodeTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize20(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuantityTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout17(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SponsorAddress2TextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize21(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmountTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout18(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuantityTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize22(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout19(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmountTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize23(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetPhoneBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout20(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize24(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetEmailBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout21(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetPhoneBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize25(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCommentBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout22(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetEmailBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize26(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetStateBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout23(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCommentBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize27(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCountryBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout24(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetStateBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize28(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetNotesBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout25(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCountryBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize29(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetLastNameBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout26(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetNotesBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize30(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetNoteTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout27(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetLastNameBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize31(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntryTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout28(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetNoteTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize32(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetValueTextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout29(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntryTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize33(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondaryComboBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout30(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetValueTextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize34(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimaryComboBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout31(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetStreetBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    ''' <summary>
    ''' The last resize handler, identical to the others; more are added by writing a one-line
    ''' forwarder to ResizeLayout or UpdateFocusedPanelLayout.
    ''' </summary>
    Private Sub HandleLayoutResize35(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChoiceComboBox.LostFocus
        ResizeLayout()
    End Sub

#End Region

#End Region


End Class
End Namespace

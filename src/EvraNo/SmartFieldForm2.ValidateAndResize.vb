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
            If (Me.txtProjectNummer.Text = Resources.StringDecoder2.Decode(1261222983)) Then
                MsgBox(Resources.StringDecoder.GetString(1261223133), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.MainTabs.SelectedIndex = 0
                Me.txtProjectNummer.Focus()
                Me.txtProjectNummer.SelectAll()
                blnError = False
                Exit While
            End If

            ' The uniqueness lookup runs only while _isInitialized is False. Once it succeeds, the
            ' flag stays True and the lookup is not repeated on later calls.
            If Not _isInitialized Then
                If DrillingHelpers.IsProjectNumberAvailable(Me.txtProjectNummer.Text, curProject) Then
                    _isInitialized = True
                Else
                    ' The message joins two decoded pieces with the typed project number between
                    ' them, so the user sees which number was refused.
                    MsgBox([Shared].StringDecryptor.DecodeString(1261222968) & Me.txtProjectNummer.Text & [Shared].StringDecryptor.DecodeString(1261222971), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.MainTabs.SelectedIndex = 0
                    Me.txtProjectNummer.Focus()
                    Me.txtProjectNummer.SelectAll()
                    blnError = False
                    Exit While
                End If
            End If

            ' Paired check on tab 2. It fails when txtOpdrachtgeverAdres1 equals one decoded value while
            ' txtOpdrachtgeverAdres1Nr does not equal another. VB's And evaluates both sides before combining
            ' them, so both Text properties are always read.
            If (Me.txtOpdrachtgeverAdres1.Text = Resources.StringDecoder3.GetString(1261222982) And Not Me.txtOpdrachtgeverAdres1Nr.Text = Resources.StringDecoder.GetString(1261222976)) Then
                MsgBox([Shared].StringDecoder.Decode(490694939), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.MainTabs.SelectedIndex = 2
                Me.txtOpdrachtgeverAdres1.Focus()
                Me.txtOpdrachtgeverAdres1.SelectAll()
                blnError = False
                Exit While
            End If

            ' Second tab 2 pair: txtOpdrachtgeverAdres1Nr against txtOpdrachtgeverAdres1Letter, with the same shape as the
            ' check above. A failure here returns focus to txtOpdrachtgeverAdres1Nr rather than to the house letter.
            If (Me.txtOpdrachtgeverAdres1Nr.Text = [Shared].StringDecoder2.DecodeString(490695055) And Not Me.txtOpdrachtgeverAdres1Letter.Text = [Shared].StringDecryptor.DecodeString(1261222979)) Then
                MsgBox(Resources.StringDecoder2.Decode(1261223114), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.MainTabs.SelectedIndex = 2
                Me.txtOpdrachtgeverAdres1Nr.Focus()
                Me.txtOpdrachtgeverAdres1Nr.SelectAll()
                blnError = False
                Exit While
            End If

            ' txtOpdrachtgeverAdres1 is checked a second time, now paired with txtOpdrachtgeverAdres1Toevoeging, so a
            ' sponsor address entry can fail on either partner field with a different message.
            If (Me.txtOpdrachtgeverAdres1.Text = [Shared].StringDecoder3.DecodeString(490695052) And Not Me.txtOpdrachtgeverAdres1Toevoeging.Text = [Shared].StringDecoder.Decode(490695054)) Then
                MsgBox(Resources.StringDecoder.GetString(1261223132), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.MainTabs.SelectedIndex = 2
                Me.txtOpdrachtgeverAdres1.Focus()
                Me.txtOpdrachtgeverAdres1.SelectAll()
                blnError = False
                Exit While
            End If

            ' First tab 3 pair: txtLocatieAdres1 against txtLocatieAdres1Nr. It runs only after every tab 0
            ' and tab 2 check has passed.
            If (Me.txtLocatieAdres1.Text = Resources.CharTable.Decrypt(1261222980) And Not Me.txtLocatieAdres1Nr.Text = Resources.StringDecoder2.Decode(1261222983)) Then
                MsgBox([Shared].StringDecryptor.DecodeString(1261222970), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.MainTabs.SelectedIndex = 3
                Me.txtLocatieAdres1.Focus()
                Me.txtLocatieAdres1.SelectAll()
                blnError = False
                Exit While
            End If

            ' txtLocatieAdres1Nr is in turn checked against txtLocatieAdres1Letter; a failure focuses the house
            ' number box on tab 3.
            If (Me.txtLocatieAdres1Nr.Text = Resources.StringDecoder3.GetString(1261222982) And Not Me.txtLocatieAdres1Letter.Text = Resources.StringDecoder.GetString(1261222976)) Then
                MsgBox([Shared].StringDecoder.Decode(490694938), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.MainTabs.SelectedIndex = 3
                Me.txtLocatieAdres1Nr.Focus()
                Me.txtLocatieAdres1Nr.SelectAll()
                blnError = False
                Exit While
            End If

            ' txtLocatieAdres1 is checked again, this time paired with txtLocatieAdres1Toevoeging, each pair with
            ' its own message.
            If (Me.txtLocatieAdres1.Text = [Shared].StringDecoder2.DecodeString(490695055) And Not Me.txtLocatieAdres1Toevoeging.Text = [Shared].StringDecryptor.DecodeString(1261222979)) Then
                MsgBox(Resources.StringDecoder2.Decode(1261223125), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.MainTabs.SelectedIndex = 3
                Me.txtLocatieAdres1.Focus()
                Me.txtLocatieAdres1.SelectAll()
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

        ' ProjectPanel gets the same resize as the other panels but has no scroll helper, so its
        ' focused box is not scrolled into view.
        For Each ctrl As Control In Me.ProjectPanel.Controls
            If ctrl.Focused Then
                ' For example, with intPixelFactor 2 and a visible desktop 400 pixels high, the
                ' panel becomes 400 - 129 * 2 = 142 pixels high. MainTabs is then set to the
                ' full 400.
                Me.ProjectPanel.Height = Me.SoftInputPanel.VisibleDesktop.Height - (129 * SharedState.intPixelFactor)
                Me.ProjectPanel.AutoScroll = True
                Me.SoftInputPanel.Enabled = True
                Me.MainTabs.Height = Me.SoftInputPanel.VisibleDesktop.Height
            End If
        Next ctrl

        ' Same resize for ContactPanel, followed by ScrollTextBoxesPanelOne, which scrolls it if
        ' the focused box sits low.
        For Each ctrl As Control In Me.ContactPanel.Controls
            If ctrl.Focused Then
                Me.ContactPanel.Height = Me.SoftInputPanel.VisibleDesktop.Height - (129 * SharedState.intPixelFactor)
                Me.ContactPanel.AutoScroll = True
                Me.SoftInputPanel.Enabled = True
                Me.MainTabs.Height = Me.SoftInputPanel.VisibleDesktop.Height
                ScrollTextBoxesPanelOne()
            End If
        Next ctrl

        ' SponsorPanel follows the same pattern and is paired with ScrollTextBoxesPanelTwo.
        For Each ctrl As Control In Me.SponsorPanel.Controls
            If ctrl.Focused Then
                Me.SponsorPanel.Height = Me.SoftInputPanel.VisibleDesktop.Height - (129 * SharedState.intPixelFactor)
                Me.SponsorPanel.AutoScroll = True
                Me.SoftInputPanel.Enabled = True
                Me.MainTabs.Height = Me.SoftInputPanel.VisibleDesktop.Height
                ScrollTextBoxesPanelTwo()
            End If
        Next ctrl

        ' LocationPanel follows the same pattern and is paired with ScrollTextBoxesPanelThree.
        For Each ctrl As Control In Me.LocationPanel.Controls
            If ctrl.Focused Then
                Me.LocationPanel.Height = Me.SoftInputPanel.VisibleDesktop.Height - (129 * SharedState.intPixelFactor)
                Me.LocationPanel.AutoScroll = True
                Me.SoftInputPanel.Enabled = True
                Me.MainTabs.Height = Me.SoftInputPanel.VisibleDesktop.Height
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
        Me.MainTabs.Width = 240 * SharedState.intPixelFactor
        ' Must come before ApplyScrollSettings, which branches on SoftInputPanel.Enabled. With the
        ' panel disabled it takes the reset branch.
        Me.SoftInputPanel.Enabled = False
        ApplyScrollSettings()
        ' For example, with intPixelFactor 2 and a visible desktop 400 high, MainTabs becomes
        ' 400 - 52 = 348 pixels high, while each of the four panels gets the full 400.
        Me.MainTabs.Height = Me.SoftInputPanel.VisibleDesktop.Height - (26 * SharedState.intPixelFactor)
        Me.ProjectPanel.Height = Me.SoftInputPanel.VisibleDesktop.Height
        Me.ContactPanel.Height = Me.SoftInputPanel.VisibleDesktop.Height
        Me.SponsorPanel.Height = Me.SoftInputPanel.VisibleDesktop.Height
        Me.LocationPanel.Height = Me.SoftInputPanel.VisibleDesktop.Height
    End Sub

    ''' <summary>
    ''' Branches on whether the input panel is enabled. When enabled, the main panel is fitted to
    ''' the visible desktop with scrolling on. Otherwise it is scrolled back to the top and sized to
    ''' the whole form.
    ''' </summary>
    Private Sub ApplyScrollSettings()
        ' -- allows the form to resize with scrolling -- '
        Dim rectFormSize As Rectangle
        If (Me.SoftInputPanel.Enabled) Then
            rectFormSize = Me.SoftInputPanel.VisibleDesktop
            Me.BackgroundPanel.Height = rectFormSize.Height
            Me.BackgroundPanel.AutoScroll = True
            Me.AutoScroll = True
        Else
            ' Resetting the scroll position before changing the height keeps the content from
            ' staying offset once the panel is full size again.
            Me.BackgroundPanel.AutoScrollPosition = New Point(0, 0)
            Me.BackgroundPanel.Height = Me.Height
        End If
    End Sub
#End Region '  -- Code for the resizing of the controls

#Region " Code to scroll the textboxes and make sure that the keyboard doesn't block them out "
    ''' <summary>
    ''' Looks only at TextBox children of ContactPanel. It is called from UpdateFocusedPanelLayout
    ''' after that panel has been shortened and made scrollable.
    ''' </summary>
    Private Sub ScrollTextBoxesPanelOne()
        ' -- Goes through the text boxes in that page and scrolls the panel down when a focused text box is low on the page -- '
        For Each ctrl As Control In Me.ContactPanel.Controls
            If (TypeOf ctrl Is TextBox) Then
                If ctrl.Focused = True Then

                End If
                ' For example, with intPixelFactor 2, a focused box whose top is below 220 pixels
                ' makes the panel scroll to an offset of 100. A box at 220 or higher is left where
                ' it is. The offset is fixed and does not depend on how low the box is.
                If (ctrl.Focused = True And ctrl.Location.Y > 110 * SharedState.intPixelFactor) Then
                    ' -- auto scroll doesn't seem to work -- '
                    Me.ContactPanel.AutoScrollPosition = New Point(0, 50 * SharedState.intPixelFactor)

                End If
            End If
        Next ctrl

    End Sub

    ''' <summary>
    ''' Same rule as ScrollTextBoxesPanelOne, applied to SponsorPanel.
    ''' </summary>
    Private Sub ScrollTextBoxesPanelTwo()
        ' -- Goes through the text boxes in that page and scrolls the panel down when a focused text box is low on the page -- '
        For Each ctrl As Control In Me.SponsorPanel.Controls
            If (TypeOf ctrl Is TextBox) Then
                If ctrl.Focused = True Then

                End If
                If (ctrl.Focused = True And ctrl.Location.Y > 110 * SharedState.intPixelFactor) Then
                    Me.SponsorPanel.AutoScrollPosition = New Point(0, 50 * SharedState.intPixelFactor)

                End If
            End If
        Next ctrl
    End Sub

    ''' <summary>
    ''' Same rule again, applied to LocationPanel. All three helpers share the 110 threshold and 50
    ''' offset, so a change to one usually belongs in all three.
    ''' </summary>
    Private Sub ScrollTextBoxesPanelThree()
        ' -- Goes through the text boxes in that page and scrolls the panel down when a focused text box is low on the page -- '
        For Each ctrl As Control In Me.LocationPanel.Controls
            If (TypeOf ctrl Is TextBox) Then
                If ctrl.Focused = True Then

                End If
                If (ctrl.Focused = True And ctrl.Location.Y > 110 * SharedState.intPixelFactor) Then
                    Me.LocationPanel.AutoScrollPosition = New Point(0, 50 * SharedState.intPixelFactor)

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
    Private Sub HandleLayoutResize01(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectPanel.Click
        ResizeLayout()
    End Sub

    Private Sub HandleLayoutResize02(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactPanel.Click
        ResizeLayout()
    End Sub

    Private Sub HandleLayoutResize03(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SponsorPanel.Click
        ResizeLayout()
    End Sub

    Private Sub HandleLayoutResize04(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocationPanel.Click
        ResizeLayout()
    End Sub

    ''' <summary>
    ''' Every HandleFocusLayout handler ignores sender and e; UpdateFocusedPanelLayout itself finds
    ''' the focused control by scanning the four panels.
    ''' </summary>
    Private Sub HandleFocusLayout01(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProjectNummer.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize05(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProjectNummer.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout02(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTypeOnderzoek.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize06(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVeldwerkbureau.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout03(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFase.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize07(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgever.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout04(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVeldwerkbureau.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize08(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverProjectNummer.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout05(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgever.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize09(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtContactpersoon.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout06(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverProjectNummer.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    ''' <summary>
    ''' HandleFocusLayout06 and HandleFocusLayout07 are adjacent but behave identically; each one is
    ''' only a forwarder to UpdateFocusedPanelLayout.
    ''' </summary>
    Private Sub HandleFocusLayout07(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtContactpersoon.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize10(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrgMobiel.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleLayoutResize11(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProjectleider.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout08(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrgMobiel.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize12(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPLMobiel.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout09(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProjectleider.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize13(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCPOLNaam.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout10(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPLMobiel.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize14(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCPOLMobiel.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout11(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCPOLNaam.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize15(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout12(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCPOLMobiel.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize16(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Nr.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout13(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize17(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Letter.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout14(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Nr.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize18(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Toevoeging.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout15(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Letter.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize19(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SponsorAddress2TextBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout16(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Toevoeging.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize20(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Postcode.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout17(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SponsorAddress2TextBox.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize21(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Plaats.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout18(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Postcode.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize22(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Land.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout19(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Plaats.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize23(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieNaam.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout20(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpdrachtgeverAdres1Land.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize24(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieAdres1.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout21(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieNaam.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize25(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieAdres1Nr.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout22(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieAdres1.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize26(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieAdres1Letter.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout23(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieAdres1Nr.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize27(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieAdres1Toevoeging.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout24(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieAdres1Letter.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize28(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieAdres2.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout25(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieAdres1Toevoeging.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize29(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatiePostcode.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout26(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieAdres2.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize30(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatiePlaats.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout27(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatiePostcode.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize31(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGemeenteCode.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout28(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatiePlaats.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize32(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieLand.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout29(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGemeenteCode.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize33(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondaryComboBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout30(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocatieLand.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    Private Sub HandleLayoutResize34(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimaryComboBox.LostFocus
        ResizeLayout()
    End Sub

    Private Sub HandleFocusLayout31(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVeiligheidsniveau.GotFocus
        UpdateFocusedPanelLayout()
    End Sub

    ''' <summary>
    ''' The last resize handler, identical to the others; more are added by writing a one-line
    ''' forwarder to ResizeLayout or UpdateFocusedPanelLayout.
    ''' </summary>
    Private Sub HandleLayoutResize35(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVeiligheidsniveau.LostFocus
        ResizeLayout()
    End Sub

#End Region

#End Region


End Class
End Namespace

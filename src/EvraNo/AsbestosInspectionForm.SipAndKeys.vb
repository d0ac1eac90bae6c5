Imports [Shared]

Namespace EvraNo

Partial Public Class AsbestosInspectionForm
    Inherits Form

    ''' <summary>
    ''' The key handling and the SIP switches below reach the scan timer under this name.
    ''' </summary>
    Friend Function GetBarcodeScanCompletedTimer() As Timer
        Return BarcodeScanCompletedTimer
    End Function

    ''' <summary>
    ''' Switches back from the free-text box to its dropdown and keeps what was typed:
    ''' GetTextBoxSlot5 text other than the placeholder "Altra compagnia" becomes a new list entry,
    ''' then the box is cleared and hidden and the combo takes its tab slot.
    ''' </summary>
    Private Sub ShowComboBoxOnTab1(sender As System.Object, e As System.EventArgs) Handles GetTextBoxSlot5.LostFocus

        ' The flag is held False for the whole swap and set back to True at the end, so the item
        ' insert and selection changes below all happen while it is down.
        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)

        If GetTextBoxSlot5.Text <> "Altra compagnia" Then
            ' Insert at index 1 leaves index 0 at the top; that entry is the one chosen when the
            ' placeholder is left. The list must already hold at least one item, or this index is
            ' out of range. For example, typing "Rossi" puts "Rossi" at 1 and shifts the old item
            ' 1 to 2.
            GetComboBoxSlot5.Items.Insert(1, GetTextBoxSlot5.Text)
            GetComboBoxSlot5.Text = GetTextBoxSlot5.Text
        End If

        ' This is reached when the box still held the placeholder, so the combo falls back to its
        ' first entry.
        If GetComboBoxSlot5.Text = "Altra compagnia" Then
            GetComboBoxSlot5.SelectedIndex = 0
        End If

        GetTextBoxSlot5.Text = ""
        GetTextBoxSlot5.Visible = False

        GetComboBoxSlot5.Visible = True
        ' The combo takes the hidden box's tab position, and the box is moved to 1001, away from
        ' that slot.
        GetComboBoxSlot5.TabIndex = GetTextBoxSlot5.TabIndex

        GetTextBoxSlot5.TabIndex = 1001

        SharedState.blnComboBoxChanged = True

    End Sub

    ''' <summary>
    ''' Same swap as ShowComboBoxOnTab1, for GetTextBoxSlot4 and GetComboBoxSlot4, but the
    ''' placeholder here is "Altro".
    ''' </summary>
    Private Sub ShowComboBoxOnTab2(sender As System.Object, e As System.EventArgs) Handles GetTextBoxSlot4.LostFocus

        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)

        If GetTextBoxSlot4.Text <> "Altro" Then
            GetComboBoxSlot4.Items.Insert(1, GetTextBoxSlot4.Text)
            GetComboBoxSlot4.Text = GetTextBoxSlot4.Text
        End If

        If GetComboBoxSlot4.Text = "Altro" Then
            GetComboBoxSlot4.SelectedIndex = 0
        End If

        GetTextBoxSlot4.Text = ""
        GetTextBoxSlot4.Visible = False

        GetComboBoxSlot4.Visible = True
        GetComboBoxSlot4.TabIndex = GetTextBoxSlot4.TabIndex

        GetTextBoxSlot4.TabIndex = 1001

        SharedState.blnComboBoxChanged = True

    End Sub


    ''' <summary>
    ''' Same swap, pairing GetTextBoxSlot1 with TypeBox and using "Altra compagnia" as the
    ''' placeholder.
    ''' </summary>
    Private Sub ShowComboBoxOnTab3(sender As System.Object, e As System.EventArgs) Handles GetTextBoxSlot1.LostFocus

        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)

        If GetTextBoxSlot1.Text <> "Altra compagnia" Then
            TypeBox.Items.Insert(1, GetTextBoxSlot1.Text)
            TypeBox.Text = GetTextBoxSlot1.Text
        End If

        If TypeBox.Text = "Altra compagnia" Then
            TypeBox.SelectedIndex = 0
        End If

        GetTextBoxSlot1.Text = ""
        GetTextBoxSlot1.Visible = False

        TypeBox.Visible = True
        TypeBox.TabIndex = GetTextBoxSlot1.TabIndex

        GetTextBoxSlot1.TabIndex = 1001

        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Same swap, pairing GetTextBoxSlot2 with GetComboBoxSlot3.
    ''' </summary>
    Private Sub ShowComboBoxOnTab4(sender As System.Object, e As System.EventArgs) Handles GetTextBoxSlot2.LostFocus

        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)

        If GetTextBoxSlot2.Text <> "Altra compagnia" Then
            GetComboBoxSlot3.Items.Insert(1, GetTextBoxSlot2.Text)
            GetComboBoxSlot3.Text = GetTextBoxSlot2.Text
        End If

        If GetComboBoxSlot3.Text = "Altra compagnia" Then
            GetComboBoxSlot3.SelectedIndex = 0
        End If

        GetTextBoxSlot2.Text = ""
        GetTextBoxSlot2.Visible = False

        GetComboBoxSlot3.Visible = True
        GetComboBoxSlot3.TabIndex = GetTextBoxSlot2.TabIndex

        GetTextBoxSlot2.TabIndex = 1001

        SharedState.blnComboBoxChanged = True
    End Sub


    Private Sub RefreshPanelLayoutOnLoad(sender As System.Object, e As System.EventArgs) Handles HeaderPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)
    End Sub

    ''' <summary>
    ''' Applies the keyboard layout to HeaderPanel first, then scrolls it to the focused text box.
    ''' </summary>
    Private Sub OnTab1Activated(sender As System.Object, e As System.EventArgs) Handles AddressBox.GotFocus, PhoneBox.GotFocus, EmailBox.GotFocus, NameBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, HeaderPanel)
        PanelTab1PositionManagement()

    End Sub

    Private Sub OnTab2Activated(sender As System.Object, e As System.EventArgs) Handles GetTab2MateriaalNaamTextBox.GotFocus, GetToelichtingTextBox.GotFocus, GetAfmetingPerStukTextBox.GotFocus, GetAfmetingPerStukEenheidTextBox.GotFocus, GetTextBoxSlot1.GotFocus, GetTextBoxSlot2.GotFocus, GetTextBoxSlot3.GotFocus, GetTextBoxSlot4.GotFocus, GetTextBoxSlot5.GotFocus
        DrillingHelpers.EnableSipLayout(Me, HeaderPanel)
        PanelTab2PositionManagement()

    End Sub

    Private Sub OnTab3Activated(sender As System.Object, e As System.EventArgs) Handles GetTextBoxSlot6.GotFocus, GetTextBoxSlot7.GotFocus
        DrillingHelpers.EnableSipLayout(Me, HeaderPanel)
        PanelTab3PositionManagement()

    End Sub


    ''' <summary>
    ''' Scans only the direct children of ContentPanel and skips controls that are not TextBoxes. A
    ''' focused box lower than 110 pixels times intPixelFactor makes HeaderPanel scroll to its Y.
    ''' With intPixelFactor 2 the threshold is 220, so a box at Y 300 scrolls to (0, 300), while one
    ''' at Y 200 leaves the scroll alone.
    ''' </summary>
    Public Sub PanelTab1PositionManagement()
        Dim ctl As Control

        For Each ctl In ContentPanel.Controls
            If TypeOf ctl Is TextBox Then
                If ctl.Focused = True And ctl.Location.Y > 110 * SharedState.intPixelFactor Then
                    'scroll the panel
                    HeaderPanel.AutoScrollPosition = New Point(0, ctl.Location.Y)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Works as PanelTab1PositionManagement, but scans DetailPanel.
    ''' </summary>
    Public Sub PanelTab2PositionManagement()
        Dim ctl As Control

        For Each ctl In Me.DetailPanel.Controls
            If TypeOf ctl Is TextBox Then
                If ctl.Focused = True And ctl.Location.Y > 110 * SharedState.intPixelFactor Then
                    'scroll the panel
                    HeaderPanel.AutoScrollPosition = New Point(0, ctl.Location.Y)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Works as PanelTab1PositionManagement, but scans ButtonPanel.
    ''' </summary>
    Public Sub PanelTab3PositionManagement()
        Dim ctl As Control

        For Each ctl In ButtonPanel.Controls
            If TypeOf ctl Is TextBox Then
                If ctl.Focused = True And ctl.Location.Y > 110 * SharedState.intPixelFactor Then
                    'scroll the panel
                    HeaderPanel.AutoScrollPosition = New Point(0, ctl.Location.Y)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each tab change collapses the keyboard layout of HeaderPanel.
    ''' </summary>
    Private Sub RefreshPanelOnTab1Change(sender As System.Object, e As System.EventArgs) Handles ContentPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)
    End Sub

    Private Sub RefreshPanelOnTab2Change(sender As System.Object, e As System.EventArgs) Handles DetailPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)
    End Sub

    Private Sub RefreshPanelOnTab3Change(sender As System.Object, e As System.EventArgs) Handles ButtonPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)
    End Sub

    ''' <summary>
    ''' Does nothing unless blnLocalSIPChanged is True.
    ''' </summary>
    Private Sub UpdateSipState(sender As System.Object, e As System.EventArgs) Handles SoftInput.EnabledChanged

        If SharedState.blnLocalSIPChanged Then

            If SoftInput.Enabled Then

                ' The flag is cleared while SoftInput.Enabled is changed and restored afterwards,
                ' so a call that arrives during the change finds it False and returns at once.
                SharedState.blnLocalSIPChanged = False

                SoftInput.Enabled = False

                DrillingHelpers.EnableSipLayout(Me, ContentPanel)
                DrillingHelpers.EnableSipLayout(Me, DetailPanel)
                DrillingHelpers.EnableSipLayout(Me, ButtonPanel)
                DrillingHelpers.EnableSipLayout(Me, StatusPanel)

                SharedState.blnLocalSIPChanged = True
            End If

            ' This is tested after the block above has set Enabled to False, so whenever that
            ' block ran, this one runs in the same call. The collapse calls here are then the last
            ' ones applied to ContentPanel, DetailPanel and ButtonPanel, while StatusPanel gets
            ' EnableSipLayout in both blocks.
            If Not SoftInput.Enabled Then

                SharedState.blnLocalSIPChanged = False

                SoftInput.Enabled = False

                DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
                DrillingHelpers.CollapseSipPanel(Me, DetailPanel)
                DrillingHelpers.CollapseSipPanel(Me, ButtonPanel)
                DrillingHelpers.EnableSipLayout(Me, StatusPanel)

                SharedState.blnLocalSIPChanged = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Enter handling applies only while GetBarcodeScanCompletedTimer is enabled, and
    ''' EnableSipInput and DisableSipInput switch that timer.
    ''' </summary>
    Private Sub HandleKeyPressFocus(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        'gestione di ENTER

        If GetBarcodeScanCompletedTimer.Enabled = True Then

            If GetTextBoxSlot7.Focused = True Then

                ' The key goes to the checksum handler before the Enter test below.
                DrillingHelpers.HandleChecksumKeyPress(GetTextBoxSlot7, e)

                ' Enter (character 13) in a non-empty box moves focus to GetButtonSlot4. Enter in
                ' an empty box leaves focus where it is.
                If Asc(e.KeyChar) = 13 And Not GetTextBoxSlot7.Text = "" Then

                    GetButtonSlot4.Focus()

                End If

            ElseIf Asc(e.KeyChar) = 13 And GetButtonSlot4.Focused = True Then

                ' Enter on GetButtonSlot4 sends focus back to GetTextBoxSlot7.
                GetTextBoxSlot7.Focus()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Starts the timer that gates the Enter handling in HandleKeyPressFocus.
    ''' </summary>
    Private Sub EnableSipInput(sender As System.Object, e As System.EventArgs) Handles GetTextBoxSlot7.TextChanged
        GetBarcodeScanCompletedTimer.Enabled = True
    End Sub


    ''' <summary>
    ''' Stops that timer, so Enter no longer moves focus between GetTextBoxSlot7 and GetButtonSlot4.
    ''' </summary>
    Private Sub DisableSipInput(sender As System.Object, e As System.EventArgs) Handles BarcodeScanCompletedTimer.Tick
        GetBarcodeScanCompletedTimer.Enabled = False
    End Sub

End Class

End Namespace

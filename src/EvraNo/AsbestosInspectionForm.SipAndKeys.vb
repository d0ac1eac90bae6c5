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
    ''' SpaceDetailTextBox text other than the placeholder "Altra compagnia" becomes a new list entry,
    ''' then the box is cleared and hidden and the combo takes its tab slot.
    ''' </summary>
    Private Sub ShowComboBoxOnTab1(sender As System.Object, e As System.EventArgs) Handles SpaceDetailTextBox.LostFocus

        ' The flag is held False for the whole swap and set back to True at the end, so the item
        ' insert and selection changes below all happen while it is down.
        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)

        If SpaceDetailTextBox.Text <> "Altra compagnia" Then
            ' Insert at index 1 leaves index 0 at the top; that entry is the one chosen when the
            ' placeholder is left. The list must already hold at least one item, or this index is
            ' out of range. For example, typing "Rossi" puts "Rossi" at 1 and shifts the old item
            ' 1 to 2.
            SpaceDetailComboBox.Items.Insert(1, SpaceDetailTextBox.Text)
            SpaceDetailComboBox.Text = SpaceDetailTextBox.Text
        End If

        ' This is reached when the box still held the placeholder, so the combo falls back to its
        ' first entry.
        If SpaceDetailComboBox.Text = "Altra compagnia" Then
            SpaceDetailComboBox.SelectedIndex = 0
        End If

        SpaceDetailTextBox.Text = ""
        SpaceDetailTextBox.Visible = False

        SpaceDetailComboBox.Visible = True
        ' The combo takes the hidden box's tab position, and the box is moved to 1001, away from
        ' that slot.
        SpaceDetailComboBox.TabIndex = SpaceDetailTextBox.TabIndex

        SpaceDetailTextBox.TabIndex = 1001

        SharedState.blnComboBoxChanged = True

    End Sub

    ''' <summary>
    ''' Same swap as ShowComboBoxOnTab1, for MaterialTextBox and MaterialComboBox, but the
    ''' placeholder here is "Altro".
    ''' </summary>
    Private Sub ShowComboBoxOnTab2(sender As System.Object, e As System.EventArgs) Handles MaterialTextBox.LostFocus

        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)

        If MaterialTextBox.Text <> "Altro" Then
            MaterialComboBox.Items.Insert(1, MaterialTextBox.Text)
            MaterialComboBox.Text = MaterialTextBox.Text
        End If

        If MaterialComboBox.Text = "Altro" Then
            MaterialComboBox.SelectedIndex = 0
        End If

        MaterialTextBox.Text = ""
        MaterialTextBox.Visible = False

        MaterialComboBox.Visible = True
        MaterialComboBox.TabIndex = MaterialTextBox.TabIndex

        MaterialTextBox.TabIndex = 1001

        SharedState.blnComboBoxChanged = True

    End Sub


    ''' <summary>
    ''' Same swap, pairing AttachedTextBox with TypeBox and using "Altra compagnia" as the
    ''' placeholder.
    ''' </summary>
    Private Sub ShowComboBoxOnTab3(sender As System.Object, e As System.EventArgs) Handles AttachedTextBox.LostFocus

        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)

        If AttachedTextBox.Text <> "Altra compagnia" Then
            TypeBox.Items.Insert(1, AttachedTextBox.Text)
            TypeBox.Text = AttachedTextBox.Text
        End If

        If TypeBox.Text = "Altra compagnia" Then
            TypeBox.SelectedIndex = 0
        End If

        AttachedTextBox.Text = ""
        AttachedTextBox.Visible = False

        TypeBox.Visible = True
        TypeBox.TabIndex = AttachedTextBox.TabIndex

        AttachedTextBox.TabIndex = 1001

        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Same swap, pairing QuantityUnitTextBox with QuantityUnitComboBox.
    ''' </summary>
    Private Sub ShowComboBoxOnTab4(sender As System.Object, e As System.EventArgs) Handles QuantityUnitTextBox.LostFocus

        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)

        If QuantityUnitTextBox.Text <> "Altra compagnia" Then
            QuantityUnitComboBox.Items.Insert(1, QuantityUnitTextBox.Text)
            QuantityUnitComboBox.Text = QuantityUnitTextBox.Text
        End If

        If QuantityUnitComboBox.Text = "Altra compagnia" Then
            QuantityUnitComboBox.SelectedIndex = 0
        End If

        QuantityUnitTextBox.Text = ""
        QuantityUnitTextBox.Visible = False

        QuantityUnitComboBox.Visible = True
        QuantityUnitComboBox.TabIndex = QuantityUnitTextBox.TabIndex

        QuantityUnitTextBox.TabIndex = 1001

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

    Private Sub OnTab2Activated(sender As System.Object, e As System.EventArgs) Handles Tab2MateriaalNaamTextBox.GotFocus, ToelichtingTextBox.GotFocus, GetAfmetingPerStukTextBox.GotFocus, GetAfmetingPerStukEenheidTextBox.GotFocus, AttachedTextBox.GotFocus, QuantityUnitTextBox.GotFocus, QuantityTextBox.GotFocus, MaterialTextBox.GotFocus, SpaceDetailTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, HeaderPanel)
        PanelTab2PositionManagement()

    End Sub

    Private Sub OnTab3Activated(sender As System.Object, e As System.EventArgs) Handles LabTextBox.GotFocus, BarcodeTextBox.GotFocus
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

            ElseIf Not SoftInput.Enabled Then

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

            If BarcodeTextBox.Focused = True Then

                ' The key goes to the checksum handler before the Enter test below.
                DrillingHelpers.HandleChecksumKeyPress(BarcodeTextBox, e)

                ' Enter (character 13) in a non-empty box moves focus to SendToLabButton. Enter in
                ' an empty box leaves focus where it is.
                If Asc(e.KeyChar) = 13 And Not BarcodeTextBox.Text = "" Then

                    SendToLabButton.Focus()

                End If

            ElseIf Asc(e.KeyChar) = 13 And SendToLabButton.Focused = True Then

                ' Enter on SendToLabButton sends focus back to BarcodeTextBox.
                BarcodeTextBox.Focus()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Starts the timer that gates the Enter handling in HandleKeyPressFocus.
    ''' </summary>
    Private Sub EnableSipInput(sender As System.Object, e As System.EventArgs) Handles BarcodeTextBox.TextChanged
        GetBarcodeScanCompletedTimer.Enabled = True
    End Sub


    ''' <summary>
    ''' Stops that timer, so Enter no longer moves focus between BarcodeTextBox and SendToLabButton.
    ''' </summary>
    Private Sub DisableSipInput(sender As System.Object, e As System.EventArgs) Handles BarcodeScanCompletedTimer.Tick
        GetBarcodeScanCompletedTimer.Enabled = False
    End Sub

End Class

End Namespace

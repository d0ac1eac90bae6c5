Imports [Shared]

Namespace EvraNo
    Partial Public Class BatchDefinitionForm
        Inherits Form

        ''' <summary>
        ''' Compares two parsed numbers, not texts, so formatting differences between the calculated
        ''' quotient and the typed value do not affect the color.
        ''' </summary>
        Private Sub UpdateValueHighlight()
            Dim calculatedDensity As Double
            Dim enteredDensity As Double
            ' While the shared blnTextBoxChanged flag is False nothing is recolored, and the boxes
            ' keep whatever color they already had.
            If SharedState.blnTextBoxChanged = False Then Exit Sub
            ' Calculated and entered values go through ParseNumber with the same second argument,
            ' so both sides are reduced the same way before the equality test.
            calculatedDensity = DrillingHelpers.ParseNumber(DrillingHelpers.FormatQuotient(_sieveTest.MassSieveSample, _sieveTest.FictitiousVolumeSieveSample), 2)
            ' The entered density is the FirstTextBox and RemarkTextBox pair joined by JoinParts,
            ' the same pairing SaveDefinitionFields stores as MaxDensity.
            enteredDensity = DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts([Shared].StringDecoder2.DecodeString(490695055), FirstTextBox.Text, RemarkTextBox.Text, Resources.StringDecoder.GetString(1261222976)), 2)
            ' Fields turn green when the entered density equals the calculated density
            If calculatedDensity = enteredDensity Then
                FirstTextBox.BackColor = Color.FromArgb(192, 255, 192)
                RemarkTextBox.BackColor = Color.FromArgb(192, 255, 192)
            Else
                ' Any mismatch, including an unparsable entry, resets both boxes to plain white.
                FirstTextBox.BackColor = Color.FromArgb(255, 255, 255)
                RemarkTextBox.BackColor = Color.FromArgb(255, 255, 255)
            End If
        End Sub

        ''' <summary>
        ''' Each field is copied only when it differs from what _definition holds, and each real
        ''' change calls MarkDataChanged, so saving an untouched form leaves the change flag alone.
        ''' </summary>
        Private Sub SaveDefinitionFields()
            Dim strDensity As String

            ' Combo boxes are compared by their displayed text, so reselecting the stored entry
            ' counts as no change.
            If _definition.SecurityLevel <> InspectorComboBox.Text Then
                _definition.SecurityLevel = InspectorComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            If _definition.Material <> FirstComboBox.Text Then
                _definition.Material = FirstComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            If _definition.VolumeSituation <> SecondComboBox.Text Then
                _definition.VolumeSituation = SecondComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            If _definition.Protocol <> ThirdComboBox.Text Then
                _definition.Protocol = ThirdComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            If _definition.Method <> FourthComboBox.Text Then
                _definition.Method = FourthComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' Top depth is the DescriptionTextBox and SampleTextBox pair; it is written only if
            ' its parsed value differs both from the stored value and from the plan's DepthTop,
            ' all parsed with -1. For example, with the plan at 0.5 and 0.3 stored, entering 0.8
            ' is saved, while entering 0.5 writes nothing.
            If DrillingHelpers.ParseNumber(_definition.DepthTop, -1) <> DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), DescriptionTextBox.Text, SampleTextBox.Text, Resources.StringDecoder2.Decode(1261222983)), -1) And DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), DescriptionTextBox.Text, SampleTextBox.Text, Resources.StringDecoder2.Decode(1261222983)), -1) <> DrillingHelpers.ParseNumber(curPartijkeuringPlan.DepthTop, -1) Then
                ' The joined text is stored, not the parsed number, so the definition keeps the
                ' digits as typed.
                _definition.DepthTop = DrillingHelpers.JoinParts(Resources.CharTable.Decrypt(1261222980), DescriptionTextBox.Text, SampleTextBox.Text, [Shared].StringDecoder.Decode(490695054))
                DrillingHelpers.MarkDataChanged()
            End If

            ' Bottom depth follows the same two-sided rule against the plan's DepthBottom, using
            ' the BatchTextBox and ReferenceTextBox pair.
            If DrillingHelpers.ParseNumber(_definition.DepthBottom, -1) <> DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts([Shared].StringDecoder3.DecodeString(490695052), BatchTextBox.Text, ReferenceTextBox.Text, [Shared].StringDecryptor.DecodeString(1261222979)), -1) And DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts([Shared].StringDecoder3.DecodeString(490695052), BatchTextBox.Text, ReferenceTextBox.Text, [Shared].StringDecryptor.DecodeString(1261222979)), -1) <> DrillingHelpers.ParseNumber(curPartijkeuringPlan.DepthBottom, -1) Then
                _definition.DepthBottom = DrillingHelpers.JoinParts([Shared].StringDecoder2.DecodeString(490695055), BatchTextBox.Text, ReferenceTextBox.Text, Resources.StringDecoder.GetString(1261222976))
                DrillingHelpers.MarkDataChanged()
            End If

            strDensity = DrillingHelpers.JoinParts([Shared].StringDecryptor.DecodeString(1261222979), FirstTextBox.Text, RemarkTextBox.Text, Resources.CharTable.Decrypt(1261222980))
            ' This is a text comparison against FormatQuotient's output, unlike the numeric one in
            ' UpdateValueHighlight; on a match MaxDensity gets the fixed value instead of the
            ' typed text.
            If strDensity = DrillingHelpers.FormatQuotient(_sieveTest.MassSieveSample, _sieveTest.FictitiousVolumeSieveSample) Then
                If _definition.MaxDensity <> [Shared].StringDecoder.Decode(490695054) Then
                    _definition.MaxDensity = Resources.StringDecoder.GetString(1261222976)
                    DrillingHelpers.MarkDataChanged()
                End If
            End If
            ' The exact complement of the previous test, so exactly one of the two MaxDensity
            ' branches runs.
            If strDensity <> DrillingHelpers.FormatQuotient(_sieveTest.MassSieveSample, _sieveTest.FictitiousVolumeSieveSample) Then
                If _definition.MaxDensity <> strDensity Then
                    _definition.MaxDensity = strDensity
                    DrillingHelpers.MarkDataChanged()
                End If
            End If

            ' Debiet is kept only for a method accepted by IsSupportedUnit, and then only when it
            ' differs from the plan's Debiet; any other method replaces a stored Debiet with the
            ' fixed value.
            If DrillingHelpers.IsSupportedUnit(FourthComboBox.Text) Then
                If _definition.Debiet <> SecondTextBox.Text And SecondTextBox.Text <> curPartijkeuringPlan.Debiet Then
                    _definition.Debiet = SecondTextBox.Text
                    DrillingHelpers.MarkDataChanged()
                End If
            Else
                If _definition.Debiet <> [Shared].StringDecoder.Decode(490695054) Then
                    _definition.Debiet = Resources.StringDecoder.GetString(1261222976)
                    DrillingHelpers.MarkDataChanged()
                End If
            End If

            ' The definition is attached to the form and the form to the batch last, so the caller
            ' sees every change through curPartijkeuring.
            curPartijkeuringForm.Definition = _definition
            curPartijkeuring.Form = curPartijkeuringForm
        End Sub

        ''' <summary>
        ''' Only direct children of MainPanel of these five kinds are hooked, and controls inside
        ''' nested containers are not; a second call would add the handler twice.
        ''' </summary>
        Private Sub HookFocusHandlers()
            Dim curElement As Control
            For Each curElement In MainPanel.Controls
                Select Case True
                    Case TypeOf curElement Is TextBox, TypeOf curElement Is ComboBox, TypeOf curElement Is CheckBox, TypeOf curElement Is ListBox, TypeOf curElement Is Button
                        AddHandler curElement.GotFocus, New System.EventHandler(AddressOf RefreshMessagePanel)
                End Select
            Next
            AddHandler SecondMenuItem.Popup, New System.EventHandler(AddressOf RefreshMessagePanel)
        End Sub

        ''' <summary>
        ''' If the shared message panel is gone, the menus are re-enabled. If it belongs to this
        ''' form (its name is this form's name plus a suffix) and is visible, focus goes back to its
        ''' OK button and the menus stay disabled. Otherwise nothing changes.
        ''' </summary>
        Private Sub RefreshMessagePanel(ByVal sender As Object, ByVal e As System.EventArgs)
            If SharedState.MessagePanel.IsDisposed Then
                DrillingHelpers.EnableMenuItems(NextMenuItem, SecondMenuItem)
            ElseIf SharedState.MessagePanel.Name = Me.Name & Resources.StringDecoder.GetString(1261223422) And SharedState.MessagePanel.Visible Then
                DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                DrillingHelpers.DisableMenuItems(NextMenuItem, SecondMenuItem)
            End If
        End Sub

        ''' <summary>
        ''' Multicast handlers run in subscription order, so a FirstTextBox edit runs
        ''' NormalizeTextInput, then the highlight, the result label, the D95 display and finally
        ''' RecalculateResultText.
        ''' </summary>
        Private Sub WireTextChangeEvents()
            AddHandler DescriptionTextBox.TextChanged, AddressOf OnTextBoxTextChanged
            AddHandler SampleTextBox.TextChanged, AddressOf OnTextBoxTextChanged
            AddHandler BatchTextBox.TextChanged, AddressOf OnTextBoxTextChanged
            AddHandler ReferenceTextBox.TextChanged, AddressOf OnTextBoxTextChanged
            AddHandler FirstTextBox.TextChanged, AddressOf OnTextBoxTextChanged
            AddHandler RemarkTextBox.TextChanged, AddressOf OnTextBoxTextChanged
            AddHandler SecondTextBox.TextChanged, AddressOf OnTextBoxTextChanged
            AddHandler SecondComboBox.SelectedIndexChanged, AddressOf OnVolumeSelectionChanged
            AddHandler ThirdComboBox.SelectedIndexChanged, AddressOf OnProtocolSelectionChanged
            AddHandler FourthComboBox.SelectedIndexChanged, AddressOf OnMethodSelectionChanged
            AddHandler FirstTextBox.TextChanged, AddressOf OnVolumeTextChanged
            AddHandler RemarkTextBox.TextChanged, AddressOf OnVolumeTextChanged
            AddHandler FirstTextBox.TextChanged, AddressOf OnDirtyCheck
            AddHandler RemarkTextBox.TextChanged, AddressOf OnDirtyCheck
            AddHandler FirstTextBox.TextChanged, AddressOf OnTextChangedLoop
            AddHandler RemarkTextBox.TextChanged, AddressOf OnTextChangedLoop
            AddHandler SecondTextBox.TextChanged, AddressOf OnTextChangedRecalc
            AddHandler FirstTextBox.TextChanged, AddressOf OnTextChangedRecalc
            AddHandler RemarkTextBox.TextChanged, AddressOf OnTextChangedRecalc
            AddHandler ThirdComboBox.SelectedIndexChanged, AddressOf OnTextChangedRecalc
        End Sub

        ''' <summary>
        ''' Every text box gets this handler first, so normalization happens before any
        ''' recalculation handler for the same event.
        ''' </summary>
        Private Sub OnTextBoxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            DrillingHelpers.NormalizeTextInput(CType(sender, TextBox))
        End Sub

        Private Sub OnVolumeSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            UpdateVisibility()
        End Sub

        ''' <summary>
        ''' Sieve data is reloaded before the reset and the visibility update, and
        ''' OnTextChangedRecalc also fires for this combo box after these three steps.
        ''' </summary>
        Private Sub OnProtocolSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            LoadSieveData()
            ResetTextBoxIfChanged()
            UpdateVisibility()
        End Sub

        ''' <summary>
        ''' Visibility is toggled before Debiet is refilled, so RefreshDebietText works on the new
        ''' layout.
        ''' </summary>
        Private Sub OnMethodSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ToggleControlsVisibility()
            RefreshDebietText()
        End Sub

        Private Sub RefreshDebietText()
            If DrillingHelpers.IsSupportedUnit(FourthComboBox.Text) Then
                ' Debiet falls back in order: the definition's own value if not the fixed default,
                ' then the plan's value if not its default, then a third fixed value.
                SecondTextBox.Text = If(_definition.Debiet <> Resources.StringDecoder.GetString(1261222976), _definition.Debiet, If(curPartijkeuringPlan.Debiet <> Resources.CharTable.Decrypt(1261222980), curPartijkeuringPlan.Debiet, Resources.StringDecoder3.GetString(1261222982)))
                ' Unlike OnTextChangedRecalc, this call ignores blnTextBoxChanged and always
                ' recalculates after Debiet is refilled.
                RecalculateResultText()
            Else
                SecondTextBox.Text = [Shared].StringDecoder.Decode(490695054)
            End If
        End Sub

        Private Sub OnDirtyCheck(ByVal sender As Object, ByVal e As System.EventArgs)
            ' This guard and the same guard in the next two handlers make them do nothing while
            ' blnTextBoxChanged is False.
            If SharedState.blnTextBoxChanged = False Then Exit Sub
            UpdateResultLabel()
        End Sub

        Private Sub OnTextChangedLoop(ByVal sender As Object, ByVal e As System.EventArgs)
            If SharedState.blnTextBoxChanged = False Then Exit Sub
            UpdateD95Display()
        End Sub

        Private Sub OnTextChangedRecalc(ByVal sender As Object, ByVal e As System.EventArgs)
            If SharedState.blnTextBoxChanged = False Then Exit Sub
            RecalculateResultText()
        End Sub

        Private Sub OnVolumeTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            UpdateValueHighlight()
        End Sub

        ''' <summary>
        ''' The bottom depth, from the Batch and Reference boxes, must not be less than the top
        ''' depth, from the Description and Sample boxes. With a top of 1.0 and a bottom of 0.5 a
        ''' warning appears, focus moves to DescriptionTextBox and the result is False; equal depths
        ''' pass.
        ''' </summary>
        Private Function ValidateInputs() As Boolean
            Dim isValid As Boolean = True
            If isValid = False Then Return isValid
            If DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), BatchTextBox.Text, ReferenceTextBox.Text, Resources.StringDecoder2.Decode(1261222983)), -1) < DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(Resources.StringDecoder2.Decode(1261222983), DescriptionTextBox.Text, SampleTextBox.Text, [Shared].StringDecoder2.DecodeString(490695055)), -1) Then
                ' The warning quotes both joined depth texts as the inspector typed them.
                MsgBox([Shared].StringDecoder3.DecodeString(490694772) & DrillingHelpers.JoinParts([Shared].StringDecoder.Decode(490695054), BatchTextBox.Text, ReferenceTextBox.Text, Resources.StringDecoder3.GetString(1261222982)) & [Shared].StringDecoder2.DecodeString(490694736) & DrillingHelpers.JoinParts([Shared].StringDecryptor.DecodeString(1261222979), DescriptionTextBox.Text, SampleTextBox.Text, Resources.CharTable.Decrypt(1261222980)) & Resources.StringDecoder3.GetString(1261223280), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                DescriptionTextBox.Focus()
                isValid = False
            End If
            Return isValid
        End Function

        ''' <summary>
        ''' A tap on the panel's background closes the keyboard and collapses the panel to its
        ''' designed height (_panelHeight).
        ''' </summary>
        Private Sub OnMainPanelClick(ByVal sender As Object, ByVal e As EventArgs) Handles MainPanel.Click
            DrillingHelpers.CollapsePanelToHeight(Me, MainPanel, _panelHeight)
        End Sub

        Private Sub OnEntryBoxFocused(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumberTextBox.GotFocus, HeightTextBox.GotFocus, WidthTextBox.GotFocus, LengthTextBox.GotFocus, QuantityTextBox.GotFocus
            DrillingHelpers.EnableSipLayout(Me, MainPanel)
        End Sub

        Private Sub OnComboFocused(ByVal sender As Object, ByVal e As System.EventArgs) Handles InspectorComboBox.GotFocus, FirstComboBox.GotFocus, SecondComboBox.GotFocus, ThirdComboBox.GotFocus, FourthComboBox.GotFocus
            DrillingHelpers.CollapseSipPanel(Me, MainPanel)
        End Sub

        Private Sub OnSipToggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoftInputPanel.EnabledChanged
            ' While blnLocalSIPChanged is set, it is cleared during each keyboard-disable and
            ' relayout step and set back to True afterwards.
            If SharedState.blnLocalSIPChanged Then
                If SoftInputPanel.Enabled Then
                    SharedState.blnLocalSIPChanged = False
                    SoftInputPanel.Enabled = False
                    DrillingHelpers.ExpandSipPanel(Me, MainPanel, _panelHeight)
                    SharedState.blnLocalSIPChanged = True
                ElseIf Not SoftInputPanel.Enabled Then
                    SharedState.blnLocalSIPChanged = False
                    SoftInputPanel.Enabled = False
                    DrillingHelpers.CollapsePanelToHeight(Me, MainPanel, _panelHeight)
                    SharedState.blnLocalSIPChanged = True
                End If
            Else
                ' With no local change pending, the panel expands if the keyboard is enabled and
                ' collapses if it is not.
                If SoftInputPanel.Enabled Then
                    DrillingHelpers.ExpandSipPanel(Me, MainPanel, _panelHeight)
                Else
                    DrillingHelpers.CollapsePanelToHeight(Me, MainPanel, _panelHeight)
                End If
            End If
        End Sub

        Private Sub OnArrowKeyNavigate(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            Dim curControl As Control
            ' Only the four arrow keys and Enter are handled; every other key passes through
            ' untouched.
            If (e.KeyCode <> Keys.Left) And (e.KeyCode <> Keys.Up) And (e.KeyCode <> Keys.Right) And (e.KeyCode <> Keys.Down) And (e.KeyCode <> Keys.Enter) Then Exit Sub
            Dim nvg As New Navigate
            If e.KeyCode = Keys.Up Then
                ' Each Navigate call returns whether it consumed the key, and that result becomes
                ' e.Handled.
                e.Handled = nvg.Up(MainPanel)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = nvg.Down(MainPanel)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = nvg.Right(MainPanel)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = nvg.Left(MainPanel)
            End If
            ' Only Enter on a focused control that is not a ComboBox goes on; arrow keys and Enter
            ' on a ComboBox leave here, so the combo box keeps its own Enter handling.
            If (e.KeyCode = Keys.Enter) And Not TypeOf DrillingHelpers.FindFocusedChild(MainPanel) Is ComboBox Then
            Else
                Exit Sub
            End If
            curControl = DrillingHelpers.FindFocusedChild(MainPanel)
            If TypeOf curControl Is CheckBox Then
                ' The Integer 0 or 1 converts to False or True, so Enter flips the check box's
                ' state.
                CType(curControl, CheckBox).Checked = If(CType(curControl, CheckBox).Checked, 0, 1)
            End If
            ' After any toggle, Enter moves focus like the Right arrow does.
            e.Handled = nvg.Right(MainPanel)
        End Sub

    End Class
End Namespace

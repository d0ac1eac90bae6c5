Namespace EvraNo

    Partial Public Class SmartFieldForm4
        Inherits System.Windows.Forms.Form
#Region "Declaration"

#End Region

#Region "Methods"
        ''' <summary>
        ''' Writes the form's state into curDrillingLevel. Nothing is stored unless ValidateInput
        ''' passes first. Nothing is stored either when the drilling's HandheldEditLock equals the
        ''' decoded value compared below. Checkbox labels are stored first, then the three deviation
        ''' text and flag pairs, then ShiftDeviationValues runs, and Asbestos is stored last.
        ''' </summary>
        Private Sub SaveDrillingLevel()
            If ValidateInput() = True Then
                If curDrilling.HandheldEditLock <> Resources.StringDecoder3.GetString(1261223134) Then
                    Dim values(77) As String
                    ' The result is read at indices 1 through 11, one per field below. Index 0 is
                    ' never read in this method.
                    values = [Shared].DrillingHelpers.CollectCheckedLabels(_checkBoxes, 11, 7)

                    ' Each block compares before assigning. If only Metal differs, for example,
                    ' MarkDataChanged runs exactly once.
                    If curDrillingLevel.CoalAviAsh <> values(1) Then
                        curDrillingLevel.CoalAviAsh = values(1)
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If curDrillingLevel.Debris <> values(2) Then
                        curDrillingLevel.Debris = values(2)
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If curDrillingLevel.Timber <> values(3) Then
                        curDrillingLevel.Timber = values(3)
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If curDrillingLevel.Charcoal <> values(4) Then
                        curDrillingLevel.Charcoal = values(4)
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If curDrillingLevel.Metal <> values(5) Then
                        curDrillingLevel.Metal = values(5)
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If curDrillingLevel.Slag <> values(6) Then
                        curDrillingLevel.Slag = values(6)
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If curDrillingLevel.SyntheticMaterials <> values(7) Then
                        curDrillingLevel.SyntheticMaterials = values(7)
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If curDrillingLevel.Trash <> values(8) Then
                        curDrillingLevel.Trash = values(8)
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    ' The text is stored only when the combo is not showing the decoded value that
                    ' HandleFirstEditorVisibility also checks to swap in the free-text box. That
                    ' entry, which opens the editor, is never itself written as the deviation
                    ' text.
                    If curDrillingLevel.DeviationDifferent1Text <> OtherDeviation1Combo.Text And OtherDeviation1Combo.Text <> [Shared].StringDecoder.Decode(490695074) Then
                        curDrillingLevel.DeviationDifferent1Text = OtherDeviation1Combo.Text
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    ' The flag slot for the first deviation comes from values(9); slots 10 and 11
                    ' feed the second and third deviations.
                    If curDrillingLevel.DeviationDifferent1 <> values(9) Then
                        curDrillingLevel.DeviationDifferent1 = values(9)
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    ' Same pattern as the first deviation text, but the excluded value here is
                    ' decoded separately.
                    If curDrillingLevel.DeviationDifferent2Text <> OtherDeviation2Combo.Text And OtherDeviation2Combo.Text <> Resources.StringDecoder.GetString(1261223135) Then
                        curDrillingLevel.DeviationDifferent2Text = OtherDeviation2Combo.Text
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If curDrillingLevel.DeviationDifferent2 <> values(10) Then
                        curDrillingLevel.DeviationDifferent2 = values(10)
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If curDrillingLevel.DeviationDifferent3Text <> OtherDeviation3Combo.Text And OtherDeviation3Combo.Text <> [Shared].StringDecoder.Decode(490695074) Then
                        curDrillingLevel.DeviationDifferent3Text = OtherDeviation3Combo.Text
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If curDrillingLevel.DeviationDifferent3 <> values(11) Then
                        curDrillingLevel.DeviationDifferent3 = values(11)
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    ' Runs only after all three text and flag pairs have been updated, so the
                    ' helper sees the layer's final deviation values. No MarkDataChanged call
                    ' follows it here.
                    [Shared].DrillingHelpers.ShiftDeviationValues(curDrillingLevel)

                    ' Compared against the Boolean's ToString form, "True" or "False". The value
                    ' assigned is one of two decoded strings chosen by the box state.
                    If curDrillingLevel.Asbestos <> ContentCheckBox.Checked.ToString() Then
                        curDrillingLevel.Asbestos = If(ContentCheckBox.Checked, Resources.StringDecoder.GetString(1261222979), Resources.CharTable.Decrypt(1261222980))
                        [Shared].DrillingHelpers.MarkDataChanged()
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Runs eight checks in a fixed order. Each runs only while isValid is still True, so at
        ''' most one message box appears and focus lands on the combo that failed. The pairing
        ''' throughout is: combo 1 with Check02, Sort, Filter, Select, Enable and Disable; combo 2
        ''' with Check46, Print, Check47, Export, Archive and Check43; combo 3 with the Z, M, S, U,
        ''' B and L boxes.
        ''' </summary>
        Private Function ValidateInput() As Boolean
            Dim isValid As Boolean

            isValid = True

            If isValid = True Then
                ' Rule 1 fails when combo 1 shows either of two decoded values while any of its
                ' six boxes is ticked.
                If (OtherDeviation1Combo.Text = [Shared].StringDecoder2.DecodeString(490694915) Or OtherDeviation1Combo.Text = [Shared].StringDecryptor.DecodeString(1261222979)) And (Check02.Checked Or SortCheckBox.Checked Or FilterCheckBox.Checked Or SelectCheckBox.Checked Or EnableCheckBox.Checked Or DisableCheckBox.Checked) Then
                    OtherDeviation1Combo.Focus()
                    MsgBox([Shared].StringDecoder3.DecodeString(490695016), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    isValid = False
                End If
            End If

            If isValid = True Then
                ' Same rule for combo 2 and its six boxes, with its own pair of decoded values.
                If (OtherDeviation2Combo.Text = Resources.StringDecoder2.Decode(1261223113) Or OtherDeviation2Combo.Text = [Shared].StringDecoder3.DecodeString(490695052)) And (Check46.Checked Or PrintCheckBox.Checked Or Check47.Checked Or ExportCheckBox.Checked Or ArchiveCheckBox.Checked Or Check43.Checked) Then
                    OtherDeviation2Combo.Focus()
                    MsgBox(Resources.StringDecoder.GetString(1261223096), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    isValid = False
                End If
            End If

            If isValid = True Then
                ' Same rule for combo 3 and its six boxes.
                If (OtherDeviation3Combo.Text = Resources.StringDecoder3.GetString(1261223005) Or OtherDeviation3Combo.Text = Resources.StringDecoder.GetString(1261222976)) And (OtherDeviation3ZCheck.Checked Or OtherDeviation3MCheck.Checked Or OtherDeviation3SCheck.Checked Or OtherDeviation3UCheck.Checked Or OtherDeviation3BCheck.Checked Or OtherDeviation3LCheck.Checked) Then
                    OtherDeviation3Combo.Focus()
                    MsgBox([Shared].StringDecoder2.DecodeString(490695018), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    isValid = False
                End If
            End If

            If isValid = True Then
                ' Combos 2 and 1 may not hold the same text unless it is the exempt decoded value.
                ' Both showing "A" fails; both showing the exempt value passes.
                If OtherDeviation2Combo.Text = OtherDeviation1Combo.Text And Not OtherDeviation2Combo.Text = Resources.StringDecoder.GetString(1261222976) Then
                    OtherDeviation2Combo.Focus()
                    MsgBox(Resources.StringDecoder.GetString(1261223099), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    isValid = False
                End If
            End If

            If isValid = True Then
                ' Combo 3 against combo 1, exempting its own decoded value.
                If OtherDeviation3Combo.Text = OtherDeviation1Combo.Text And Not OtherDeviation3Combo.Text = [Shared].StringDecoder3.DecodeString(490695052) Then
                    OtherDeviation3Combo.Focus()
                    MsgBox([Shared].StringDecoder3.DecodeString(490695019), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    isValid = False
                End If
            End If

            If isValid = True Then
                ' Combo 3 against combo 2. Together with the two checks above, every pair of
                ' combos is covered.
                If OtherDeviation3Combo.Text = OtherDeviation2Combo.Text And Not OtherDeviation3Combo.Text = [Shared].StringDecryptor.DecodeString(1261222979) Then
                    OtherDeviation3Combo.Focus()
                    MsgBox([Shared].StringDecryptor.DecodeString(1261223101), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    isValid = False
                End If
            End If

            If isValid = True Then
                ' VB's Not binds tighter than And, so this reads as "combo text differs from the
                ' decoded value" and "none of the six boxes is ticked". A combo showing any other
                ' text therefore needs at least one ticked box.
                If Not OtherDeviation1Combo.Text = [Shared].StringDecoder2.DecodeString(490695055) And (Not Check02.Checked And Not SortCheckBox.Checked And Not FilterCheckBox.Checked And Not SelectCheckBox.Checked And Not EnableCheckBox.Checked And Not DisableCheckBox.Checked) Then
                    OtherDeviation1Combo.Focus()
                    MsgBox([Shared].StringDecryptor.DecodeString(1261223100), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    isValid = False
                End If
            End If

            If isValid = True Then
                ' Same requirement for combo 2, using the same decoded value and message.
                If Not OtherDeviation2Combo.Text = [Shared].StringDecoder2.DecodeString(490695055) And (Not Check46.Checked And Not PrintCheckBox.Checked And Not Check47.Checked And Not ExportCheckBox.Checked And Not ArchiveCheckBox.Checked And Not Check43.Checked) Then
                    OtherDeviation2Combo.Focus()
                    MsgBox([Shared].StringDecryptor.DecodeString(1261223100), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    isValid = False
                End If
            End If

            If isValid = True Then
                ' Same requirement for combo 3.
                If Not OtherDeviation3Combo.Text = [Shared].StringDecoder2.DecodeString(490695055) And (Not OtherDeviation3ZCheck.Checked And Not OtherDeviation3MCheck.Checked And Not OtherDeviation3SCheck.Checked And Not OtherDeviation3UCheck.Checked And Not OtherDeviation3BCheck.Checked And Not OtherDeviation3LCheck.Checked) Then
                    OtherDeviation3Combo.Focus()
                    MsgBox([Shared].StringDecryptor.DecodeString(1261223100), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    isValid = False
                End If
            End If

            Return isValid
        End Function

        ''' <summary>
        ''' Moves focus to Check38 only when one of the three free-text editors holds it; otherwise
        ''' focus is left as it is.
        ''' </summary>
        Private Sub FocusDefaultControl()
            If OtherDeviation1Text.Focused = True Or OtherDeviation2Text.Focused = True Or OtherDeviation3Text.Focused = True Then
                Check38.Focus()
            End If
        End Sub
#End Region

#Region "Event handlers"

        ''' <summary>
        ''' Builds the check-box table and the deviation lists, then shows the layer. The flag
        ''' blnComboBoxChanged stays False meanwhile, so setting the combo texts opens no free-text
        ''' editor.
        ''' </summary>
        Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            [Shared].SharedState.blnComboBoxChanged = False
            Cursor.Current = Cursors.WaitCursor

            WireCheckBoxEvents()
            LoadDeviationOptions()
            ShowDrillingLevel()

            Cursor.Current = Cursors.Default
            [Shared].SharedState.blnComboBoxChanged = True
            Menu = MainNavMenu
        End Sub

        ''' <summary>
        ''' Moving focus off a free-text editor commits its text first. A failed ValidateInput cancels
        ''' the close; otherwise the layer is written back and blnCloseCallingForm is raised.
        ''' </summary>
        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
            FocusDefaultControl()

            If ValidateInput() Then
                Cursor.Current = Cursors.WaitCursor
                SaveDrillingLevel()
                [Shared].SharedState.blnCloseCallingForm = True
                Cursor.Current = Cursors.Default
            Else
                e.Cancel = True
            End If

            Menu = MainNavMenu
        End Sub

        ''' <summary>
        ''' Passes the clicked box, with the values 7 and 1, to the shared reset helper over the
        ''' whole _checkBoxes array.
        ''' </summary>
        Private Sub HandleCheckBoxClick(ByVal sender As [Object], ByVal e As EventArgs)
            [Shared].DrillingHelpers.ResetCheckBoxPage(_checkBoxes, sender, 7, 1)
        End Sub

        Private Sub HandleActionClick(ByVal sender As Object, ByVal e As EventArgs) Handles ContentPanel.Click
            [Shared].DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        End Sub

        ''' <summary>
        ''' Acts only on arrow keys not already handled. A new Navigate is created per key press.
        ''' Handled takes the navigator's result, so a move it cannot make is left unhandled.
        ''' </summary>
        Private Sub HandleArrowKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            If e.Handled = False And (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down) Then
                Dim navigator As Navigate = New Navigate()
                If e.KeyCode = Keys.Up Then
                    e.Handled = navigator.Up(ContentPanel)
                End If
                If e.KeyCode = Keys.Down Then
                    e.Handled = navigator.Down(ContentPanel)
                End If
                If e.KeyCode = Keys.Right Then
                    e.Handled = navigator.Right(ContentPanel)
                End If
                If e.KeyCode = Keys.Left Then
                    e.Handled = navigator.Left(ContentPanel)
                End If
            End If
        End Sub

        ''' <summary>
        ''' The width is 103 scaled by intPixelFactor. A factor of 2, for example, gives 206.
        ''' </summary>
        Private Sub HandlePanelResize(ByVal sender As [Object], ByVal e As EventArgs) Handles OtherDeviation1Combo.GotFocus
            If _isAdjustingWidth = True Then
                OtherDeviation1Combo.Width = 103 * [Shared].SharedState.intPixelFactor
            End If
        End Sub

        ''' <summary>
        ''' Same fixed, scaled width for the second deviation combo.
        ''' </summary>
        Private Sub HandleFirstPanelResize(ByVal sender As [Object], ByVal e As EventArgs) Handles OtherDeviation2Combo.GotFocus
            If _isAdjustingWidth = True Then
                OtherDeviation2Combo.Width = 103 * [Shared].SharedState.intPixelFactor
            End If
        End Sub

        ''' <summary>
        ''' Same fixed, scaled width for the third deviation combo.
        ''' </summary>
        Private Sub HandleSecondPanelResize(ByVal sender As [Object], ByVal e As EventArgs) Handles OtherDeviation3Combo.GotFocus
            If _isAdjustingWidth = True Then
                OtherDeviation3Combo.Width = 103 * [Shared].SharedState.intPixelFactor
            End If
        End Sub

        ''' <summary>
        ''' Acts only while blnComboBoxChanged is True. Choosing the decoded entry hides the combo,
        ''' shows and focuses the free-text box, and enables the SIP layout.
        ''' </summary>
        Private Sub HandleFirstEditorVisibility(ByVal sender As [Object], ByVal e As EventArgs) Handles OtherDeviation1Combo.SelectedIndexChanged
            If [Shared].SharedState.blnComboBoxChanged = True Then
                If OtherDeviation1Combo.Text = [Shared].StringDecoder.Decode(490695074) Then
                    OtherDeviation1Combo.Visible = False
                    OtherDeviation1Text.Visible = True
                    OtherDeviation1Text.Focus()
                    [Shared].DrillingHelpers.EnableSipLayout(Me, ContentPanel)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Same swap for the second combo, keyed to its own decoded value.
        ''' </summary>
        Private Sub HandleSecondEditorVisibility(ByVal sender As [Object], ByVal e As EventArgs) Handles OtherDeviation2Combo.SelectedIndexChanged
            If [Shared].SharedState.blnComboBoxChanged = True Then
                If OtherDeviation2Combo.Text = [Shared].StringDecoder2.DecodeString(490694915) Then
                    OtherDeviation2Combo.Visible = False
                    OtherDeviation2Text.Visible = True
                    OtherDeviation2Text.Focus()
                    [Shared].DrillingHelpers.EnableSipLayout(Me, ContentPanel)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Same swap for the third combo, keyed to its own decoded value.
        ''' </summary>
        Private Sub HandleComboBoxSelected(ByVal sender As [Object], ByVal e As EventArgs) Handles OtherDeviation3Combo.SelectedIndexChanged
            If [Shared].SharedState.blnComboBoxChanged = True Then
                If OtherDeviation3Combo.Text = [Shared].StringDecryptor.DecodeString(1261223109) Then
                    OtherDeviation3Combo.Visible = False
                    OtherDeviation3Text.Visible = True
                    OtherDeviation3Text.Focus()
                    [Shared].DrillingHelpers.EnableSipLayout(Me, ContentPanel)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Clears blnComboBoxChanged first. Setting the combo text below then cannot make
        ''' HandleFirstEditorVisibility, which checks the flag, reopen the editor.
        ''' </summary>
        Private Sub CommitEditorText(ByVal sender As [Object], ByVal e As EventArgs) Handles OtherDeviation1Text.LostFocus
            [Shared].SharedState.blnComboBoxChanged = False
            [Shared].DrillingHelpers.CollapseSipPanel(Me, ContentPanel)

            ' The typed text is added as an item and becomes the combo text, unless it equals the
            ' decoded value compared here.
            If OtherDeviation1Text.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then
                AddDeviationItem(OtherDeviation1Text.Text)
                OtherDeviation1Combo.Text = OtherDeviation1Text.Text
            End If

            ' Resets and hides the editor and shows the combo again. The flag is set back to True
            ' last, so later selections can open the editor once more.
            OtherDeviation1Text.Text = Resources.CharTable.Decrypt(1261222980)
            OtherDeviation1Text.Visible = False
            OtherDeviation1Combo.Visible = True
            [Shared].SharedState.blnComboBoxChanged = True
        End Sub
#End Region

    End Class

End Namespace

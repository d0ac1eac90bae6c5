Imports [Shared]

Namespace EvraNo
Partial Public Class SmartFieldForm5
    Inherits System.Windows.Forms.Form

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        HookFocusEvents()

        ' The change flags stay False while the controls are filled, so the fill does not count as
        ' user edits; they are set back to True once loading is done.
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        SharedState.blnCheckBoxChanged = False

        BindValueTextBoxes()
        WireTextChangedHandlers()

        'Fill variables with data from classes
        _batchPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
        _batchForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        _batchCode = DrillingHelpers.GetSIKB1000BatchProtocol(curPartijkeuring)

        ' Only when the batch code equals one specific stored value is an information message
        ' shown before the sub-section values are loaded.
        If _batchCode = Global.Resources.CharTable.Decrypt(1261222980) Then
            MsgBox(Global.Resources.StringDecoder3.GetString(1261223490), MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If

        RefreshSubSectionValues()

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        SharedState.blnCheckBoxChanged = True

        Cursor.Current = Cursors.Default

        Me.Menu = _mainMenu

    End Sub

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' When ValidateInputs fails, the close is cancelled and nothing is written, so the user
        ' stays on the screen to correct the entry.
        If ValidateInputs() Then

            Cursor.Current = Cursors.WaitCursor

            ' The sub-sections are written back into the batch before
            ' SharedState.blnCloseCallingForm is raised and before ClearSubSections empties them.
            UpdateBatchSubSections()
            SharedState.blnCloseCallingForm = True
            DeepCloner.CloneRecursive(_batchForm)

            ClearSubSections()

            Cursor.Current = Cursors.Default

        Else
            e.Cancel = True
        End If

        ' These steps run whether the close went ahead or was cancelled.
        InputPanel1.Enabled = False

        Cursor.Current = Cursors.Default

        Me.Menu = _mainMenu

    End Sub

    Private Sub ApplyCheckBoxSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyButton.Click

        ' blnCheckBoxChanged is held False while this handler sets the options and the check box
        ' in code, and it is restored at the end on every path.
        SharedState.blnCheckBoxChanged = False

        ' Nothing happens unless blnTextBoxChanged is True, and then only when
        ' ErZijnGeenLegeRegels returns True.
        If SharedState.blnTextBoxChanged = True Then

            If ErZijnGeenLegeRegels() Then

                Cursor.Current = Cursors.WaitCursor

                ' The manual-count choice: the hand-calculation option is on, the automatic option
                ' is off, and SecondCheckBox is cleared.
                ThirdCheckBox.Checked = True
                PrimaryCheckBox.Checked = False
                SecondCheckBox.Checked = False

                SetControlsVisible(False)

                ApplyMethodLabels(Global.Resources.StringDecoder.GetString(1261223355))

                ' The chosen method is stored on the batch form so that it remains after the
                ' screen closes.
                _batchForm.GrabbingsCalculationMethod = Global.Resources.CharTable.Decrypt(1261222997)

                RefreshInputs()

                Cursor.Current = Cursors.Default

            End If

        End If

        SharedState.blnCheckBoxChanged = True
        Me.Menu = _mainMenu

    End Sub

    Private Sub ValidateGrabbingCount(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click

        SharedState.blnCheckBoxChanged = False

        ' The same guards apply here as in ApplyCheckBoxSelection, and blnCheckBoxChanged is held
        ' False in the same way.
        If SharedState.blnTextBoxChanged = True Then

            'Check the number of grabbings
            If DrillingHelpers.ParseIntegerSafe(CountTextBox.Text) < DrillingHelpers.ParseIntegerSafe(DrillingHelpers.GetDescription(_batchCode)) Then
                ' When the entered total is below the minimum, no values are saved. The message
                ' names the batch code and its minimum, and the focus and selection go back to
                ' CountTextBox so the value can be retyped. For example, a minimum of 10 with 8
                ' entered ends here, while 10 or more goes on.
                MsgBox(StringDecoder.Decode(490695572) & _
                       _batchCode & _
                       Global.Resources.StringDecoder3.GetString(1261223501) & _
                       DrillingHelpers.GetDescription(_batchCode) & _
                       Global.Resources.StringDecoder3.GetString(1261223500), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                CountTextBox.Focus()
                CountTextBox.SelectAll()

            ElseIf ErZijnGeenLegeRegels() Then

                Cursor.Current = Cursors.WaitCursor

                ' The entered-total choice is the reverse of the manual choice: the automatic
                ' option is on and the hand-calculation option is off.
                ThirdCheckBox.Checked = False
                PrimaryCheckBox.Checked = True
                SecondCheckBox.Checked = False

                SetControlsVisible(False)

                ApplyMethodLabels(StringDecoder2.DecodeString(490694755))

                _batchForm.GrabbingsCalculationMethod = StringDecryptor.DecodeString(1261223338)

                ' When the stored total already equals the text, the assignment and
                ' MarkDataChanged are skipped, so an unchanged total does not mark the data as
                ' changed.
                If _batchForm.UserDefinedNumberOfGrabbings = CountTextBox.Text Then GoTo Doorgaan

                _batchForm.UserDefinedNumberOfGrabbings = CountTextBox.Text

                DrillingHelpers.MarkDataChanged()

Doorgaan:

                ' The form is assigned to the batch on both paths, whether the total was changed
                ' or not.
                curPartijkeuring.Form = _batchForm

                RefreshInputs()

                Cursor.Current = Cursors.Default

            End If

        End If

        SharedState.blnCheckBoxChanged = True
        Me.Menu = _mainMenu

    End Sub

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class frm3fast
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The shared change flags stay False while the lists and boxes are filled in code, so the
    ''' handlers hooked by HookChangeHandlers ignore that work. They are set True only at the end of
    ''' Load, which arms them for the user's own edits.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Call HookChangeHandlers()

        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        SharedState.blnListBoxChanged = False
        SharedState.blnTabIndexChanged = False
        Call ResetDrillingView()

        Call ResetSelectionControls()
        ' The tab flag is forced True while BuildMenu runs. The value it held before is kept here
        ' and then restored.
        Dim blnFormerTabIndexChanged As Boolean = SharedState.blnTabIndexChanged
        SharedState.blnTabIndexChanged = True
        Call BuildMenu()
        SharedState.blnTabIndexChanged = blnFormerTabIndexChanged
        Call WireEntryBoxes()
        Call DrillingHelpers.SyncGroundCodeMenuItem(OptionMenuItem, False)

        ' The project's ground-code setting is compared with a fixed decoded string: on a mismatch
        ' the panels are reset, on a match the selection panel is shown instead.
        If SharedState.strNen5104GrondCodeAanUit <> Global.Resources.StringDecoder2.Decode(1261223167) Then
            Call ResetPanels()
        Else
            Call ShowSelectionPanel()
        End If

        Call DrillingHelpers.ToggleBarcodeChecksum(CheckMenuItem, False)

        ' A project without drillings gets a first one with ID 1 and a decoded default name, so
        ' LoadDrillings has an entry to show. Its name still counts as not validated.
        If curProject.SIKB2000Drillings Is Nothing Then
            _drilling.ID = 1
            _drilling.DrillingName = StringDecryptor.DecodeString(1261223193)
            blnBoringnaamIsValidated = False
            curProject.AddSIKB2000Drilling(_drilling, False)
        End If

        Call LoadDrillings(0)
        Call SelectDrillingById(intcboBoringIndex)
        ' _drilling is looked up again from the numeric code parsed out of the selected combo
        ' text, so the working drilling matches the selection rather than the object created
        ' above.
        _drilling = DrillingHelpers.FindSIKB2000Drilling(DrillingHelpers.ParseLabCode(Me.MainComboBox.Text), curProject)
        Call LoadSpecialLayers()
        Call LoadSmellTexts()
        Call LoadDefaultDeviations()
        Call BuildDeviationLists()
        Call LoadDrillingSystems()
        Call BuildSurfaceTypeList()
        Call PopulateFilterOptions()
        Call BindLabList()

        Me.UnitBox.Text = SharedState.strLab
        Call InitializeView()

        ' The first layer is selected only when the list has items; an empty list is left with no
        ' selection.
        If Me.MainListBox.Items.Count > 0 Then
            Me.MainListBox.SelectedIndex = 0
        End If

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        SharedState.blnListBoxChanged = True
        SharedState.blnTabIndexChanged = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub

    Private Sub OnFormClosing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Closing from tab 1 or 2 is refused and the form is moved back to tab 0, so the user has
        ' to close again from another tab.
        If Me.MainTabControl.SelectedIndex = 1 Or Me.MainTabControl.SelectedIndex = 2 Then
            Me.MainTabControl.Focus()
            Me.MainTabControl.SelectedIndex = 0
            e.Cancel = True
        Else
            ' Saving happens only when CheckEntries passes: the name is stored first, then the
            ' drilling is written into the project. A failed check cancels the close so the
            ' entries can be corrected.
            If CheckEntries() Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                Call SaveDrillingName()
                Call DeepCloner.CloneRecursive(curProject)
                Call DrillingHelpers.SaveDrilling(_drilling, curProject)
            Else
                e.Cancel = True
            End If
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If
        Menu = _mainMenu
    End Sub

    Private Sub OnTabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainTabControl.SelectedIndexChanged

        ' Tab changes made while this flag is False are ignored. The text and check box flags are
        ' cleared so filling fields does not fire their handlers, and they are restored at the end
        ' whatever the outcome.
        If SharedState.blnTabIndexChanged = True Then
            SharedState.blnTextBoxChanged = False
            SharedState.blnCheckBoxChanged = False

            Dim blnOK As Boolean
            Dim intNew As Integer
            Dim intFormerValue As Integer

            ' intNew is the tab the user picked and _lastIndex the tab being left. The control is
            ' put back on _lastIndex first and moves to intNew only at the end, when every check
            ' passed, so a failed check keeps the user on the tab with the bad entries.
            intNew = Me.MainTabControl.SelectedIndex
            intFormerValue = _lastIndex

            blnOK = True
            Call DrillingHelpers.SelectTabSilently(Me.MainTabControl, _lastIndex, False)

            If blnOK Then
                ' Leaving tab 0 requires a valid project name. The drilling name is then saved and
                ' the level for the selected layer is looked up.
                If _lastIndex = 0 Then
                    If ValidateDrillingName() Then
                        Call SaveDrillingName()
                        _drillingLevel = DrillingHelpers.FindDrillingLevel(DrillingHelpers.ParseLabCode(Me.MainListBox.Text), _drilling)
                    Else
                        blnOK = False
                    End If
                End If
            End If

            If blnOK Then
                ' Leaving tab 1 requires both ValidateEntries and ValidateDrillingInputs. The
                ' field changes are written only when both pass; if either fails, nothing is
                ' applied.
                If _lastIndex = 1 Then
                    If ValidateEntries() Then
                        If ValidateDrillingInputs() Then
                            Call ApplyFieldChanges()
                        Else
                            blnOK = False
                        End If
                    Else
                        blnOK = False
                    End If
                End If
            End If

            If blnOK Then
                If _lastIndex = 2 Then
                    If Not ValidateTextEntry() Then
                        blnOK = False
                    Else
                        _drillingLevel = DrillingHelpers.FindDrillingLevel(DrillingHelpers.ParseLabCode(Me.OptionList.Text), _drilling)
                    End If
                End If
            End If

            If blnOK Then
                If intNew = 0 Then
                    Call InitializeView()
                End If
            End If

            If blnOK Then
                If intNew = 1 Then
                    ' Tabs 1 and 2 are refused when the layer list's text equals a fixed decoded
                    ' string. A warning is shown and the switch is cancelled.
                    If Me.MainListBox.Text = StringDecoder.Decode(490695054) Then
                        MsgBox(Global.Resources.StringDecoder2.Decode(1261223196), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        blnOK = False
                    Else
                        Call DisplayLevelDetails()
                        Call ResetBoxFormatting()
                        Me.DepthToTextBox.Focus()
                        Me.DepthToTextBox.SelectAll()
                    End If
                End If
            End If

            If blnOK Then
                If intNew = 2 Then
                    If Me.MainListBox.Text = StringDecoder.Decode(490695054) Then
                        MsgBox(Global.Resources.StringDecoder2.Decode(1261223199), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        blnOK = False
                    Else
                        Call LoadDrilling()
                    End If
                End If
            End If

            If blnOK Then
                ' Tab 3 opens the test-trench dialog modally with the current project, drilling
                ' and level. Afterwards the project's test trenches are cleared and intNew is set
                ' to 0, so the form lands on the first tab instead of staying on tab 3.
                If intNew = 3 Then

                    If Me.MainListBox.Text = StringDecoder3.DecodeString(490695052) Then
                        MsgBox(Global.Resources.CharTable.Decrypt(1261223189), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        blnOK = False
                    Else
                        _drillingLevel = DrillingHelpers.FindDrillingLevel(DrillingHelpers.ParseLabCode(Me.MainListBox.Text), _drilling)
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        Using frmTestTrench As New TestTrenchForm
                            frmTestTrench.curProject = curProject
                            frmTestTrench.curDrilling = _drilling
                            frmTestTrench.curDrillingLevel = _drillingLevel
                            frmTestTrench.ShowDialog()
                        End Using

                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        Call DrillingHelpers.ClearTestTrenches(curProject)
                        SharedState.blnCloseCallingForm = False

                        Menu = _mainMenu
                        intNew = 0

                        Call InitializeView()
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                    End If
                End If
            End If

            If blnOK Then
                ' On success the tab is moved, the menu is rebuilt for it, and _lastIndex is read
                ' back from the control so the next change validates this tab.
                Call DrillingHelpers.SelectTabSilently(Me.MainTabControl, intNew, False)
                Call BuildMenu()
                _lastIndex = Me.MainTabControl.SelectedIndex
            End If

            SharedState.blnCheckBoxChanged = True
            SharedState.blnTextBoxChanged = True
        End If

    End Sub

    Private Sub OnEditClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrillingDetailsButton.Click

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The edit dialog opens only after CheckEntries passes. The drilling name is saved first,
        ' and the drilling ID is parsed from the combo text.
        If CheckEntries() Then
            Call SaveDrillingName()
            Using frmDrillingEntry As New DrillingEntryForm
                frmDrillingEntry.curProject = curProject
                frmDrillingEntry.curDrilling = _drilling
                frmDrillingEntry.intcurDrillingID = DrillingHelpers.ParseLabCode(Me.MainComboBox.Text)
                frmDrillingEntry.ShowDialog()
            End Using
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub

    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The save work is handed to MainForm2's save handler, but only after the same entry check
        ' and name save used when closing.
        If CheckEntries() Then
            Call SaveDrillingName()
            My.Forms.MainForm2.cmdSave_Click(sender, e)
        End If
        Menu = _mainMenu
    End Sub

    Private Sub OnComboBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim TheIndex As Integer
        Dim theSelectedValue As String

        ' The selected combo entry is rebuilt in place: its text is removed and a new one is
        ' inserted at the same index. For example, a selected entry at index 2 whose code parses
        ' to 3 becomes "3", the decoded separator and DrillingNameTextBox's text, and index 2 is selected
        ' again. blnComboBoxChanged is cleared meanwhile so the combo's own change handling stays
        ' quiet.
        If SharedState.blnTextBoxChanged = True Then
            SharedState.blnComboBoxChanged = False

            TheIndex = Me.MainComboBox.SelectedIndex
            theSelectedValue = Me.MainComboBox.Text
            Me.MainComboBox.Items.Remove(Me.MainComboBox.Text)

            Me.MainComboBox.Items.Insert(TheIndex, CStr(DrillingHelpers.ParseLabCode(theSelectedValue)) & StringDecoder2.DecodeString(490694949) & Me.DrillingNameTextBox.Text)
            Me.MainComboBox.SelectedIndex = TheIndex

            SharedState.blnComboBoxChanged = True
        End If
        Menu = _mainMenu
    End Sub

End Class
End Namespace

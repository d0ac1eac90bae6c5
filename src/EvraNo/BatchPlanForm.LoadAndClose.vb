Imports System.ComponentModel
Imports [Shared]

Namespace EvraNo
Partial Public Class BatchPlanForm
    Inherits System.Windows.Forms.Form

#Region "Designer"

    Friend WithEvents BatchLabel As System.Windows.Forms.Label
    Friend WithEvents PlanLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents InspectorLabel As System.Windows.Forms.Label
    Friend WithEvents InspectionDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents WeightLabel As System.Windows.Forms.Label
    Friend WithEvents PlanCombo As System.Windows.Forms.ComboBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents DeliveryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents SupplierLabel As System.Windows.Forms.Label
    Friend WithEvents SupplierText As System.Windows.Forms.TextBox
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents SampleDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents SampleLabel As System.Windows.Forms.Label
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents NotesText As System.Windows.Forms.TextBox
    Friend WithEvents ReferenceLabel As System.Windows.Forms.Label
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PrintMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CloseMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents GradeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents GradeLabel As System.Windows.Forms.Label
    Friend WithEvents BatchCombo As System.Windows.Forms.ComboBox
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents CountText As System.Windows.Forms.TextBox
    Friend WithEvents RemarksText As System.Windows.Forms.TextBox
    Friend WithEvents ApproveButton As System.Windows.Forms.Button
    Friend WithEvents RejectButton As System.Windows.Forms.Button
#End Region
#Region "Private"

    ''' <summary>
    ''' Shows the wait cursor and selects the first tab before anything else runs. The three
    ''' SharedState change flags are held False while the form's lists and fields are filled, so
    ''' handlers that check them, such as OnSelectedTabChanged, ignore those programmatic changes.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        MainTabs.SelectedIndex = 0

        WireFocusEvents()

        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        SharedState.blnTabIndexChanged = False

        ' Keeps a deep copy of curPartijkeuring taken before any edit. On close, the Cancel and No
        ' answers restore curPartijkeuring.Plan from this copy.
        _batch = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000Batch)(curPartijkeuring)
        BuildMenu()
        RegisterEventHandlers()

        ' The form must be fetched or created before its definition and tools, because both of
        ' those calls take _batchForm.
        curPartijkeuringPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
        _batchForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        _batchFormDefinition = DrillingHelpers.GetOrCreateDefinition(_batchForm)
        _batchFormTools = DrillingHelpers.GetBatchTools(_batchForm)

        ' Lists are filled, default activities added and plan fields loaded in this order, all
        ' while the change flags are still False.
        PopulateFormLists()
        EnsureDefaultActivities()
        LoadBatchPlanFields()

        ' Turns change tracking back on, so only user edits from this point on are handled.
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        SharedState.blnTabIndexChanged = True

        Cursor.Current = Cursors.Default

        ' Attaches the menu that BuildMenu prepared earlier in load.
        Me.Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Closing is allowed only when ValidateFirstField and then ValidateFields both pass; otherwise
    ''' e.Cancel keeps the form open. The plan is saved before the user is asked anything, so a
    ''' later answer can only revert the plan, not skip the save.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim intAction As Double
        Dim blnDiscard As Boolean

        EnsureControlFocus()
        blnDiscard = True

        If ValidateFirstField() Then
            If ValidateFields() Then
                Cursor.Current = Cursors.WaitCursor
                SaveExaminationPlan()
                Cursor.Current = Cursors.Default

                ' The prompt appears only when _isCompleted is set after saving; otherwise the
                ' form closes with the save kept.
                If _isCompleted Then
                    intAction = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder2.DecodeString(490694723), Global.Resources.StringDecoder2.Decode(1261222961), SharedState.strDialogTitle)

                    ' Cancel reverts the plan to the snapshot and keeps the form open. No reverts
                    ' the plan and lets the form close. Yes keeps the saved plan.
                    If intAction = MsgBoxResult.Cancel Then
                        curPartijkeuring.Plan = _batch.Plan             'undo the change
                        blnDiscard = False
                        e.Cancel = True
                    ElseIf intAction = MsgBoxResult.No Then
                        curPartijkeuring.Plan = _batch.Plan             'undo the change
                        blnDiscard = False
                    ElseIf intAction = MsgBoxResult.Yes Then
                        blnDiscard = True
                    End If

                    ' Any answer other than Cancel, No or Yes leaves blnDiscard at its initial
                    ' True, so these calls also run in that case.
                    If blnDiscard Then
                        Cursor.Current = Cursors.WaitCursor
                        DeepCloner.CloneRecursive(curPartijkeuringPlan)
                        DeepCloner.CloneRecursive(curPartijkeuring)
                        Cursor.Current = Cursors.Default
                    End If
                End If
            Else
                e.Cancel = True
            End If
        Else
            e.Cancel = True
        End If

        ' Runs on every close attempt, including cancelled ones, so the input panel is disabled
        ' even when the form stays open.
        EntryInputPanel.Enabled = False
        Cursor.Current = Cursors.Default

        Me.Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Skipped while OnFormLoad holds blnTabIndexChanged False.
    ''' </summary>
    Private Sub OnSelectedTabChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MainTabs.SelectedIndexChanged
        If SharedState.blnTabIndexChanged Then
            BuildMenu()
        End If
    End Sub

    ''' <summary>
    ''' Unlike closing, this path checks only ValidateFields, not ValidateFirstField. After saving
    ''' the plan it passes the same sender and arguments to MainForm2's save handler. The menu is
    ''' reattached whether or not validation passed.
    ''' </summary>
    Private Sub OnSaveClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuItem.Click
        If ValidateFields() Then
            SaveExaminationPlan()
            My.Forms.MainForm2.cmdSave_Click(sender, e)
        End If

        Me.Menu = _mainMenu

    End Sub

#End Region

End Class
End Namespace

Option Explicit On
Imports [Shared]
Imports Resources

Namespace EvraNo
Partial Public Class SieveTestForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdNieuweProefboring As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblZeefproefTitel As System.Windows.Forms.Label
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerwijderDezeBoorstaat As System.Windows.Forms.MenuItem
    Friend WithEvents cmdGaNaarProefboring As System.Windows.Forms.Button
    Friend WithEvents cboBoringID As System.Windows.Forms.ComboBox
    Friend WithEvents lblBoringText As System.Windows.Forms.Label
    Friend WithEvents lblBoringNaamText As System.Windows.Forms.Label
    Friend WithEvents lblBoringNaam As System.Windows.Forms.Label
    Friend WithEvents cmdD95UitPlan As System.Windows.Forms.Button
    Friend WithEvents lblD95Text As System.Windows.Forms.Label
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBekijkMonsternamePlan As System.Windows.Forms.MenuItem
    Friend WithEvents lblAantalGrepenZeefproefEenheid As System.Windows.Forms.Label
    Friend WithEvents cmdKoppelBoorstaten As System.Windows.Forms.MenuItem
    Friend WithEvents txtZeef1Diameter As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    Private Sub FormLoad(sender As Object, e As System.EventArgs) _
        Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        WireFocusHandlers()

        ' Both change flags stay off while handlers are wired and controls are filled, so these
        ' fills do not count as user edits (BoringSelectionChanged ignores changes while
        ' blnComboBoxChanged is False). The flags are turned back on once the view is built.
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False

        WireTextChangedHandlers()

        ' The plan and form are fetched or created first, because the sieve test is taken from the
        ' form. The current drilling starts as the one with ID 0, and the list is bound with index
        ' 0 selected.
        _batchPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
        _batchForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        _sieveTest = DrillingHelpers.GetOrCreateSieveTest(_batchForm)
        _batchDrilling = DrillingHelpers.FindBatchDrillingById(0, _batchForm)
        _batchProtocol = DrillingHelpers.GetSIKB1000BatchProtocol(curPartijkeuring)

        BindDrillingList(0)

        RefreshBatchView()

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True

        Cursor.Current = Cursors.Default

        ' Nearly every handler ends by setting Menu back to _mainMenu, so the main menu shows
        ' again after child dialogs or closing.
        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' If ValidateEntries fails, closing is cancelled and the user stays on the screen. Otherwise
    ''' the control values are written into the data and blnCloseCallingForm is raised for the
    ''' calling form. The sieve test is then deep cloned, and an empty sieve test is cleared.
    ''' </summary>
    Private Sub ValidateOnClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) _
        Handles Me.Closing

        If Not ValidateEntries() Then
            e.Cancel = True

        Else
            Cursor.Current = Cursors.WaitCursor

            PushControlValues()

            SharedState.blnCloseCallingForm = True

            DeepCloner.CloneRecursive(_sieveTest)

            ClearEmptySieveTest()

            Cursor.Current = Cursors.Default

        End If

        ' This runs whether or not the close was cancelled.
        KeyboardPanel.Enabled = False

        Cursor.Current = Cursors.Default

        Menu = _mainMenu

    End Sub

    Private Sub OpenSummaryReport(sender As Object, e As EventArgs) Handles cmdBekijkMonsternamePlan.Click
        Cursor.Current = Cursors.WaitCursor

        ' The summary dialog gets the same project and batch with summary type 5. Using disposes
        ' it once it closes.
        Using frmSamenvatting As New ProjectInfoForm
            With frmSamenvatting
                .curProject = curProject
                .curPartijkeuring = curPartijkeuring
                .intSamenvattingType = 5
                .ShowDialog()
            End With
        End Using

        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' This only does anything once SharedState.MessagePanel is disposed. The entries must pass
    ''' validation and be pushed into the data before BatchDefinitionForm opens, so that dialog sees
    ''' the current values.
    ''' </summary>
    Private Sub OpenDefinitionClick(sender As Object, e As EventArgs) Handles NextMenuItem.Click

        If SharedState.MessagePanel.IsDisposed Then
            SharedState.blnTextBoxChanged = False
            SharedState.blnComboBoxChanged = False

            If ValidateEntries() Then

                Cursor.Current = Cursors.WaitCursor

                PushControlValues()

                SharedState.blnTextBoxChanged = True
                SharedState.blnComboBoxChanged = True

                SharedState.blnCloseCallingForm = False

                Using frmBekijkMonsterNamePlan As New BatchDefinitionForm

                    With frmBekijkMonsterNamePlan
                        .curProject = curProject
                        .curPartijkeuring = curPartijkeuring

                        .ShowDialog()

                        Cursor.Current = Cursors.Default

                    End With

                End Using

                ' BatchDefinitionForm can set blnCloseCallingForm. Me.Close then raises Closing,
                ' so ValidateOnClosing validates and saves again.
                If SharedState.blnCloseCallingForm = True Then
                    Me.Close()
                    SharedState.blnTextBoxChanged = True
                    SharedState.blnComboBoxChanged = True
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If


                ' The plan dialog may have replaced parts of curPartijkeuring. The form and name
                ' are therefore fetched again with the change flags off, and the view is rebuilt.
                SharedState.blnTextBoxChanged = False
                SharedState.blnComboBoxChanged = False

                _batchForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)

                _batchProtocol = DrillingHelpers.GetSIKB1000BatchProtocol(curPartijkeuring)

                RefreshBatchView()

            End If

            ' The flags are turned back on whether or not validation passed.
            SharedState.blnTextBoxChanged = True
            SharedState.blnComboBoxChanged = True

            Cursor.Current = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Only valid entries are pushed into the data. They are then saved through the save command
    ''' of the MainForm2 on screen, by calling its save handler directly.
    ''' </summary>
    Private Sub SaveAndContinue(sender As Object, e As EventArgs) Handles SaveMenuItem.Click

        If ValidateEntries() Then
            PushControlValues()
            My.Forms.MainForm2.cmdSave_Click(sender, e)
        End If

        Menu = _mainMenu

    End Sub

    Private Sub BoringSelectionChanged(sender As Object, e As EventArgs) Handles cboBoringID.SelectedIndexChanged

        ' When blnComboBoxChanged is False the change comes from code filling the list, so only
        ' the menu is reset.
        If Not SharedState.blnComboBoxChanged Then

        Else
            SharedState.blnTextBoxChanged = False

            Cursor.Current = Cursors.WaitCursor
            SharedState.blnTextBoxChanged = False
            ' The combo text is parsed to an integer ID, the matching drilling becomes current,
            ' and its details are shown. The text-box flag stays off while the detail controls are
            ' filled.
            _batchDrilling = DrillingHelpers.FindBatchDrillingById(DrillingHelpers.ParseIntegerSafe(cboBoringID.Text), _batchForm)
            UpdateDrillingDetails()
            cboBoringID.Focus()
            SharedState.blnTextBoxChanged = True
            Cursor.Current = Cursors.Default
            SharedState.blnTextBoxChanged = True

        End If

        Menu = _mainMenu

    End Sub

    Private Sub NewDrillingClick(sender As Object, e As EventArgs) Handles cmdNieuweProefboring.Click

        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        ' All three change flags stay off while the new drilling is built. This keeps list and
        ' text updates from running the change handlers.
        SharedState.blnTabIndexChanged = False

        Cursor.Current = Cursors.WaitCursor

        Dim intBoringID As Integer = 0

        lblBoringNaam.Text = [Shared].StringDecoder2.DecodeString(490695055)
        ' The new ID is the highest existing ID plus one, or 1 when there are no drillings yet.
        ' For example, IDs 1, 2 and 4 give 5, so removed IDs are never reused.
        If Not _batchForm.BatchDrillings Is Nothing Then
            intBoringID = DrillingHelpers.GetMaxBatchDrillingId(_batchForm) + 1
        Else
            intBoringID = 1
        End If

        Dim curBatchDrilling As New B2B6DataProjectSIKB1000BatchFormBatchDrilling

        curBatchDrilling.ID = intBoringID
        ' The linked drilling ID is looked up or created from the batch name joined to the new ID,
        ' and it is stored as a string. frm3fast later parses it back to an integer to pick its
        ' starting drilling.
        curBatchDrilling.SIKB2000DrillingID = CStr(DrillingHelpers.GetFreeDrillingName(curPartijkeuring.BatchName & [Shared].StringDecoder3.DecodeString(490695592) & CStr(intBoringID), curProject))


        _isLoaded = False

        _batchForm.AddBatchDrilling(curBatchDrilling, True)
        _batchDrilling = DrillingHelpers.FindBatchDrillingById(intBoringID, _batchForm)

        ' The form is written back to the batch before frm3fast opens, so that dialog sees the new
        ' drilling.
        curPartijkeuring.Form = _batchForm

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True

        Using frmNieuweBoring As New frm3fast
            With frmNieuweBoring
                .curProject = curProject
                .intCallingTool = 5
                .curPartijkeuring = curPartijkeuring
                .intcboBoringIndex = DrillingHelpers.ParseIntegerSafe(curBatchDrilling.SIKB2000DrillingID)
                .blnBoringnaamIsValidated = False

                .ShowDialog()

            End With
        End Using

        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False

        If Not _batchForm.BatchDrillings Is Nothing Then
            ' The list is bound with its last entry selected, which is the drilling just added.
            ' For example, three drillings select index 2.
            BindDrillingList(_batchForm.BatchDrillings.Count() - 1)
        Else
            Me.cboBoringID.Items.Clear()
            Me.cboBoringID.DataSource = Nothing
        End If

        UpdateDrillingDetails()
        SetPanelVisibility()

        _savedSelectedIndex = cboBoringID.SelectedIndex

        Cursor.Current = Cursors.Default

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        SharedState.blnTabIndexChanged = True
        Menu = _mainMenu

    End Sub

    Private Sub EditDrillingClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGaNaarProefboring.Click

        Dim intBoringCount As Integer
        Cursor.Current = Cursors.WaitCursor

        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False

        ' The drilling count is recorded before DrillingForm opens. Afterwards the list is
        ' rebound, with the last entry selected, only if the count has changed.
        intBoringCount = 0
        If Not _batchForm.BatchDrillings Is Nothing Then
            intBoringCount = _batchForm.BatchDrillings.Length
        End If

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True

        Using frmBoringen As New DrillingForm

            With frmBoringen
                .curProject = curProject
                .intCallingTool = 5
                .curPartijkeuring = curPartijkeuring
                ' DrillingForm opens at the drilling whose name matches the one now on the label.
                .intcboBoringIndex = DrillingHelpers.FindDrillingIdByName(Me.lblBoringNaam.Text, curProject)
                .blnBoringnaamIsValidated = False
                .ShowDialog()
            End With

        End Using

        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False

        If Not _batchForm.BatchDrillings Is Nothing Then ' There are object of the array >0
            If intBoringCount = _batchForm.BatchDrillings.Length Then ' There are the same objects in the array 
            Else
                BindDrillingList(_batchForm.BatchDrillings.Count() - 1)
            End If
            ' The label is refreshed from the current drilling's linked ID, because the dialog may
            ' have renamed it.
            Me.lblBoringNaam.Text = DrillingHelpers.FindDrillingNameById(CInt(_batchDrilling.SIKB2000DrillingID), curProject)

        Else

            Me.cboBoringID.DataSource = Nothing
        End If

        UpdateDrillingDetails()
        SetPanelVisibility()

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True

        Cursor.Current = Cursors.Default

        Menu = _mainMenu

    End Sub

    Private Sub LinkDrillingsClick(sender As Object, e As EventArgs) Handles cmdKoppelBoorstaten.Click

        ' When validation fails nothing is opened, and only the menu is reset.
        If Not ValidateEntries() Then

        Else
            Cursor.Current = Cursors.WaitCursor

            Using frmBoringenSearch As New MeasureItemsForm
                With frmBoringenSearch
                    .Text = CharTable.Decrypt(1261223515)
                    .curProject = curProject
                    .curPartijkeuring = curPartijkeuring
                    .strMeetitems = [Shared].StringDecoder2.DecodeString(490694971)
                    .ShowDialog()
                    Cursor.Current = Cursors.Default
                End With
            End Using

            ' Linking in MeasureItemsForm can change the batch's drillings. The form is therefore
            ' fetched again and the list rebound with its first entry selected.
            _batchForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)

            BindDrillingList(0)

            UpdateDrillingDetails()

        End If

        Menu = _mainMenu

    End Sub


End Class
End Namespace

Imports [Shared]

Namespace EvraNo
''' <summary>
''' Edits the sample list of one batch on a handheld. Each row of MonsterListBox is a sample of
''' curPartijkeuringForm. The two lower lists split the selected sample's barcode samples into those
''' sent to a lab (non-empty TransportedToLab) and those kept for storage. Selecting a row stores
''' that sample in curPartijkeuringFormSample; the barcode buttons and menu commands then change it,
''' and the sample list is rebuilt so its per-row counts stay current. The SharedState change flags
''' are switched off around programmatic list or combo changes, so the selection handlers do not
''' reload data in the middle of an update. The lab combo box and a hidden text box at the same spot
''' take turns, which lets the worker add a lab that is appended to the shared lab arrays.
''' </summary>
Public Class LabTransferForm2
    ''' <summary>
    ''' Load reads curPartijkeuring straight away, so the caller must assign both public fields
    ''' before the form loads. curProject is used only for the plan view and the check for a barcode
    ''' already in use.
    ''' </summary>
    Public curProject As New B2B6DataProject
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    Dim curPartijkeuringPlan As New B2B6DataProjectSIKB1000BatchPlan
    Dim curPartijkeuringForm As New B2B6DataProjectSIKB1000BatchForm
    ''' <summary>
    ''' The sample selected in MonsterListBox. LocateBarcodeSample, barcode deletion and both
    ''' move-barcode commands act on it, so it must be set again whenever the selection or the
    ''' sample array changes.
    ''' </summary>
    Dim curPartijkeuringFormSample As New B2B6DataProjectSIKB1000BatchFormSample
    ''' <summary>
    ''' The barcode sample last created by WriteAtleastOneBarcodeScan or last found by
    ''' LocateBarcodeSample.
    ''' </summary>
    Dim curBarcodeSample As New B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample
    ''' <summary>
    ''' Label of the batch's broad type code, added to each sample row that has a size; it is "Rest"
    ''' when no label is found for the code.
    ''' </summary>
    Dim strInputMatrix As String
    Dim blnPrintBarcode As Boolean = True
    Dim strInputMatrixCode As String
    ''' <summary>
    ''' Sample type code of the batch; it is translated into the Matrix field of every new barcode
    ''' sample.
    ''' </summary>
    Dim strInputPenitentID As String

    Private Sub LabTransferForm2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor

        ' Hooked before any control gets focus, so the message-panel focus guard works from the
        ' start.
        AddGotFocusHandlers()
        ' The three change flags stay off while the lists and the combo box are filled, so their
        ' handlers ignore these programmatic changes; Load switches them on at the end.
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        SharedState.blnListBoxChanged = False
        ResetControls()
        IsFormAEnabledThenDisableSIPField()
        DrillingHelpers.ToggleBarcodeChecksum(ToggleCheckDigitMenuItem, False)
        ' Plan and form must exist before the lab list and the sample list are filled, since both
        ' read from them.
        curPartijkeuringPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
        curPartijkeuringForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        strInputMatrixCode = DrillingHelpers.GetSIKB1000BatchProtocol(curPartijkeuring)

        If DrillingHelpers.GetLabel(strInputMatrixCode) = "" Then
            strInputMatrix = "Rest"
        Else
            strInputMatrix = DrillingHelpers.GetLabel(strInputMatrixCode)
        End If

        strInputPenitentID = DrillingHelpers.GetSIKB1000BatchDesign(curPartijkeuring)

        ' Seeds the remembered lab with the plan's lab so FillLaboitemsLabs selects it.
        ' FillBarcodesLabo may then replace it with the lab of the last lab barcode of the first
        ' sample.
        SharedState.strLab = curPartijkeuringPlan.Lab
        FillLaboitemsLabs()
        FillLaboitemsMatrix()
        BarcodeTextBox.Focus()

        SharedState.blnListBoxChanged = True
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True

        Cursor.Current = Cursors.Default
        Menu = mnuSIKB
    End Sub
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Moving focus off LabTextBox first raises its LostFocus handler, so a lab still being
        ' typed is committed before the check.
        CheckRequiredFields()
        ' Closing is cancelled while a barcode still waits in the input box, so the worker must
        ' first send it to a lab or to storage.
        If RequiredFieldsFilledIn() = False Then
            e.Cancel = True
        Else
            Cursor.Current = Cursors.WaitCursor
            Cursor.Current = Cursors.Default
        End If

        Menu = mnuSIKB
    End Sub
    ''' <summary>
    ''' Opens ProjectInfoForm modally with this project and batch; the Using block disposes the
    ''' dialog once it closes.
    ''' </summary>
    Private Sub ShowSampleNameMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowSampleNameMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Using openForm As New ProjectInfoForm
            openForm.curProject = curProject
            openForm.curPartijkeuring = curPartijkeuring
            openForm.intSamenvattingType = 5
            openForm.ShowDialog()
        End Using
        Menu = mnuSIKB
    End Sub
    Private Sub ToLabButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToLabButton.Click
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
        ' Combo events are ignored while the lists refresh and LabComboBox.Text is set, so a
        ' refresh neither saves a lab to the registry nor opens the add-lab box.
        SharedState.blnComboBoxChanged = False

        ' With an empty barcode box nothing happens and no message is shown; only a missing sample
        ' or a missing lab gets a message.
        If MonsterListBox.Text = "" Then
            MsgBox("Er is geen monster geselecteerd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        ElseIf BarcodeTextBox.Text <> "" Then
            ' A lab counts as given when whichever of the combo box or the add-lab text box is
            ' visible holds text.
            If (LabComboBox.Visible And Not LabComboBox.Text = "") Or (LabTextBox.Visible And Not LabTextBox.Text = "") Then
                Cursor.Current = Cursors.WaitCursor
                ' FillBarcodesMatrix puts the sample ID first in each row's text; ParseLabCode
                ' reads it back so the matching sample object can be found.
                curPartijkeuringFormSample = DrillingHelpers.FindSampleById(DrillingHelpers.ParseLabCode(MonsterListBox.Text), curPartijkeuringForm)
                ' The lab name is passed on, so the new barcode sample lands in the lab list.
                WriteAtleastOneBarcodeScan(LabComboBox.Text, curPartijkeuringFormSample)
                BarcodeTextBox.Text = ""

                'Fill the listbox with all the barcodes
                LaboItemsSyncChangesTemProject()
                ' The sample list is rebuilt first to update its counts. The barcode lists are
                ' filled afterwards with "Movedtolab", so the newest lab barcode decides which lab
                ' the combo box shows.
                FillBarcodesLabo(curPartijkeuringFormSample, "Movedtolab")
                BarcodeTextBox.Focus()
                Cursor.Current = Cursors.Default
            Else
                MsgBox("Geef de labo op waar je de barcode naartoe verplaatst wil hebben.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                LabComboBox.Focus()
            End If
        End If

        SharedState.blnComboBoxChanged = True
        Menu = mnuSIKB
    End Sub
    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
        SharedState.blnComboBoxChanged = False
        ' List events are also off here, so restoring the sample selection during the rebuild does
        ' not reload the barcode lists before the fill that follows.
        SharedState.blnListBoxChanged = False

        If MonsterListBox.Text = "" Then
            MsgBox("Er is geen monster geselecteerd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        ElseIf BarcodeTextBox.Text <> "" Then
            Cursor.Current = Cursors.WaitCursor
            curPartijkeuringFormSample = DrillingHelpers.FindSampleById(DrillingHelpers.ParseLabCode(MonsterListBox.Text), curPartijkeuringForm)
            ' An empty lab name leaves TransportedToLab unset, which puts the new barcode in the
            ' storage list.
            WriteAtleastOneBarcodeScan("", curPartijkeuringFormSample)
            BarcodeTextBox.Text = ""
            LaboItemsSyncChangesTemProject()
            ' "Bewaard" selects the last storage barcode. With no lab barcode selected, the combo
            ' box falls back to the remembered lab.
            FillBarcodesLabo(curPartijkeuringFormSample, "Bewaard")
            BarcodeTextBox.Focus()
            Cursor.Current = Cursors.Default
        End If

        SharedState.blnListBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Menu = mnuSIKB
    End Sub
    Private Sub SaveFileMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveFileMenuItem.Click
        ' MainForm2's save handler does the saving; this form writes no file itself.
        My.Forms.MainForm2.cmdSave_Click(sender, e)
        Menu = mnuSIKB
    End Sub
    Private Sub MonsterListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonsterListBox.SelectedIndexChanged
        ' Only user-driven selections load data. While the flag is off, rebuilding the list leaves
        ' curPartijkeuringFormSample and the barcode lists as they are.
        If SharedState.blnListBoxChanged = True Then
            If MonsterListBox.Text <> "" Then
                ' Sets the shared current sample that later barcode commands act on.
                curPartijkeuringFormSample = DrillingHelpers.FindSampleById(DrillingHelpers.ParseLabCode(MonsterListBox.Text), curPartijkeuringForm)
                FillBarcodesLabo(curPartijkeuringFormSample, "")
                BarcodeTextBox.Focus()
            End If
        End If

        Menu = mnuSIKB
    End Sub
    Private Sub LabBarcodeListBox_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabBarcodeListBox.SelectedValueChanged
        ' Shows the lab of the selected lab barcode in the combo box. The sample is looked up
        ' again from the sample list text. The loop does not stop at a match, so if several
        ' barcode samples share the barcode, the last one wins.
        Dim curPartijkeuringBarcodeSample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample

        If SharedState.blnListBoxChanged = True Then
            If LabBarcodeListBox.Text <> "" Then
                curPartijkeuringFormSample = DrillingHelpers.FindSampleById(DrillingHelpers.ParseLabCode(MonsterListBox.Text), curPartijkeuringForm)
                For Each curPartijkeuringBarcodeSample In curPartijkeuringFormSample.BarcodeSamples
                    If curPartijkeuringBarcodeSample.Barcode = LabBarcodeListBox.SelectedItem.ToString Then
                        LabComboBox.Text = curPartijkeuringBarcodeSample.TransportedToLab
                    End If
                Next
            End If
        End If

        Menu = mnuSIKB
    End Sub
    Private Sub ShowFullTextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowFullTextMenuItem.Click
        If MonsterListBox.Text <> "" Then
            ' Rows can be wider than the list box, so the whole row text is shown in a message
            ' box.
            MsgBox(MonsterListBox.Text, MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            MsgBox("Er is geen monster geselecteerd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        End If
    End Sub
    Private Sub ShowRemarkMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowRemarkMenuItem.Click
        ' This local variable hides the field of the same name, so viewing a remark leaves the
        ' current sample unchanged.
        Dim curPartijkeuringFormSample As B2B6DataProjectSIKB1000BatchFormSample
        Dim intDatabaseRecord As Integer

        SharedState.blnListBoxChanged = False
        ' With an empty sample list nothing is shown at all.
        If MonsterListBox.Items.Count > 0 Then
            If MonsterListBox.Text <> "" Then
                intDatabaseRecord = DrillingHelpers.ParseLabCode(MonsterListBox.Text)
                curPartijkeuringFormSample = DrillingHelpers.FindSampleById(intDatabaseRecord, curPartijkeuringForm)

                ' An empty remark gets a hint instead of an empty box.
                If curPartijkeuringFormSample.SampleRemark = "" Then
                    MsgBox("Geef eerst een opmerking aub.", MsgBoxStyle.Information, SharedState.strDialogTitle)
                Else
                    MsgBox(curPartijkeuringFormSample.SampleRemark, MsgBoxStyle.OkOnly)
                End If
            Else
                MsgBox("Er is geen monster geselecteerd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            End If
        End If

        SharedState.blnListBoxChanged = True
        Menu = mnuSIKB
    End Sub
    ''' <summary>
    ''' Swaps the selected sample with the one above it by exchanging both array slots and both IDs;
    ''' it relies on the sample with ID n sitting at Samples(n - 1). For the third row, the sample
    ''' with ID 2 is cloned and becomes ID 3 in Samples(2), and the sample with ID 3 is cloned and
    ''' becomes ID 2 in Samples(1).
    ''' </summary>
    Private Sub MoveSampleUpMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveSampleUpMenuItem.Click
        Dim intDatabaseRecord As Integer
        Dim curPartijkeuringFormSample As B2B6DataProjectSIKB1000BatchFormSample
        Dim newPartijkeuringFormSample As B2B6DataProjectSIKB1000BatchFormSample

        SharedState.blnListBoxChanged = False

        If MonsterListBox.Text = "" Then
            MsgBox("Er is geen monster geselecteerd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            intDatabaseRecord = DrillingHelpers.ParseLabCode(MonsterListBox.Text)
            curPartijkeuringFormSample = New B2B6DataProjectSIKB1000BatchFormSample
            newPartijkeuringFormSample = New B2B6DataProjectSIKB1000BatchFormSample
            ' The sample with ID 1 has nothing above it, so only the list is rebuilt.
            If intDatabaseRecord > 1 Then
                curPartijkeuringFormSample = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchFormSample)(DrillingHelpers.FindSampleById(intDatabaseRecord - 1, curPartijkeuringForm))
                curPartijkeuringFormSample.ID += 1
                newPartijkeuringFormSample = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchFormSample)(DrillingHelpers.FindSampleById(intDatabaseRecord, curPartijkeuringForm))
                newPartijkeuringFormSample.ID -= 1
                If Me.curPartijkeuringFormSample Is curPartijkeuringForm.Samples(intDatabaseRecord - 1) Then
                    Me.curPartijkeuringFormSample = newPartijkeuringFormSample
                ElseIf Me.curPartijkeuringFormSample Is curPartijkeuringForm.Samples(intDatabaseRecord - 2) Then
                    Me.curPartijkeuringFormSample = curPartijkeuringFormSample
                End If
                curPartijkeuringForm.Samples(intDatabaseRecord - 2) = newPartijkeuringFormSample
                curPartijkeuringForm.Samples(intDatabaseRecord - 1) = curPartijkeuringFormSample
            End If

            ' After the rebuild no row is selected. With the flag off, the barcode lists still
            ' show the sample they showed before the move.
            MonsterListBox.Items.Clear()
            FillBarcodesMatrix()
            DrillingHelpers.MarkDataChanged()
        End If

        SharedState.blnListBoxChanged = True
        Menu = mnuSIKB
    End Sub
    ''' <summary>
    ''' Mirror of moving up: with ID n selected, that sample becomes ID n + 1 in Samples(n), and the
    ''' one below becomes ID n in Samples(n - 1). For ID 2 in a list of five, Samples(1) gets the
    ''' old third sample as ID 2 and Samples(2) gets the old second sample as ID 3.
    ''' </summary>
    Private Sub MoveSampleDownMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveSampleDownMenuItem.Click
        Dim curPartijkeuringFormSample As B2B6DataProjectSIKB1000BatchFormSample
        Dim newPartijkeuringFormSample As B2B6DataProjectSIKB1000BatchFormSample
        Dim intDatabaseRecord As Integer

        SharedState.blnListBoxChanged = False

        If MonsterListBox.Text = "" Then
            MsgBox("Er is geen monster geselecteerd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            intDatabaseRecord = DrillingHelpers.ParseLabCode(MonsterListBox.Text)
            curPartijkeuringFormSample = New B2B6DataProjectSIKB1000BatchFormSample
            newPartijkeuringFormSample = New B2B6DataProjectSIKB1000BatchFormSample
            ' The row count bounds the move, so the last sample, whose ID equals the count, stays
            ' where it is.
            If intDatabaseRecord >= 1 And MonsterListBox.Items.Count > intDatabaseRecord Then
                curPartijkeuringFormSample = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchFormSample)(DrillingHelpers.FindSampleById(intDatabaseRecord, curPartijkeuringForm))
                curPartijkeuringFormSample.ID += 1
                newPartijkeuringFormSample = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchFormSample)(DrillingHelpers.FindSampleById(intDatabaseRecord + 1, curPartijkeuringForm))
                newPartijkeuringFormSample.ID -= 1
                If Me.curPartijkeuringFormSample Is curPartijkeuringForm.Samples(intDatabaseRecord - 1) Then
                    Me.curPartijkeuringFormSample = curPartijkeuringFormSample
                ElseIf Me.curPartijkeuringFormSample Is curPartijkeuringForm.Samples(intDatabaseRecord) Then
                    Me.curPartijkeuringFormSample = newPartijkeuringFormSample
                End If
                curPartijkeuringForm.Samples(intDatabaseRecord - 1) = newPartijkeuringFormSample
                curPartijkeuringForm.Samples(intDatabaseRecord) = curPartijkeuringFormSample
            End If

            MonsterListBox.Items.Clear()
            FillBarcodesMatrix()
            DrillingHelpers.MarkDataChanged()
        End If

        SharedState.blnListBoxChanged = True
        Menu = mnuSIKB
    End Sub
    Private Sub DeleteSampleMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteSampleMenuItem.Click
        Dim dblAnswer As Double
        Dim intBarcodes As Integer
        Dim intDatabaseRecord As Integer
        Dim intTransported As Integer
        Dim intPending As Integer

        SharedState.blnListBoxChanged = False

        If MonsterListBox.Text = "" Then
            MsgBox("Er is geen monster geselecteerd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            intDatabaseRecord = DrillingHelpers.ParseLabCode(MonsterListBox.Text)
            intPending = DrillingHelpers.CountPendingBarcodeSamples(DrillingHelpers.FindSampleById(intDatabaseRecord, curPartijkeuringForm))
            intTransported = DrillingHelpers.CountTransportedBarcodeSamples(DrillingHelpers.FindSampleById(intDatabaseRecord, curPartijkeuringForm))
            ' The total of storage and lab barcodes only decides the wording of the confirmation.
            intBarcodes = intPending + intTransported

            If intBarcodes = 0 Then
                dblAnswer = DrillingHelpers.CloseMessagePanel(Me, "Wil je dit monster verwijderen?", "Ja|Nee", SharedState.strDialogTitle)
            End If
            If intBarcodes = 1 Then
                dblAnswer = DrillingHelpers.CloseMessagePanel(Me, "Bij dit monster hoort 1 barcode. Wil je dit monster toch verwijderen?", "Ja|Nee", SharedState.strDialogTitle)
            End If
            If intBarcodes > 1 Then
                dblAnswer = DrillingHelpers.CloseMessagePanel(Me, "Bij dit monster horen " & CStr(intBarcodes) & " barcodes. Wil je dit monster toch verwijderen?", "Ja|Nee", SharedState.strDialogTitle)
            End If

            ' Only an answer of 6 from the message panel deletes the sample; any other answer
            ' leaves it untouched.
            If dblAnswer = 6 Then
                curPartijkeuringForm.DeleteSample(DrillingHelpers.FindSampleById(intDatabaseRecord, curPartijkeuringForm), True)
                ' Renumbers the remaining samples 1, 2, 3 in array order, so the ID-to-index rule
                ' the move commands rely on still holds. Deleting ID 2 of 4 turns IDs 1, 3, 4 into
                ' 1, 2, 3.
                FindAllBarcodeSamples(curPartijkeuringForm)
                MonsterListBox.Items.Clear()
                ' The rebuild selects the first sample and reloads its barcodes.
                FillLaboitemsMatrix()
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        SharedState.blnListBoxChanged = True
        Menu = mnuSIKB
    End Sub
    Private Sub MoveBarcodeToLabMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveBarcodeToLabMenuItem.Click
        Dim strBarcode As String

        If SavedBarcodeListBox.Text = "" Then
            MsgBox("Er is geen barcode geselecteerd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            strBarcode = ""
            If SavedBarcodeListBox.Text <> "" Then
                strBarcode = SavedBarcodeListBox.Text
            End If

            ' LocateBarcodeSample searches the current sample. When nothing matches, it returns a
            ' new object that belongs to no sample, so the change below does not reach the data.
            curBarcodeSample = LocateBarcodeSample(strBarcode)
            If LabComboBox.Text <> "" Then
                curBarcodeSample.TransportedToLab = LabComboBox.Text
                FillBarcodesLabo(curPartijkeuringFormSample, "")
                ' The selection is set after the refill, because FillBarcodesLabo ends by clearing
                ' the selection of both lists.
                LabBarcodeListBox.SelectedItem = curBarcodeSample.Barcode
                SavedBarcodeListBox.SelectedIndex = -1
                ' Rebuilds the sample list so the row's storage and lab counts show the move.
                LaboItemsSyncChangesTemProject()
            Else
                MsgBox("Geef de labo op waar je de barcode naartoe verplaatst wil hebben.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                LabComboBox.Focus()
            End If
        End If

        Menu = mnuSIKB
    End Sub
    Private Sub MoveBarcodeToSavedMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveBarcodeToSavedMenuItem.Click
        Dim strBarcode As String

        If LabBarcodeListBox.Text <> "" Then
            strBarcode = ""
            If LabBarcodeListBox.Text <> "" Then
                strBarcode = LabBarcodeListBox.Text
            End If

            curBarcodeSample = LocateBarcodeSample(strBarcode)
            ' In Visual Basic a Nothing string compares equal to "", so FillBarcodesLabo now lists
            ' this barcode under storage.
            curBarcodeSample.TransportedToLab = Nothing
            FillBarcodesLabo(curPartijkeuringFormSample, "")
            SavedBarcodeListBox.SelectedItem = curBarcodeSample.Barcode
            LabBarcodeListBox.SelectedIndex = -1
            LaboItemsSyncChangesTemProject()
        Else
            MsgBox("Er is geen barcode geselecteerd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        End If

        Menu = mnuSIKB
    End Sub
    Private Sub DeleteSelectedBarcodeMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteSelectedBarcodeMenuItem.Click
        Dim dblAnswer As Double
        Dim strBarcode As String
        Dim curPartijkeuringBarcodeSample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample

        Cursor.Current = Cursors.WaitCursor

        If LabBarcodeListBox.Text = "" And SavedBarcodeListBox.Text = "" Then
            MsgBox("Er is geen barcode geselecteerd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            strBarcode = ""
            If LabBarcodeListBox.Text <> "" Then
                strBarcode = LabBarcodeListBox.Text
            End If
            ' When both lists have a selection, the storage barcode wins because it is read last;
            ' the GotFocus handlers normally keep only one list selected.
            If SavedBarcodeListBox.Text <> "" Then
                strBarcode = SavedBarcodeListBox.Text
            End If

            ' Starts at 6 so that a barcode for which ProjectContainsBarcode returns False is
            ' deleted without asking; only a barcode already in use needs confirmation.
            dblAnswer = 6
            If DrillingHelpers.ProjectContainsBarcode(strBarcode, curProject) Then
                Cursor.Current = Cursors.Default
                dblAnswer = DrillingHelpers.CloseMessagePanel(Me, "Deze barcode is al in gebruik. Wil je deze barcode toch verwijderen?", "Ja|Nee", SharedState.strDialogTitle)
                Cursor.Current = Cursors.WaitCursor
            End If

            If dblAnswer = 6 Then
                ' Only the first barcode sample with this barcode is removed; the loop stops right
                ' after the deletion.
                For Each curPartijkeuringBarcodeSample In curPartijkeuringFormSample.BarcodeSamples
                    If curPartijkeuringBarcodeSample.Barcode = strBarcode Then
                        curPartijkeuringFormSample.DeleteBarcodeSample(curPartijkeuringBarcodeSample, True)
                        Exit For
                    End If
                Next
            End If
        End If

        ' The lists and counts are refreshed even when nothing was selected or the deletion was
        ' declined.
        FillBarcodesLabo(curPartijkeuringFormSample, "")
        LaboItemsSyncChangesTemProject()
        Cursor.Current = Cursors.Default
        Menu = mnuSIKB
    End Sub
    Private Sub ToggleCheckDigitMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToggleCheckDigitMenuItem.Click
        ' Load calls the same helper with False; the menu passes True.
        DrillingHelpers.ToggleBarcodeChecksum(ToggleCheckDigitMenuItem, True)
        Menu = mnuSIKB
    End Sub
    Private Sub LabBarcodeListBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeListBox.GotFocus
        ' Selecting in one barcode list clears the other, so only one barcode is the target of a
        ' command. The flag keeps this clearing from starting the lab lookup.
        SharedState.blnListBoxChanged = False
        SavedBarcodeListBox.SelectedItem = Nothing
        SharedState.blnListBoxChanged = True
        Menu = mnuSIKB
    End Sub
    Private Sub SavedBarcodeListBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SavedBarcodeListBox.GotFocus
        SharedState.blnListBoxChanged = False
        LabBarcodeListBox.SelectedItem = Nothing
        SharedState.blnListBoxChanged = True
        Menu = mnuSIKB
    End Sub
    Private Sub ResetControls()
        ' Removes the design-time placeholder text such as "Qqq" and shows the combo box rather
        ' than the add-lab text box.
        MonsterListBox.Items.Clear()
        BarcodeTextBox.Text = ""
        LabBarcodeListBox.Items.Clear()
        SavedBarcodeListBox.Items.Clear()
        LabComboBox.Text = ""
        LabComboBox.Visible = True
    End Sub
    Private Sub FillLaboitemsLabs()
        Dim i As Integer

        'Fill the combobox with all the labs
        SharedState.blnComboBoxChanged = False

        ' Copies the shared lab names starting at index 1; index 0 of strLabArray is not added.
        For i = 1 To UBound(SharedState.strLabArray)
            LabComboBox.Items.Add(SharedState.strLabArray(i))
        Next

        ' A plan lab missing from the list is inserted just before the last entry, which
        ' CheckTextbox keeps as "<toevoegen>". With A, B, <toevoegen> in the list, the plan lab
        ' becomes the third of four items.
        If DrillingHelpers.ComboContainsItem(LabComboBox, curPartijkeuringPlan.Lab, False) = False Then
            LabComboBox.Items.Insert(LabComboBox.Items.Count - 1, curPartijkeuringPlan.Lab)
        End If

        'Select the current lab
        If SharedState.strLab <> "" Then
            LabComboBox.Text = SharedState.strLab
        End If
    End Sub
    Private Sub FillLaboitemsMatrix()
        ' Fills the header labels and the sample list, then selects the first row and shows its
        ' barcodes.
        lblPartijkeuringIdSet()

        'Clear the listboxes
        MonsterListBox.Items.Clear()
        LabBarcodeListBox.Items.Clear()
        SavedBarcodeListBox.Items.Clear()
        FillBarcodesMatrix()

        If MonsterListBox.Items.Count > 0 Then
            MonsterListBox.SelectedIndex = 0
            curPartijkeuringFormSample = DrillingHelpers.FindSampleById(DrillingHelpers.ParseLabCode(MonsterListBox.Text), curPartijkeuringForm)
            ' While the numbering rule holds, the first row is the sample with ID 1, so both
            ' lookups here find the same sample.
            FillBarcodesLabo(DrillingHelpers.FindSampleById(1, curPartijkeuringForm), "")
        End If
    End Sub
    Private Sub lblPartijkeuringIdSet()
        PartijkeuringIdLabel.Text = curPartijkeuring.ID.ToString
        NameLabel.Text = curPartijkeuring.BatchName
    End Sub
    ''' <summary>
    ''' Builds one row per sample in array order as ID, name, an optional size part and the barcode
    ''' counts. For example, sample 3 named "Put A" with no size, 2 storage and 1 lab barcodes gives
    ''' "3 Put A | bewaren: 2 | labo: 1".
    ''' </summary>
    Private Sub FillBarcodesMatrix()
        Dim curPartijkeuringFormSample As B2B6DataProjectSIKB1000BatchFormSample
        Dim samp As String
        Dim strText As String
        Dim intPending As Integer
        Dim intTransported As Integer
        Dim strTitles() As String

        ' A form without samples leaves the list empty.
        If curPartijkeuringForm.Samples Is Nothing Then Exit Sub

        For Each curPartijkeuringFormSample In curPartijkeuringForm.Samples
            strText = ""
            strText += curPartijkeuringFormSample.ID.ToString & " "
            strText += curPartijkeuringFormSample.SampleName

            If curPartijkeuringFormSample.SampleSize = "" Then
                samp = ""
            Else
                ' A sample with a size gets a space, the identifier from the size,
                ' SharedState.Rds, the size's second segment, a space and the matrix label
                ' appended, all joined by String.Concat.
                ReDim strTitles(5)
                strTitles(0) = " "
                strTitles(1) = DrillingHelpers.ExtractIdentifier(curPartijkeuringFormSample.SampleSize)
                strTitles(2) = SharedState.Rds
                strTitles(3) = DrillingHelpers.ExtractSegment(curPartijkeuringFormSample.SampleSize, 2)
                strTitles(4) = " "
                strTitles(5) = strInputMatrix
                samp = String.Concat(strTitles)
            End If

            strText += samp

            intPending = DrillingHelpers.CountPendingBarcodeSamples(curPartijkeuringFormSample)
            intTransported = DrillingHelpers.CountTransportedBarcodeSamples(curPartijkeuringFormSample)
            ' Counts of zero are left out, so a sample without barcodes shows only its ID, name
            ' and size part.
            strText += If((intPending > 0), " | bewaren: " & CStr(intPending), "")
            strText += If((intTransported > 0), " | labo: " & CStr(intTransported), "")

            MonsterListBox.Items.Add(strText)
        Next
    End Sub
    Private Sub LaboItemsSyncChangesTemProject()
        ' Rebuilds the sample list to refresh the counts and selects the same index again; this
        ' works because the rebuild keeps the same order and length. An index of -1 leaves the
        ' list unselected.
        Dim ItemMonsterLijst As Integer = MonsterListBox.SelectedIndex 'Save the selected item in a variable
        MonsterListBox.Items.Clear()                                   'Clear listbox
        FillBarcodesMatrix()                                           'Fill it again
        DrillingHelpers.ClearListBoxSelection(MonsterListBox)

        ' When blnListBoxChanged is on, this selection raises MonsterListBox_SelectedIndexChanged,
        ' which reloads the barcode lists.
        MonsterListBox.SelectedIndex = ItemMonsterLijst                'Select the item back again
    End Sub
    ''' <summary>
    ''' strSamples decides which barcode is briefly selected. "Movedtolab" selects the last lab
    ''' barcode, "Bewaard" the last storage barcode, and "" the first lab barcode or else the first
    ''' storage barcode. That selection only decides the combo box text: a selected lab barcode
    ''' shows its own lab, otherwise the remembered lab is shown.
    ''' </summary>
    Private Sub FillBarcodesLabo(ByVal curPartijkeuringFormSample As B2B6DataProjectSIKB1000BatchFormSample, Optional ByVal strSamples As String = "")
        Dim curPartijkeuringBarcodeSample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample

        'Run all barcodes and fill the lab and storage listboxes
        LabBarcodeListBox.Items.Clear()
        SavedBarcodeListBox.Items.Clear()

        ' Without barcode samples both lists stay empty and the combo box text is left unchanged.
        If curPartijkeuringFormSample.BarcodeSamples IsNot Nothing Then
            For Each curPartijkeuringBarcodeSample In curPartijkeuringFormSample.BarcodeSamples
                If curPartijkeuringBarcodeSample.TransportedToLab <> "" Then
                    LabBarcodeListBox.Items.Add(curPartijkeuringBarcodeSample.Barcode)
                    ' Each lab barcode overwrites the remembered lab, so after the loop it holds
                    ' the lab of the last lab barcode in list order.
                    SharedState.strLab = curPartijkeuringBarcodeSample.TransportedToLab
                Else
                    SavedBarcodeListBox.Items.Add(curPartijkeuringBarcodeSample.Barcode)
                End If
            Next

            If strSamples = "Movedtolab" Then
                LabBarcodeListBox.SelectedIndex = LabBarcodeListBox.Items.Count - 1
            End If

            If strSamples = "Bewaard" Then
                SavedBarcodeListBox.SelectedIndex = SavedBarcodeListBox.Items.Count - 1
            End If

            If strSamples = "" Then
                If LabBarcodeListBox.Items.Count > 0 Then
                    LabBarcodeListBox.SelectedIndex = 0
                ElseIf SavedBarcodeListBox.Items.Count > 0 Then
                    SavedBarcodeListBox.SelectedIndex = 0
                End If
            End If

            If LabBarcodeListBox.SelectedIndex < 0 Then
                LabComboBox.Text = SharedState.strLab
            Else
                ' LocateBarcodeSample searches curPartijkeuringFormSample, not the parameter, so
                ' callers pass the same sample that is stored in that field.
                curBarcodeSample = LocateBarcodeSample(LabBarcodeListBox.SelectedItem.ToString)
                LabComboBox.Text = curBarcodeSample.TransportedToLab
            End If
        End If

        ' Both selections are cleared on the way out, so callers that want a visible selection set
        ' it after this call.
        LabBarcodeListBox.SelectedIndex = -1
        SavedBarcodeListBox.SelectedIndex = -1
    End Sub
    Private Function RequiredFieldsFilledIn() As Boolean
        ' Returns False and puts focus back on the barcode box when unprocessed text remains
        ' there; Form_Closing cancels closing on False.
        RequiredFieldsFilledIn = True

        If BarcodeTextBox.Text <> "" Then
            MsgBox("Er staat nog een barcode in het invulveld die niet verwerkt is.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            RequiredFieldsFilledIn = False
            BarcodeTextBox.Focus()
        End If
    End Function
    ''' <summary>
    ''' Checks the text in BarcodeTextBox with IsValidPointCode, then appends a new barcode sample
    ''' to the given sample and makes it curBarcodeSample. The first barcode sample gets ID 1. Later
    ''' ones get one more than GetMaxBarcodeSampleId returns, so 5 when it returns 4.
    ''' </summary>
    Private Sub WriteAtleastOneBarcodeScan(ByVal strLabName As String, ByVal lstLaboitemsBarcodeSample As B2B6DataProjectSIKB1000BatchFormSample)
        Dim curPartijkeuringBarcodeSample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample
        Dim curPartijkeuringBarcodeSampleOnder As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample

        If DrillingHelpers.IsValidPointCode(BarcodeTextBox.Text) Then
            If lstLaboitemsBarcodeSample.BarcodeSamples Is Nothing Then
                curPartijkeuringBarcodeSample = New B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample
                curPartijkeuringBarcodeSample.ID = 1
                lstLaboitemsBarcodeSample.AddBarcodeSample(curPartijkeuringBarcodeSample, False)
                curBarcodeSample = curPartijkeuringBarcodeSample
            Else
                curPartijkeuringBarcodeSampleOnder = New B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample
                curPartijkeuringBarcodeSampleOnder.ID = DrillingHelpers.GetMaxBarcodeSampleId(lstLaboitemsBarcodeSample) + 1
                lstLaboitemsBarcodeSample.AddBarcodeSample(curPartijkeuringBarcodeSampleOnder, False)
                curBarcodeSample = curPartijkeuringBarcodeSampleOnder
            End If

            ' Each field is compared before it is assigned, so MarkDataChanged runs only when a
            ' field receives a value different from the one it held.
            If curBarcodeSample.Matrix <> DrillingHelpers.TranslateLabelToField(strInputPenitentID) Then
                curBarcodeSample.Matrix = DrillingHelpers.TranslateLabelToField(strInputPenitentID)
                DrillingHelpers.MarkDataChanged()
            End If

            If curBarcodeSample.Barcode <> BarcodeTextBox.Text Then
                curBarcodeSample.Barcode = BarcodeTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' An empty lab name leaves the barcode in storage.
            If strLabName <> "" Then
                curBarcodeSample.TransportedToLab = strLabName
            End If
        Else
            ' An invalid barcode adds nothing, but both callers still clear the text box
            ' afterwards.
            MsgBox("Dit is geen geldige barcode.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        End If
    End Sub
    ''' <summary>
    ''' Rewrites the IDs of curPartijkeuringForm's samples as 1 to n in array order.
    ''' </summary>
    Private Sub FindAllBarcodeSamples(ByVal curPartijkeuringFormSam As B2B6DataProjectSIKB1000BatchForm)
        Dim intID As Integer
        Dim curSampl As B2B6DataProjectSIKB1000BatchFormSample

        If curPartijkeuringForm.Samples Is Nothing Then Exit Sub

        intID = 1
        For Each curSampl In curPartijkeuringForm.Samples
            curSampl.ID = intID
            intID += 1
        Next
    End Sub
    ''' <summary>
    ''' Returns the first barcode sample of curPartijkeuringFormSample with the given barcode. When
    ''' none matches it returns a new object that belongs to no sample, so callers never get Nothing
    ''' back.
    ''' </summary>
    Private Function LocateBarcodeSample(ByVal strMonsterlijstBarcodeScan As String) As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample
        Dim curBarcodeSam As New B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample
        Dim samp As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample

        For Each samp In curPartijkeuringFormSample.BarcodeSamples
            If samp.Barcode = strMonsterlijstBarcodeScan Then
                curBarcodeSam = samp
                Exit For
            End If
        Next

        Return curBarcodeSam
    End Function
    Private Sub AddGotFocusHandlers()
        Dim curControl As Control

        ' Only direct children of BackgroundPanel get the handler. The menu popup is added below,
        ' so opening the menu is checked too.
        For Each curControl In BackgroundPanel.Controls
            If TypeOf curControl Is TextBox Or TypeOf curControl Is ComboBox Or TypeOf curControl Is CheckBox Or TypeOf curControl Is ListBox Or TypeOf curControl Is Button Then
                AddHandler curControl.GotFocus, AddressOf Control_GotFocus
            End If
        Next

        AddHandler MenuCommand.Popup, AddressOf Control_GotFocus
    End Sub
    Private Sub Control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' While this form's message panel is visible, any focus move or menu popup sends focus
        ' back to its OK button and disables the menu items. Once the panel is disposed, the menu
        ' items are enabled again. The panel is recognised by the form's Name ("frmLaboitems")
        ' followed by "MessagePanel".
        If SharedState.MessagePanel.IsDisposed Then
            DrillingHelpers.EnableMenuItems(MenuCommand, MenuCommand)
        ElseIf SharedState.MessagePanel.Name = Me.Name & "MessagePanel" And SharedState.MessagePanel.Visible Then
            DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
            DrillingHelpers.DisableMenuItems(MenuCommand, MenuCommand)
        End If
    End Sub
    Private Sub IsFormAEnabledThenDisableSIPField()

    End Sub
    Private Sub BackgroundPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundPanel.Click
        ' Tapping the background, or leaving one of the controls listed in Control_LostFocus,
        ' collapses the on-screen input layout.
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub
    Private Sub LabTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabTextBox.GotFocus
        ' Typing a lab name needs the on-screen keyboard, so the input layout is opened for this
        ' box.
        DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
    End Sub
    Private Sub Control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonsterListBox.LostFocus, SavedBarcodeListBox.LostFocus, SaveButton.LostFocus, ToLabButton.LostFocus, LabBarcodeListBox.LostFocus, BarcodeTextBox.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub
    Private Sub LocalSip_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocalSip.EnabledChanged
        ' Keeps the layout in step with the input panel. When blnLocalSIPChanged is on, the flag
        ' is cleared around each assignment to Enabled, because that assignment raises this event
        ' again; the nested call then takes the Else branch.
        If SharedState.blnLocalSIPChanged = True Then
            If LocalSip.Enabled = True Then
                SharedState.blnLocalSIPChanged = False
                LocalSip.Enabled = False
                DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
                SharedState.blnLocalSIPChanged = True
            ElseIf LocalSip.Enabled = False Then
                SharedState.blnLocalSIPChanged = False
                LocalSip.Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
                SharedState.blnLocalSIPChanged = True
            End If
        Else
            If LocalSip.Enabled = True Then
                DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
            Else
                DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
            End If
        End If
    End Sub
    Private Sub LabTransferForm2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim objNavigate As Navigate
        Dim curControl As Control

        ' Enter on the lab button runs its click handler directly and returns focus to the barcode
        ' box for the next scan.
        If e.KeyCode = Keys.Enter And ToLabButton.Focused = True Then
            ToLabButton_Click(sender, e)
            BarcodeTextBox.Focus()
        End If

        ' Arrow keys move focus through the panel's controls by way of Navigate, whose result
        ' marks the key as handled or not.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            objNavigate = New Navigate

            If e.KeyCode = Keys.Up Then
                e.Handled = objNavigate.Up(BackgroundPanel)
            End If

            If e.KeyCode = Keys.Down Then
                e.Handled = objNavigate.Down(BackgroundPanel)
            End If

            If e.KeyCode = Keys.Right Then
                e.Handled = objNavigate.Right(BackgroundPanel)
            End If

            If e.KeyCode = Keys.Left Then
                e.Handled = objNavigate.Left(BackgroundPanel)
            End If

            ' Enter in a combo box is left to the combo box. Anywhere else it flips a focused
            ' check box and moves focus as Right does, except in the barcode and lab text boxes,
            ' which are recognised by their designer names "txtBarcode" and "txtLab".
            If e.KeyCode = Keys.Enter And Not TypeOf DrillingHelpers.FindFocusedChild(BackgroundPanel) Is ComboBox Then
                curControl = DrillingHelpers.FindFocusedChild(BackgroundPanel)
                If TypeOf curControl Is CheckBox Then
                    CType(curControl, CheckBox).Checked = Not CType(curControl, CheckBox).Checked
                End If

                If Not curControl.Name = "txtBarcode" And Not curControl.Name = "txtLab" Then
                    e.Handled = objNavigate.Right(BackgroundPanel)
                End If
            End If
        End If
    End Sub
    Private Sub LabTransferForm2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Acts only while BarcodeScanTimer is running, from a text change in the barcode box until
        ' the timer's next tick, so only keys that closely follow a text change are handled. Enter
        ' (code 13) with a barcode present moves focus to the lab button; Enter on the lab button
        ' returns focus to the barcode box.
        If BarcodeScanTimer.Enabled = False Then Exit Sub

        If BarcodeTextBox.Focused = True Then
            ' HandleChecksumKeyPress sees each key before the Enter test below.
            DrillingHelpers.HandleChecksumKeyPress(BarcodeTextBox, e)
            If Asc(e.KeyChar) = 13 And Not BarcodeTextBox.Text = "" Then
                ToLabButton.Focus()
            End If
        ElseIf Asc(e.KeyChar) = 13 And ToLabButton.Focused = True Then
            BarcodeTextBox.Focus()
        End If
    End Sub
    Private Sub BarcodeTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarcodeTextBox.TextChanged
        ' Opens the short window in which KeyPress handles keys.
        BarcodeScanTimer.Enabled = True
    End Sub
    Private Sub BarcodeScanTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarcodeScanTimer.Tick
        ' The first tick stops the timer and closes that window.
        BarcodeScanTimer.Enabled = False
    End Sub
    Private Sub LabComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabComboBox.SelectedIndexChanged
        ' Choosing "<toevoegen>" swaps the combo box for the text box at the same place and gives
        ' the text box the combo box's tab position. Any other choice becomes the remembered lab
        ' and is saved to the registry.
        If SharedState.blnComboBoxChanged = True Then
            Cursor.Current = Cursors.WaitCursor

            If LabComboBox.Text = "<toevoegen>" Then
                LabTextBox.Text = ""
                LabComboBox.Visible = False
                LabTextBox.TabIndex = LabComboBox.TabIndex
                LabComboBox.TabIndex = 1000
                LabTextBox.Visible = True
                LabTextBox.Enabled = True
                BackgroundPanel.Focus()
                LabTextBox.Focus()
            Else
                SharedState.strLab = LabComboBox.Text
                DrillingHelpers.SaveLabToRegistry(LabComboBox.Text)
                LabComboBox.Focus()
            End If

            Cursor.Current = Cursors.Default
        End If

        Menu = mnuSIKB
    End Sub
    Private Sub LabTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabTextBox.LostFocus
        ' Commits a typed lab: trims it, adds it to the shared lab arrays when it is new, saves it
        ' to the registry and swaps the combo box back in. Combo events stay off while DataSource
        ' and Text are reset, so the rebinding neither enters the add-lab branch nor saves again.
        SharedState.blnComboBoxChanged = False

        If LabTextBox.Text <> "" Then
            LabTextBox.Text = LabTextBox.Text.Trim
            CheckTextbox()
            DrillingHelpers.SaveLabToRegistry(LabTextBox.Text)
        End If

        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
        LabTextBox.Visible = False
        LabTextBox.Enabled = False
        LabComboBox.TabIndex = LabTextBox.TabIndex
        LabTextBox.TabIndex = 1000
        LabComboBox.Visible = True
        ' Rebinding to strLabArray makes a lab added by CheckTextbox appear. The combo box then
        ' shows the typed lab, or is empty if nothing was typed.
        LabComboBox.DataSource = SharedState.strLabArray
        LabComboBox.Text = LabTextBox.Text
        LabTextBox.Text = ""
        SharedState.blnComboBoxChanged = True
        Menu = mnuSIKB
    End Sub
    Private Sub CheckTextbox()
        ' Adds a typed lab that is not yet in the combo box. It goes into strAdditionalLabsArray,
        ' which is then stored in myB2B6Data.AdditionalLabs, and into strLabArray just before
        ' "<toevoegen>".
        Dim curLabo As Boolean

        If LabTextBox.Visible And Not LabTextBox.Text = "" Then
            curLabo = False
            For Each obj As Object In LabComboBox.Items
                If obj.ToString = LabTextBox.Text Then curLabo = True
            Next

            If curLabo = False Then
                If SharedState.strAdditionalLabsArray Is Nothing Then
                    ' The first additional lab creates a one-element array; each later one extends
                    ' it by one slot and keeps the earlier entries.
                    ReDim SharedState.strAdditionalLabsArray(0)
                Else
                    ReDim Preserve SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray) + 1)
                End If

                SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray)) = LabTextBox.Text
                SharedState.myB2B6Data.AdditionalLabs = SharedState.strAdditionalLabsArray

                ' For example, with strLabArray holding index 0, A and <toevoegen> (UBound 2), the
                ' array grows to four slots. Index 2 gets the new lab and index 3 gets
                ' "<toevoegen>", so the add entry stays last.
                ReDim Preserve SharedState.strLabArray(UBound(SharedState.strLabArray) + 1)
                SharedState.strLabArray(UBound(SharedState.strLabArray) - 1) = LabTextBox.Text
                SharedState.strLabArray(UBound(SharedState.strLabArray)) = "<toevoegen>"
            End If
        End If
    End Sub
    Private Sub CheckRequiredFields()
        ' If focus is in the lab text box, moving it to the barcode box raises
        ' LabTextBox_LostFocus, which commits the typed lab.
        If LabTextBox.Focused = True Then
            BarcodeTextBox.Focus()
        End If
    End Sub

End Class
End Namespace

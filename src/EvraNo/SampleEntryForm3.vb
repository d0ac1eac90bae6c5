Imports [Shared]

Namespace EvraNo
Public Class SampleEntryForm3
    ' Form for detail view of SikB1000 Partijkeuring

#Region "Variables and object declarations"
    Public curProject As New B2B6DataProject
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    Dim curSIKB1000Form As New B2B6DataProjectSIKB1000BatchForm
    Dim curMonster As New B2B6DataProjectSIKB1000BatchFormSample
    Dim strMonsterSoortWaarde As String
    Dim blnFirstEntryMonsterBlanco As Boolean = True
    Dim strDocumentLocation As String
    Dim strMonsterSoort As String
#End Region

    ''' <summary>
    ''' Order matters here: the fields are cleared before the normalising handlers are attached, and
    ''' curSIKB1000Form is fetched before LoadBatchDetail and ListMonsters read it.
    ''' </summary>
    Private Sub SampleEntryForm3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        UpdateLayout()

        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False

        ' This also empties SampleListBox, so LoadBatchDetail starts from an empty list.
        ClearSampleFields()

        ' The handlers are attached only after ClearSampleFields, so the initial clearing of the
        ' size boxes is not run through NormalizeTextInput.
        SetupTextboxChangeDetection()

        ' Every list operation on this form works on this form object's Samples, so it must be set
        ' before LoadBatchDetail.
        curSIKB1000Form = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        strDocumentLocation = DrillingHelpers.GetSIKB1000BatchProtocol(curPartijkeuring)
        ' If the label read from the document location matches one decoded constant, a fixed
        ' decoded unit text is used instead. Otherwise the label itself becomes the unit shown
        ' beside the size and on every list line.
        strMonsterSoortWaarde = If(DrillingHelpers.GetLabel(strDocumentLocation) = [Shared].StringDecoder.Decode(490695054), Resources.StringDecoder3.GetString(1261223235), DrillingHelpers.GetLabel(strDocumentLocation))
        ' BarcodesButton_Click checks this value before it opens the lab-transfer screen.
        strMonsterSoort = DrillingHelpers.GetSIKB1000BatchDesign(curPartijkeuring)

        FillPackingComboBox()

        LoadBatchDetail()

        ' With no samples at all, the id and name that LoadBatchDetail derived from GetMaxSampleId
        ' are replaced by decoded defaults.
        If curSIKB1000Form.Samples Is Nothing Then
            SampleIdLabel.Text = [Shared].StringDecoder3.DecodeString(490695069)
            SampleNameTextBox.Text = [Shared].StringDecoder.Decode(490695660)
        End If

        SampleSizeTextBox.Focus()

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True

        Cursor.Current = Cursors.Default
        ' Re-attaches mnuMenu as the form menu. Most handlers end with this same assignment after
        ' their dialogs and messages.
        Menu = Me.mnuMenu

    End Sub

    ''' <summary>
    ''' Closing is cancelled whenever the detail fields still hold input that was not added to the
    ''' list.
    ''' </summary>
    Private Sub SampleEntryForm3_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Moving focus off PackingTextBox first raises its LostFocus. That commits any typed
        ' packing into PackingComboBox before the field check reads PackingComboBox.Text.
        FocusSizeIfPackingFocused()

        If ControleerMonsterVeldenData() Then

            If ControlContentsChanged() Then
                Cursor.Current = Cursors.WaitCursor
                ' NextMenuItem_Click checks this shared flag after a child form returns and then
                ' closes its own form. Setting it here passes the close up to the calling form.
                SharedState.blnCloseCallingForm = True
            Else
                e.Cancel = True
            End If

        Else

            e.Cancel = True

        End If

        ' Disabling the input panel raises LocalInputPanel_EnabledChanged, which collapses the
        ' panel layout.
        LocalInputPanel.Enabled = False
        Cursor.Current = Cursors.Default
        Menu = Me.mnuMenu

    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so the arrow and Enter keys arrive here before the focused
    ''' control sees them.
    ''' </summary>
    Private Sub SampleEntryForm3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or _
                      e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or _
                      e.KeyCode = Keys.Enter Then

            'Create a Navigate object
            Dim MoveNext As Navigate
            MoveNext = New Navigate()

            ' Each Navigate call walks the children of BackgroundPanel. Its result becomes
            ' Handled, so a moved focus keeps the control from also acting on the key.
            Select Case e.KeyCode
                Case Keys.Up
                    e.Handled = MoveNext.Up(Me.BackgroundPanel)

                Case Keys.Down
                    e.Handled = MoveNext.Down(Me.BackgroundPanel)

                Case Keys.Right
                    e.Handled = MoveNext.Right(Me.BackgroundPanel)

                Case Keys.Left
                    e.Handled = MoveNext.Left(Me.BackgroundPanel)

                Case Keys.Enter
                    If TypeOf (DrillingHelpers.FindFocusedChild(Me.BackgroundPanel)) Is ComboBox Then
                        'Laat enter in een combobox niets doen

                    Else
                        Dim ctrlEnterControl As Control
                        ctrlEnterControl = DrillingHelpers.FindFocusedChild(Me.BackgroundPanel)
                        ' Outside a combo box, Enter toggles a focused check box and then moves
                        ' focus right like a tab step.
                        If TypeOf (ctrlEnterControl) Is CheckBox Then

                            Dim chkControl As CheckBox
                            chkControl = CType(ctrlEnterControl, CheckBox)
                            chkControl.Checked = Not chkControl.Checked

                        End If

                        e.Handled = MoveNext.Right(Me.BackgroundPanel)

                    End If
            End Select
        End If

    End Sub

    Private Sub PackingComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PackingComboBox.SelectedIndexChanged

        Cursor.Current = Cursors.WaitCursor

        ' Add, update and PackingTextBox_LostFocus clear this flag while they set the combo text
        ' themselves, so only user selections reach the swap logic below.
        If SharedState.blnComboBoxChanged Then

            ' Choosing this decoded entry hides the combo and shows PackingTextBox in the same
            ' spot. The text box takes over the combo's tab index, and the combo is parked at
            ' 1000, out of the tab order.
            If PackingComboBox.Text = [Shared].StringDecoder.Decode(490695074) Then
                PackingTextBox.Text = Resources.StringDecoder.GetString(1261222976)
                PackingComboBox.Visible = False
                PackingTextBox.TabIndex = PackingComboBox.TabIndex
                PackingComboBox.TabIndex = 1000
                PackingTextBox.Visible = True
            End If

            If PackingComboBox.Text = Resources.CharTable.Decrypt(1261222980) Then
                PackingTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
            End If

            ' Focus goes to the panel first and then back to a field. The field therefore gets a
            ' fresh GotFocus, which drives CtrlGotFocus and, for PackingTextBox, the input-panel
            ' layout.
            BackgroundPanel.Focus()

            If PackingComboBox.Text = Resources.StringDecoder3.GetString(1261223005) Then
                PackingTextBox.Focus()
            Else
                PackingComboBox.Focus()
            End If

        End If

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub PackingTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PackingTextBox.LostFocus

        ' This is cleared while the combo items and selection are rewritten below. Otherwise
        ' selecting the typed value would re-enter PackingComboBox_SelectedIndexChanged.
        SharedState.blnComboBoxChanged = False

        Dim blnItemFound As Boolean = False

        ' The test is an exact string comparison against every item. Typed text that matches an
        ' existing entry is not added again.
        For Each oItem As Object In PackingComboBox.Items
            If oItem.ToString() = PackingTextBox.Text Then
                blnItemFound = True
            End If
        Next

        PackingTextBox.Visible = False
        PackingComboBox.Visible = True

        ' A new value is inserted by removing one decoded entry, appending the typed text and then
        ' another decoded entry. The typed value is therefore not the last item, and it becomes
        ' the selection.
        If Not blnItemFound And Not PackingTextBox.Text = [Shared].StringDecoder.Decode(490695054) Then
            PackingComboBox.Items.Remove([Shared].StringDecoder3.DecodeString(490695142))
            PackingComboBox.Items.Add(PackingTextBox.Text)
            PackingComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490694915))
            PackingComboBox.SelectedItem = PackingTextBox.Text
        End If

        ' This reverses the tab swap made in PackingComboBox_SelectedIndexChanged, giving the
        ' combo back its slot and parking the text box at 1001 as set in the designer.
        PackingComboBox.TabIndex = PackingTextBox.TabIndex
        PackingTextBox.TabIndex = 1001
        PackingTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)

        ' A combo still showing the entry that opens the free-text box gets its text replaced, so
        ' that entry is not left as the chosen packing.
        If PackingComboBox.Text = [Shared].StringDecoder.Decode(490695074) Then
            PackingComboBox.Text = Resources.StringDecoder.GetString(1261222976)
        End If

        SharedState.blnComboBoxChanged = True

    End Sub

    Private Sub ViewSampleNamePlanMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewSampleNamePlanMenuItem.Click

        Cursor.Current = Cursors.WaitCursor

        ' The summary dialog gets the project, the batch and summary type 5. Using disposes it
        ' once the modal ShowDialog returns.
        Using frmSummary As New ProjectInfoForm
            frmSummary.curProject = curProject
            frmSummary.curPartijkeuring = curPartijkeuring
            frmSummary.intSamenvattingType = 5
            frmSummary.ShowDialog()
        End Using

        Menu = Me.mnuMenu

    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click

        ' Clearing this keeps the reset of PackingComboBox.Text below from triggering the packing
        ' swap.
        SharedState.blnComboBoxChanged = False

        ' Nothing is added unless the name passes the default-name and uniqueness checks and a
        ' size is given.
        If ControleerMonsterDubbeleNaam() Then

            Dim curNewMonster As B2B6DataProjectSIKB1000BatchFormSample
            curNewMonster = New B2B6DataProjectSIKB1000BatchFormSample
            ' New samples get the next free ID after the current maximum. For example, with
            ' samples 1, 2 and 3 the new one is 4, which keeps the ID equal to its position in
            ' Samples.
            curNewMonster.ID = DrillingHelpers.GetMaxSampleId(curSIKB1000Form) + 1
            curNewMonster.SampleName = SampleNameTextBox.Text
            DrillingHelpers.MarkDataChanged()

            ' The size is stored as one string joined from the whole-number box and the decimal
            ' box. ListMonsters and EditSampleMenuItem split it again with ExtractIdentifier and
            ' ExtractSegment(..., 2).
            curNewMonster.SampleSize = DrillingHelpers.JoinParts(Resources.CharTable.Decrypt(1261222980), SampleSizeTextBox.Text, SampleSizeDecimalTextBox.Text, [Shared].StringDecoder.Decode(490695054))
            DrillingHelpers.MarkDataChanged()

            curNewMonster.SamplePacking = PackingComboBox.Text
            DrillingHelpers.MarkDataChanged()

            ' The last packing used is remembered in SharedState.strVerpakking.
            ' FillPackingComboBox offers it as the second item the next time this form loads.
            If PackingComboBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
                SharedState.strVerpakking = PackingComboBox.Text
            End If

            curNewMonster.SampleRemark = SampleRemarkTextBox.Text
            DrillingHelpers.MarkDataChanged()

            curSIKB1000Form.AddSample(curNewMonster, True)
            ' Assigning the form back makes the batch refer to the form object that now holds the
            ' new sample.
            curPartijkeuring.Form = curSIKB1000Form

            SampleNameTextBox.Text = Resources.CharTable.Decrypt(1261222980)
            SampleSizeTextBox.Text = Resources.StringDecoder2.Decode(1261222983)
            SampleSizeDecimalTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052)
            PackingComboBox.Text = [Shared].StringDecoder.Decode(490695054)
            SampleRemarkTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055)

            ' The list is rebuilt from Samples and the new, last line is selected.
            SampleListBox.Items.Clear()
            ListMonsters()
            DrillingHelpers.SelectLastItem(SampleListBox)

            ' This prepares the next entry. After adding sample 4 the label shows 5, and the name
            ' becomes the decoded prefix followed by 5.
            SampleIdLabel.Text = CStr(DrillingHelpers.GetMaxSampleId(curSIKB1000Form) + 1)
            SampleNameTextBox.Text = Resources.StringDecoder.GetString(1261223428) & SampleIdLabel.Text
            SampleSizeTextBox.Focus()

            DrillingHelpers.MarkDataChanged()

        End If

        SharedState.blnComboBoxChanged = True
        Menu = Me.mnuMenu

    End Sub

    Private Sub ShowFullLineMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowFullLineMenuItem.Click

        ' The full text of the selected line is shown in a message, because the narrow list cuts
        ' it off.
        If SampleListBox.Text <> Resources.CharTable.Decrypt(1261222980) Then
            MsgBox(SampleListBox.Text, MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            MsgBox(Resources.StringDecoder3.GetString(1261223426), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        End If

    End Sub

    Private Sub ShowSampleRemarkMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowSampleRemarkMenuItem.Click

        If SampleListBox.Items.Count > 0 Then

            If SampleListBox.Text = Resources.StringDecoder.GetString(1261222976) Then

                MsgBox([Shared].StringDecryptor.DecodeString(1261223541), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

            Else

                Dim intCurrentMonster As Integer
                ' Every list line carries its sample ID, as built in ListMonsters. ParseLabCode
                ' recovers that ID from the selected text, and FindSampleById then looks the
                ' sample up in curSIKB1000Form.
                intCurrentMonster = DrillingHelpers.ParseLabCode(SampleListBox.Text)

                Dim curDetailMonster As B2B6DataProjectSIKB1000BatchFormSample
                curDetailMonster = DrillingHelpers.FindSampleById(intCurrentMonster, curSIKB1000Form)

                If curDetailMonster.SampleRemark = Resources.StringDecoder3.GetString(1261222982) Then
                    MsgBox([Shared].StringDecoder2.DecodeString(490695609), MsgBoxStyle.Information, SharedState.strDialogTitle)
                Else
                    MsgBox(curDetailMonster.SampleRemark)
                End If

            End If

        End If

        Menu = Me.mnuMenu

    End Sub

    ''' <summary>
    ''' The selected sample is copied into the detail fields and taken out of the form until
    ''' UpdateAfterEditButton puts it back.
    ''' </summary>
    Private Sub EditSampleMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSampleMenuItem.Click

        If SampleListBox.Items.Count > 0 Then

            If SampleListBox.Text = Resources.CharTable.Decrypt(1261222980) Then

                MsgBox(Resources.StringDecoder3.GetString(1261223437), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

            Else

                Dim intCurrentMonster As Integer
                intCurrentMonster = DrillingHelpers.ParseLabCode(SampleListBox.Text)

                curMonster = DrillingHelpers.FindSampleById(intCurrentMonster, curSIKB1000Form)

                SampleIdLabel.Text = curMonster.ID.ToString()
                SampleNameTextBox.Text = curMonster.SampleName
                ' The stored joined size is split back into its whole-number part and its second
                ' segment for the two size boxes.
                SampleSizeTextBox.Text = DrillingHelpers.ExtractIdentifier(curMonster.SampleSize)
                SampleSizeDecimalTextBox.Text = If(curMonster.SampleSize <> Resources.StringDecoder3.GetString(1261222982), DrillingHelpers.ExtractSegment(curMonster.SampleSize, 2), [Shared].StringDecoder2.DecodeString(490695055))
                PackingComboBox.Text = curMonster.SamplePacking
                SampleRemarkTextBox.Text = curMonster.SampleRemark

                ' While editing, the list, barcode button, menu and Next are locked, so
                ' UpdateAfterEditButton is the way to finish. It sits at the same designer
                ' location as AddButton and on top of it.
                EnableDetailFields(True)

                ' Removing the sample first means the uniqueness check on update does not clash
                ' with the sample's own unchanged name. Until then, curMonster is the only
                ' reference this form keeps to it.
                curSIKB1000Form.DeleteSample(curMonster, True)

                ' Closing the gap keeps the IDs consecutive. Editing 2 of samples 1 to 4 leaves 1,
                ' 3 and 4, which are renumbered to 1, 2 and 3.
                RenumberMonsters(curSIKB1000Form)

            End If

        End If

        Menu = Me.mnuMenu

    End Sub

    Private Sub UpdateAfterEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateAfterEditButton.Click

        SharedState.blnComboBoxChanged = False

        ' The name is checked against the samples still in the form, which excludes curMonster
        ' itself.
        If ControleerMonsterDubbeleNaam() Then

            ' Each field is written and marked changed only when it differs from the stored value,
            ' so an unchanged field is not flagged.
            If curMonster.SampleName <> SampleNameTextBox.Text Then
                curMonster.SampleName = SampleNameTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            If curMonster.SampleSize <> DrillingHelpers.JoinParts(Resources.CharTable.Decrypt(1261222980), SampleSizeTextBox.Text, SampleSizeDecimalTextBox.Text, [Shared].StringDecoder.Decode(490695054)) Then
                curMonster.SampleSize = DrillingHelpers.JoinParts([Shared].StringDecoder2.DecodeString(490695055), SampleSizeTextBox.Text, SampleSizeDecimalTextBox.Text, Resources.StringDecoder.GetString(1261222976))
                DrillingHelpers.MarkDataChanged()
            End If

            If curMonster.SamplePacking <> PackingComboBox.Text Then
                curMonster.SamplePacking = PackingComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            If curMonster.SampleRemark <> SampleRemarkTextBox.Text Then
                curMonster.SampleRemark = SampleRemarkTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            SampleNameTextBox.Text = [Shared].StringDecoder.Decode(490695054)
            SampleSizeTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
            SampleSizeDecimalTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)
            PackingComboBox.Text = Resources.StringDecoder3.GetString(1261222982)
            SampleRemarkTextBox.Text = Resources.StringDecoder.GetString(1261222976)

            ' The edited sample is returned to the form with InsertSample rather than AddSample.
            curSIKB1000Form.InsertSample(curMonster, True)

            ' The index read before the list is cleared is applied again after the rebuild.
            Dim intSelectedIndex As Integer = SampleListBox.SelectedIndex
            SampleListBox.Items.Clear()
            ListMonsters()
            SampleListBox.SelectedIndex = intSelectedIndex

            SampleIdLabel.Text = CStr(DrillingHelpers.GetMaxSampleId(curSIKB1000Form) + 1)
            SampleNameTextBox.Text = [Shared].StringDecoder3.DecodeString(490695642) & SampleIdLabel.Text

            SampleSizeTextBox.Focus()
            DrillingHelpers.MarkDataChanged()

            ' This unlocks the controls that EditSampleMenuItem_Click locked.
            EnableDetailFields(False)

        End If

        SharedState.blnComboBoxChanged = True
        Menu = Me.mnuMenu

    End Sub

    Private Sub MoveSampleUpMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveSampleUpMenuItem.Click

        If SampleListBox.Text = [Shared].StringDecoder2.DecodeString(490695055) Then

            MsgBox([Shared].StringDecoder3.DecodeString(490695637), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

        Else

            Dim intTeVerplaatsenMonster As Integer
            ' Sample IDs double as positions: the sample with ID n sits at Samples(n - 1). The
            ' swap below relies on this, as kept by RenumberMonsters.
            intTeVerplaatsenMonster = DrillingHelpers.ParseLabCode(SampleListBox.Text)

            Dim curMonsterBoven As New B2B6DataProjectSIKB1000BatchFormSample
            Dim curMonsterOnder As New B2B6DataProjectSIKB1000BatchFormSample

            ' Moving ID 3 up clones sample 2 as ID 3 and sample 3 as ID 2, then stores them at
            ' indexes 2 and 1. ID 1 is already first and is left alone.
            If intTeVerplaatsenMonster > 1 Then

                curMonsterBoven = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchFormSample)(DrillingHelpers.FindSampleById(intTeVerplaatsenMonster - 1, curSIKB1000Form))
                curMonsterBoven.ID = curMonsterBoven.ID + 1
                curMonsterOnder = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchFormSample)(DrillingHelpers.FindSampleById(intTeVerplaatsenMonster, curSIKB1000Form))
                curMonsterOnder.ID = curMonsterOnder.ID - 1

                curSIKB1000Form.Samples(intTeVerplaatsenMonster - 2) = curMonsterOnder
                curSIKB1000Form.Samples(intTeVerplaatsenMonster - 1) = curMonsterBoven

            End If

            ' The list is rebuilt from the new order. The selection is not carried over.
            SampleListBox.Items.Clear()
            ListMonsters()
            DrillingHelpers.MarkDataChanged()

        End If

        Menu = Me.mnuMenu

    End Sub

    Private Sub MoveSampleDownMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveSampleDownMenuItem.Click

        If SampleListBox.Text = [Shared].StringDecryptor.DecodeString(1261222979) Then

            MsgBox([Shared].StringDecoder.Decode(490695663), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

        Else

            Dim intTeVerplaatsenMonster As Integer
            intTeVerplaatsenMonster = DrillingHelpers.ParseLabCode(SampleListBox.Text)

            Dim curMonsterBoven As New B2B6DataProjectSIKB1000BatchFormSample
            Dim curMonsterOnder As New B2B6DataProjectSIKB1000BatchFormSample

            ' The move is allowed only when the sample is not the last line. Moving ID 2 of 4 puts
            ' old sample 3 at index 1 as ID 2 and old sample 2 at index 2 as ID 3.
            If intTeVerplaatsenMonster >= 1 And SampleListBox.Items.Count > intTeVerplaatsenMonster Then

                curMonsterBoven = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchFormSample)(DrillingHelpers.FindSampleById(intTeVerplaatsenMonster, curSIKB1000Form))
                curMonsterBoven.ID = curMonsterBoven.ID + 1
                curMonsterOnder = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchFormSample)(DrillingHelpers.FindSampleById(intTeVerplaatsenMonster + 1, curSIKB1000Form))
                curMonsterOnder.ID = curMonsterOnder.ID - 1

                curSIKB1000Form.Samples(intTeVerplaatsenMonster - 1) = curMonsterOnder
                curSIKB1000Form.Samples(intTeVerplaatsenMonster) = curMonsterBoven

            End If

            SampleListBox.Items.Clear()
            ListMonsters()
            DrillingHelpers.MarkDataChanged()

        End If

        Menu = Me.mnuMenu

    End Sub

    Private Sub DeleteSampleMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSampleMenuItem.Click

        ' The answer starts at 0, so any case not covered below leaves the sample in place.
        Dim dblAntwoord As Double

        If SampleListBox.Text = Resources.StringDecoder3.GetString(1261222982) Then

            MsgBox([Shared].StringDecoder2.DecodeString(490695608), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

        Else

            Dim intCurrentMonster As Integer
            intCurrentMonster = DrillingHelpers.ParseLabCode(SampleListBox.Text)

            Dim intAantalTeVersturen As Integer
            Dim intAantalVerstuurd As Integer
            Dim intAantalBarcodes As Integer

            ' Pending and transported barcode samples are counted together, and the count picks
            ' one of three confirmation texts: none, one, or several with the count inserted.
            intAantalTeVersturen = DrillingHelpers.CountPendingBarcodeSamples(DrillingHelpers.FindSampleById(intCurrentMonster, curSIKB1000Form))
            intAantalVerstuurd = DrillingHelpers.CountTransportedBarcodeSamples(DrillingHelpers.FindSampleById(intCurrentMonster, curSIKB1000Form))
            intAantalBarcodes = intAantalTeVersturen + intAantalVerstuurd

            If intAantalBarcodes = 0 Then
                dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecryptor.DecodeString(1261223540), [Shared].StringDecoder3.DecodeString(490695134), SharedState.strDialogTitle)
            End If

            If intAantalBarcodes = 1 Then
                dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, Resources.CharTable.Decrypt(1261223443), [Shared].StringDecryptor.DecodeString(1261223017), SharedState.strDialogTitle)
            End If

            If intAantalBarcodes > 1 Then
                dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder.Decode(490695662) & CStr(intAantalBarcodes) & Resources.StringDecoder3.GetString(1261223436), Resources.CharTable.Decrypt(1261223143), SharedState.strDialogTitle)
            End If

            ' Only an answer of 6 deletes. Any other value from CloseMessagePanel keeps the
            ' sample.
            If dblAntwoord = 6 Then

                curSIKB1000Form.DeleteSample(DrillingHelpers.FindSampleById(intCurrentMonster, curSIKB1000Form), True)

                ' Deleting 2 of samples 1 to 4 leaves 1, 3 and 4, which are renumbered to 1, 2 and
                ' 3. The next-ID label then shows 4.
                RenumberMonsters(curSIKB1000Form)

                SampleIdLabel.Text = CStr(DrillingHelpers.GetMaxSampleId(curSIKB1000Form) + 1)
                SampleNameTextBox.Text = Resources.StringDecoder.GetString(1261223428) & SampleIdLabel.Text

                SampleListBox.Items.Clear()
                ListMonsters()

                DrillingHelpers.MarkDataChanged()

            End If

        End If

        Menu = Me.mnuMenu

    End Sub

    Private Sub SampleListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SampleListBox.SelectedIndexChanged

        If SampleListBox.Items.Count > 0 And SampleListBox.SelectedIndex >= 0 Then

            Dim curDetailMonster As B2B6DataProjectSIKB1000BatchFormSample
            ' The ID is parsed from the selected line's text, and the sample's name and remark are
            ' shown in the remark area.
            curDetailMonster = DrillingHelpers.FindSampleById(DrillingHelpers.ParseLabCode(SampleListBox.Text), curSIKB1000Form)

            SampleRemarkLabel.Text = Resources.StringDecoder2.Decode(1261223451) & curDetailMonster.SampleName
            SampleRemarkTextBox.Text = curDetailMonster.SampleRemark

            ' The size boxes are reset when a line is selected, so they show new-entry values
            ' rather than the selected sample's size.
            SampleSizeTextBox.Text = Resources.StringDecoder.GetString(1261222976)
            SampleSizeDecimalTextBox.Text = Resources.CharTable.Decrypt(1261222980)

        End If

        Menu = Me.mnuMenu

    End Sub

    Private Sub BarcodesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarcodesButton.Click

        ' The buttons here act only when no message panel is open, which the shared panel shows by
        ' being disposed.
        If SharedState.MessagePanel.IsDisposed Then

            If strMonsterSoort = [Shared].StringDecoder.Decode(490695054) Then

                MsgBox(Resources.StringDecoder2.Decode(1261223450), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

            ElseIf ControleerMonsterVeldenData() Then

                Cursor.Current = Cursors.WaitCursor

                Using frmLabTransfer As New LabTransferForm2
                    frmLabTransfer.curProject = curProject
                    frmLabTransfer.curPartijkeuring = curPartijkeuring
                    frmLabTransfer.ShowDialog()
                    Cursor.Current = Cursors.Default
                End Using

                ' The list is rebuilt so that the barcode counts each line shows reflect what the
                ' lab-transfer screen changed.
                SampleListBox.Items.Clear()
                ListMonsters()

            End If

        End If

        Menu = Me.mnuMenu

    End Sub

    Private Sub NextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextMenuItem.Click

        If SharedState.MessagePanel.IsDisposed Then

            SharedState.blnTextBoxChanged = False
            SharedState.blnComboBoxChanged = False

            If ControlContentsChanged() Then

                Cursor.Current = Cursors.WaitCursor

                SharedState.blnTextBoxChanged = True
                SharedState.blnComboBoxChanged = True

                Using frmMeasurement As New BatchMeasurementForm
                    frmMeasurement.curProject = curProject
                    frmMeasurement.curPartijkeuring = curPartijkeuring
                    frmMeasurement.ShowDialog()
                    Cursor.Current = Cursors.Default
                End Using

                ' The measurement screen can set blnCloseCallingForm. Close then runs this form's
                ' Closing checks as well.
                If SharedState.blnCloseCallingForm Then
                    Close()
                End If

                ' The form object is re-read from the batch, so later edits act on what the batch
                ' holds after the measurement screen.
                curSIKB1000Form = DrillingHelpers.GetOrCreateForm(curPartijkeuring)

                SharedState.blnTextBoxChanged = False
                SharedState.blnComboBoxChanged = False

            End If

            ' Whichever branch ran, the change flags end up True again for normal input.
            SharedState.blnTextBoxChanged = True
            SharedState.blnComboBoxChanged = True

            Cursor.Current = Cursors.Default

        End If

        Menu = Me.mnuMenu

    End Sub

    Private Sub SaveMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click

        ' The shared save of MainForm2 runs only when no detail field holds input that was not
        ' added.
        If ControleerMonsterVeldenData() Then

            If ControlContentsChanged() Then

                My.Forms.MainForm2.cmdSave_Click(sender, e)

            End If

        End If

        Menu = Me.mnuMenu

    End Sub


#Region "Defined Functions"

    ''' <summary>
    ''' There are six fixed packing entries. The last packing used is inserted at index 1 unless it
    ''' matches a decoded constant or is already in the list.
    ''' </summary>
    Private Sub FillPackingComboBox()

        PackingComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695055))
        PackingComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695636))
        PackingComboBox.Items.Add(Resources.CharTable.Decrypt(1261223442))
        PackingComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223439))
        PackingComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695611))
        PackingComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695142))

        If Not SharedState.strVerpakking = [Shared].StringDecoder3.DecodeString(490695052) And _
           Not DrillingHelpers.ComboContainsItem(PackingComboBox, SharedState.strVerpakking, False) Then

            PackingComboBox.Items.Insert(1, SharedState.strVerpakking)

        End If

    End Sub

    Private Sub ClearSampleFields()

        SampleIdLabel.Text = Resources.CharTable.Decrypt(1261222997)
        SampleNameTextBox.Text = Resources.StringDecoder2.Decode(1261222983)
        SampleSizeTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052)
        SampleSizeDecimalTextBox.Text = [Shared].StringDecoder.Decode(490695054)
        SampleRemarkTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055)

        SampleListBox.Items.Clear()

    End Sub

    ''' <summary>
    ''' The header shows the batch ID, name and unit. The next ID is the current maximum plus one;
    ''' for example, a maximum of 3 gives 4.
    ''' </summary>
    Private Sub LoadBatchDetail()

        BatchIdLabel.Text = curPartijkeuring.ID.ToString
        NameLabel.Text = curPartijkeuring.BatchName
        SampleSizeUnitLabel.Text = strMonsterSoortWaarde

        SampleIdLabel.Text = CStr(DrillingHelpers.GetMaxSampleId(curSIKB1000Form) + 1)
        SampleNameTextBox.Text = Resources.StringDecoder.GetString(1261223428) & SampleIdLabel.Text

        ListMonsters()

    End Sub

    ''' <summary>
    ''' The list is built in Samples order, so line i shows Samples(i). Each line starts with a
    ''' prefix, the ID and a separator, then the name, size, packing and barcode count.
    ''' </summary>
    Private Sub ListMonsters()

        If curSIKB1000Form.Samples Is Nothing Then

            Exit Sub

        End If

        For Each oCurrentMonster As B2B6DataProjectSIKB1000BatchFormSample In curSIKB1000Form.Samples

            Dim strMonsterItem As String
            strMonsterItem = Resources.StringDecoder.GetString(1261222976)
            strMonsterItem = strMonsterItem & oCurrentMonster.ID.ToString() & Resources.StringDecoder.GetString(1261223178)
            strMonsterItem = strMonsterItem & oCurrentMonster.SampleName

            Dim strMonsterGrootte As String

            ' A size matching this decoded constant shows nothing. Otherwise the whole-number
            ' part, SharedState.Rds, the second segment and the unit are shown.
            If oCurrentMonster.SampleSize = [Shared].StringDecoder3.DecodeString(490695052) Then
                strMonsterGrootte = Resources.CharTable.Decrypt(1261222980)
            Else
                strMonsterGrootte = [Shared].StringDecoder3.DecodeString(490694879) & DrillingHelpers.ExtractIdentifier(oCurrentMonster.SampleSize) _
                                                    & SharedState.Rds & DrillingHelpers.ExtractSegment(oCurrentMonster.SampleSize, 2) _
                                                    & Resources.StringDecoder.GetString(1261223373) & strMonsterSoortWaarde

            End If

            strMonsterItem = strMonsterItem & strMonsterGrootte

            If oCurrentMonster.SamplePacking <> Resources.StringDecoder.GetString(1261222976) Then
                strMonsterItem = strMonsterItem & [Shared].StringDecoder2.DecodeString(490695610) & oCurrentMonster.SamplePacking
            Else
                strMonsterItem = strMonsterItem & [Shared].StringDecryptor.DecodeString(1261222979)
            End If

            Dim intTeVersturenCount As Integer = DrillingHelpers.CountPendingBarcodeSamples(oCurrentMonster)
            Dim intVerstuurdCount As Integer = DrillingHelpers.CountTransportedBarcodeSamples(oCurrentMonster)
            Dim intBarcodeCount As Integer = intTeVersturenCount + intVerstuurdCount


            Dim strMonsterBarcodeAantal As String

            ' The barcode count, pending plus transported, is shown only when it is above zero.
            If intBarcodeCount > 0 Then
                strMonsterBarcodeAantal = [Shared].StringDecoder3.DecodeString(490695639) & CStr(intBarcodeCount)
            Else
                strMonsterBarcodeAantal = [Shared].StringDecoder.Decode(490695054)
            End If

            strMonsterItem = strMonsterItem & strMonsterBarcodeAantal

            Me.SampleListBox.Items.Add(strMonsterItem)

        Next

    End Sub

    ''' <summary>
    ''' This returns False, after a warning, when the name, size, decimal or packing field differs
    ''' from its untouched value. It then focuses the first such field in the order name, size,
    ''' decimal, packing, remark.
    ''' </summary>
    Private Function ControleerMonsterVeldenData() As Boolean

        Dim blnMonsterVeldenDataControle As Boolean = True

        ' The panel's text boxes are passed through ResetEmptyTextBoxes before any comparison, so
        ' the checks read the text it leaves.
        DrillingHelpers.ResetEmptyTextBoxes(Me.BackgroundPanel)

        If blnMonsterVeldenDataControle Then

            ' The name counts as untouched when it equals a decoded constant or the decoded prefix
            ' followed by the current SampleIdLabel text.
            If (SampleNameTextBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) And _
                SampleNameTextBox.Text <> Resources.CharTable.Decrypt(1261223081) & SampleIdLabel.Text) Or _
               SampleSizeTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) Or _
               SampleSizeDecimalTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Or _
               PackingComboBox.Text <> Resources.StringDecoder.GetString(1261222976) Then

                MsgBox(Resources.StringDecoder3.GetString(1261223438), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                blnMonsterVeldenDataControle = False

                If SampleNameTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) And _
                   SampleNameTextBox.Text <> Resources.StringDecoder2.Decode(1261223461) & SampleIdLabel.Text Then

                    SampleNameTextBox.Focus()

                ElseIf SampleSizeTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then

                    SampleSizeTextBox.Focus()

                ElseIf SampleSizeDecimalTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then

                    SampleSizeDecimalTextBox.Focus()

                ElseIf PackingComboBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then

                    PackingComboBox.Focus()

                ElseIf SampleRemarkTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then

                    SampleRemarkTextBox.Focus()

                End If

            End If

        End If

        Return blnMonsterVeldenDataControle

    End Function

    ''' <summary>
    ''' Three checks run in order: a name is present, the name is unique in curSIKB1000Form, and a
    ''' size is given. The first to fail warns, focuses its field and makes the result False, and
    ''' the later checks are skipped.
    ''' </summary>
    Private Function ControleerMonsterDubbeleNaam() As Boolean

        Dim blnMonsterDubbeleNaamControle As Boolean = True

        DrillingHelpers.ResetEmptyTextBoxes(Me.BackgroundPanel)

        If blnMonsterDubbeleNaamControle Then

            If SampleNameTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052) Then

                MsgBox(Resources.CharTable.Decrypt(1261223453), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                SampleNameTextBox.Focus()
                blnMonsterDubbeleNaamControle = False

            End If

        End If

        If blnMonsterDubbeleNaamControle Then

            If Not DrillingHelpers.IsSampleNameFree(SampleNameTextBox.Text, curSIKB1000Form) Then

                MsgBox([Shared].StringDecryptor.DecodeString(1261223543) & _
                        SampleNameTextBox.Text & _
                        [Shared].StringDecryptor.DecodeString(1261222971), _
                        MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                SampleNameTextBox.Focus()
                ' The whole duplicate name is selected, so typing replaces it at once.
                SampleNameTextBox.SelectAll()
                blnMonsterDubbeleNaamControle = False

            End If

        End If

        If blnMonsterDubbeleNaamControle Then

            ' A size is missing only when both size boxes match their decoded blanks. The wording
            ' of the message depends on strMonsterSoortWaarde.
            If SampleSizeTextBox.Text = Resources.StringDecoder2.Decode(1261222983) And _
               SampleSizeDecimalTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052) Then

                MsgBox([Shared].StringDecoder.Decode(490695656) & _
                        If(strMonsterSoortWaarde = Resources.StringDecoder3.GetString(1261223511), [Shared].StringDecoder.Decode(490695659), [Shared].StringDecoder2.DecodeString(490695605)) & _
                        Resources.CharTable.Decrypt(1261223452), _
                        MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                SampleSizeTextBox.Focus()
                blnMonsterDubbeleNaamControle = False

            End If

        End If

        Return blnMonsterDubbeleNaamControle

    End Function

    ''' <summary>
    ''' The loop walks curSIKB1000Form.Samples and gives IDs 1 to n in list order. This restores the
    ''' rule that ID n sits at index n - 1.
    ''' </summary>
    Private Sub RenumberMonsters(ByVal CurBatchForm As B2B6DataProjectSIKB1000BatchForm)

        If curSIKB1000Form.Samples Is Nothing Then

            Exit Sub

        End If

        Dim intNieuwID As Integer = 1

        For Each oCurrentMonster As B2B6DataProjectSIKB1000BatchFormSample In curSIKB1000Form.Samples

            oCurrentMonster.ID = intNieuwID
            intNieuwID = intNieuwID + 1

        Next

    End Sub

    ''' <summary>
    ''' The edit state and the normal state are mirror images, and each call sets all five controls.
    ''' </summary>
    Private Sub EnableDetailFields(ByVal blnBewerken As Boolean)

        If blnBewerken Then

            UpdateAfterEditButton.Visible = True
            BarcodesButton.Enabled = False
            MenuButton.Enabled = False
            NextMenuItem.Enabled = False
            SampleListBox.Enabled = False

        Else

            UpdateAfterEditButton.Visible = False
            BarcodesButton.Enabled = True
            MenuButton.Enabled = True
            NextMenuItem.Enabled = True
            SampleListBox.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Only the direct children of BackgroundPanel are hooked. MenuButton.Popup shares the same
    ''' handler, so opening the menu runs the same check.
    ''' </summary>
    Private Sub UpdateLayout()

        Dim ctrl As Control

        For Each ctrl In BackgroundPanel.Controls

            If TypeOf ctrl Is TextBox Or _
               TypeOf ctrl Is ComboBox Or _
               TypeOf ctrl Is CheckBox Or _
               TypeOf ctrl Is ListBox Or _
               TypeOf ctrl Is Button Then
                AddHandler ctrl.GotFocus, AddressOf CtrlGotFocus
            End If

        Next

        AddHandler MenuButton.Popup, AddressOf CtrlGotFocus

    End Sub

    ''' <summary>
    ''' With no message panel open the menu is enabled. If this form's panel is visible, focus is
    ''' sent back to its OK button and the menu is disabled, keeping the user in the panel.
    ''' </summary>
    Private Sub CtrlGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        If SharedState.MessagePanel.IsDisposed Then

            DrillingHelpers.EnableMenuItems(MenuButton, MenuButton)

        Else

            If SharedState.MessagePanel.Name = Me.Name & Resources.StringDecoder.GetString(1261223422) And SharedState.MessagePanel.Visible Then

                DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                DrillingHelpers.DisableMenuItems(MenuButton, MenuButton)

            End If

        End If

    End Sub

    Private Sub SetupTextboxChangeDetection()

        AddHandler SampleSizeTextBox.TextChanged, AddressOf TextboxChanged
        AddHandler SampleSizeDecimalTextBox.TextChanged, AddressOf TextboxChanged

    End Sub

    ''' <summary>
    ''' Both size boxes pass through NormalizeTextInput on every text change.
    ''' </summary>
    Private Sub TextboxChanged(ByVal sender As Object, ByVal e As EventArgs)

        DrillingHelpers.NormalizeTextInput(CType(sender, TextBox))

    End Sub

    Private Function ControlContentsChanged() As Boolean

        Return True

    End Function

    Private Sub BackgroundPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundPanel.Click

        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)

    End Sub

    ''' <summary>
    ''' The free-text fields resize the layout for the soft input panel while they have focus and
    ''' collapse it when they lose focus.
    ''' </summary>
    Private Sub Input_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SampleRemarkTextBox.GotFocus, SampleNameTextBox.GotFocus, PackingTextBox.GotFocus

        DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)

    End Sub

    Private Sub Input_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SampleRemarkTextBox.LostFocus, SampleNameTextBox.LostFocus, PackingTextBox.LostFocus

        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)

    End Sub

    ''' <summary>
    ''' Typing a new name or size clears the list selection and resets the remark caption, so it no
    ''' longer names a selected sample.
    ''' </summary>
    Private Sub SampleInput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SampleNameTextBox.TextChanged, SampleSizeDecimalTextBox.TextChanged, SampleSizeTextBox.TextChanged

        SampleRemarkLabel.Text = [Shared].StringDecoder.Decode(490695657)
        SampleListBox.SelectedIndex = -1

    End Sub

    Private Sub LocalInputPanel_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocalInputPanel.EnabledChanged

        ' The flag is cleared around each Enabled assignment, so the nested EnabledChanged that
        ' the assignment raises takes the plain branch below rather than this one.
        If SharedState.blnLocalSIPChanged Then

            If LocalInputPanel.Enabled Then

                SharedState.blnLocalSIPChanged = False
                LocalInputPanel.Enabled = False
                DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
                SharedState.blnLocalSIPChanged = True

            ElseIf Not LocalInputPanel.Enabled Then

                SharedState.blnLocalSIPChanged = False
                LocalInputPanel.Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
                SharedState.blnLocalSIPChanged = True

            End If

        Else

            If LocalInputPanel.Enabled Then

                DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)

            Else

                DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Closing calls this so that PackingTextBox loses focus and commits its typed value before
    ''' validation.
    ''' </summary>
    Private Sub FocusSizeIfPackingFocused()

        If PackingTextBox.Focused Then

            SampleSizeTextBox.Focus()

        End If

    End Sub

#End Region

End Class
End Namespace

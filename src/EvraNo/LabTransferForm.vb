Imports [Shared]

Namespace EvraNo
Partial Public Class LabTransferForm
    ''' <summary>
    ''' Public context fields are read from Load onwards. curDrillingLevel supplies the trench and
    ''' header numbers. curDrilling's HandheldEditLock decides both whether the inputs are enabled
    ''' and whether SaveToDataset stores anything. curProject is used only for the barcode lookup
    ''' done before a delete.
    ''' </summary>
    Public curProject As B2B6DataProject
    Public curDrilling As New B2B6DataProjectSIKB2000Drilling
    Public curDrillingLevel As New B2B6DataProjectSIKB2000DrillingDrillingLevel
    ''' <summary>
    ''' Filters which samples LoadBarcodes shows, by comparing it with each sample's Samplename. It
    ''' is also stamped onto every sample that SaveToDataset stores, so samples of other names in
    ''' the same trench stay hidden on this screen.
    ''' </summary>
    Public strSampleName As String

    ''' <summary>
    ''' Starts as a fresh instance. Load hangs it on the level when the level has no trench, then
    ''' LoadCurBarcodeSample() replaces it with the level's trench. After Load it is therefore
    ''' always the same object as curDrillingLevel.TestTrench.
    ''' </summary>
    Private curTestTrench As New B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrench
    ''' <summary>
    ''' Working sample that the move menu items and SaveToDataset change. It is replaced by a
    ''' barcode lookup or by a newly added sample, and keeps its previous value when a lookup finds
    ''' nothing.
    ''' </summary>
    Private curBarcodeSample As New B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample

    ''' <summary>
    ''' Order matters here. SetLabels resets the controls, and LoadControls binds the lab list with
    ''' the combo handler suppressed. The trench must be attached and adopted before
    ''' ShowDrillingLevel, because LoadBarcodes reads curTestTrench.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        'load controls
        SetLabels()
        LoadControls()
        DrillingHelpers.ToggleBarcodeChecksum(ToggleCheckDigitMenuItem, False)
        ' Attaching this instance guarantees the following LoadCurBarcodeSample never adopts
        ' Nothing. The loops over curTestTrench elsewhere therefore always have a trench object to
        ' read.
        If curDrillingLevel.TestTrench Is Nothing Then
            curDrillingLevel.TestTrench = curTestTrench
        End If
        LoadCurBarcodeSample()
        ShowDrillingLevel()
        BarcodeTextBox.Focus()
        Cursor.Current = Cursors.Default
        Me.Menu = MainMenu1
        Me.Menu = MainMenu1
    End Sub

    Private Function GetMonsterName(ByVal strPreviousFormName As String) As String
        Dim strMainLabel As String = ""
        If strPreviousFormName = "" Then
            strMainLabel = ""
        End If
        If strPreviousFormName = "" Then
            strMainLabel = ""
        End If
        If strPreviousFormName = "" Then
            strMainLabel = ""
        End If
        Me.Menu = MainMenu1
        Return strMainLabel
    End Function

    ''' <summary>
    ''' LeaveLabTextBox runs first so that a lab name still being typed is committed by
    ''' LabTextBox_LostFocus before validation. The close is then cancelled if a scanned barcode has
    ''' not yet been stored.
    ''' </summary>
    Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        LeaveLabTextBox()
        If ValidFrmClosing() = True Then
            Me.Close()
        Else
            e.Cancel = True
        End If
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' blnComboBoxChanged is cleared for the whole save. LoadBarcodes writes LabComboBox.Text, and
    ''' that must not trigger the combo handler, which would swap in the text box or write the
    ''' registry. The flag is restored at the end. An empty barcode box does nothing.
    ''' </summary>
    Private Sub SendToLabButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToLabButton.Click
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
        SharedState.blnComboBoxChanged = False
        If BarcodeTextBox.Text <> "" Then
            ' A lab counts as chosen when whichever of the two lab controls is visible holds text.
            ' Otherwise the user is warned and sent to the combo.
            If (LabComboBox.Visible = True And LabComboBox.Text <> "") Or (LabTextBox.Visible = True And LabTextBox.Text <> "") Then
                Cursor.Current = Cursors.WaitCursor
                SaveToDataset(LabComboBox.Text)
                BarcodeTextBox.Text = ""
                LoadBarcodes()
                BarcodeTextBox.Focus()
                Cursor.Current = Cursors.Default
            Else
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                LabComboBox.Focus()
            End If
        End If
        SharedState.blnComboBoxChanged = True
        Me.Menu = MainMenu1
    End Sub

    Private Sub ToggleCheckDigitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleCheckDigitMenuItem.Click
        DrillingHelpers.ToggleBarcodeChecksum(ToggleCheckDigitMenuItem, True)
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' Same flow as sending to the lab, but with no lab name. SaveToDataset then leaves
    ''' TransportedToLab untouched for a new sample, so LoadBarcodes lists it under the saved
    ''' barcodes.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Cursor.Current = Cursors.WaitCursor
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
        SharedState.blnComboBoxChanged = False
        If BarcodeTextBox.Text <> "" Then
            SaveToDataset("")
            BarcodeTextBox.Text = ""
            LoadBarcodes()
            BarcodeTextBox.Focus()
        End If
        SharedState.blnComboBoxChanged = True
        BarcodeTextBox.Focus()
        Cursor.Current = Cursors.Default
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' Acts only while blnComboBoxChanged is True; code that changes DataSource or Text on purpose
    ''' clears the flag first. Choosing the blank entry swaps the combo for LabTextBox at the same
    ''' spot so that a new lab can be typed. The text box takes over the combo's tab index, and the
    ''' combo is parked at 1000. Any other choice is remembered in SharedState.strLab and the
    ''' registry.
    ''' </summary>
    Private Sub LabComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabComboBox.SelectedIndexChanged
        If SharedState.blnComboBoxChanged Then
            Cursor.Current = Cursors.WaitCursor
            If LabComboBox.Text = "" Then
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
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' blnListBoxChanged is False while the GotFocus handlers clear the other list's selection,
    ''' which suppresses this update. Every sample is checked, so with duplicate barcodes the combo
    ''' shows the lab of the last match.
    ''' </summary>
    Private Sub LabBarcodeList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeList.SelectedIndexChanged
        Dim Sample As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample
        If SharedState.blnListBoxChanged = True AndAlso LabBarcodeList.SelectedItem IsNot Nothing Then
            For Each Sample In curTestTrench.BarcodeSamples
                If Sample.Barcode = LabBarcodeList.SelectedItem.ToString Then
                    LabComboBox.Text = Sample.TransportedToLab
                End If
            Next
        End If
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' Clearing TransportedToLab is what moves the sample, because LoadBarcodes puts samples
    ''' without a lab into the saved list. The sample is then reselected there. If no sample
    ''' matches, curBarcodeSample keeps whatever it held before.
    ''' </summary>
    Private Sub MoveBarcodeToSavedMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveBarcodeToSavedMenuItem.Click
        If LabBarcodeList.Text = "" Then
            MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            Dim strSelectedBarcode As String = ""
            If LabBarcodeList.Text <> "" Then
                strSelectedBarcode = LabBarcodeList.Text
            End If
            LoadCurBarcodeSample(strSelectedBarcode)
            curBarcodeSample.TransportedToLab = Nothing
            ShowDrillingLevel()
            SavedBarcodeList.SelectedItem = curBarcodeSample.Barcode
        End If
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' Moving a sample into the lab list requires a lab in the combo. That lab is written to the
    ''' selected sample, and the sample is reselected in the lab list after the reload.
    ''' </summary>
    Private Sub MoveBarcodeToLabMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveBarcodeToLabMenuItem.Click
        If SavedBarcodeList.Text = "" Then
            MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            Dim strSelectedBarcode As String = ""
            If SavedBarcodeList.Text <> "" Then
                strSelectedBarcode = SavedBarcodeList.Text
            End If
            LoadCurBarcodeSample(strSelectedBarcode)
            If LabComboBox.Text = "" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                LabComboBox.Focus()
            Else
                curBarcodeSample.TransportedToLab = LabComboBox.Text
                ShowDrillingLevel()
                LabBarcodeList.SelectedItem = curBarcodeSample.Barcode
            End If
        End If
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' When both lists show text, the saved list wins because it is read second; normally only one
    ''' list holds a selection. dblAnswer defaults to Yes, so the user is asked only when
    ''' ProjectContainsBarcode reports the barcode. The wait cursor is dropped while the question is
    ''' open.
    ''' </summary>
    Private Sub DeleteSelectedBarcodeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSelectedBarcodeMenuItem.Click
        Dim dblAnswer As Double
        Dim strSelectedBarcode As String
        Dim Sample As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample
        Cursor.Current = Cursors.WaitCursor
        If LabBarcodeList.Text = "" And SavedBarcodeList.Text = "" Then
            MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            strSelectedBarcode = ""
            If LabBarcodeList.Text <> "" Then
                strSelectedBarcode = LabBarcodeList.Text
            End If
            If SavedBarcodeList.Text <> "" Then
                strSelectedBarcode = SavedBarcodeList.Text
            End If
            dblAnswer = MsgBoxResult.Yes
            If DrillingHelpers.ProjectContainsBarcode(strSelectedBarcode, curProject) Then
                Cursor.Current = Cursors.Default
                dblAnswer = DrillingHelpers.CloseMessagePanel(Me, "", "", SharedState.strDialogTitle)
                Cursor.Current = Cursors.WaitCursor
            End If
            If dblAnswer = MsgBoxResult.Yes Then
                ' Leaves the loop right after the first match. Only one sample with that barcode
                ' is removed, and enumeration does not continue over the changed collection.
                For Each Sample In curTestTrench.BarcodeSamples
                    If Sample.Barcode = strSelectedBarcode Then
                        curTestTrench.DeleteBarcodeSample(Sample, True)
                        Exit For
                    End If
                Next
            End If
        End If
        ' Reloads the lists on every path, including when nothing was selected or the delete was
        ' declined.
        LoadBarcodes()
        Cursor.Current = Cursors.Default
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' Does the same lookup as LabBarcodeList_SelectedIndexChanged but without the
    ''' blnListBoxChanged guard. Non-empty Text implies a selected item, so SelectedItem is not read
    ''' as Nothing.
    ''' </summary>
    Private Sub LabBarcodeList_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeList.SelectedValueChanged
        Dim Sample As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample
        For Each Sample In curTestTrench.BarcodeSamples
            If LabBarcodeList.Text <> "" Then
                If Sample.Barcode = LabBarcodeList.SelectedItem.ToString Then
                    LabComboBox.Text = Sample.TransportedToLab
                End If
            End If
        Next
        Me.Menu = MainMenu1
    End Sub

    Private Sub SaveFileMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveFileMenuItem.Click
        ' Saving is delegated to the project form's save handler, so this screen has no file logic
        ' of its own.
        My.Forms.MainForm2.cmdSave_Click(sender, e)
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' Commits a typed lab and swaps back to the combo. blnComboBoxChanged stays False throughout,
    ''' because rebinding DataSource and setting Text would otherwise re-enter
    ''' LabComboBox_SelectedIndexChanged and reopen the text box.
    ''' </summary>
    Private Sub LabTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabTextBox.LostFocus
        SharedState.blnComboBoxChanged = False
        If LabTextBox.Text <> "" Then
            LabTextBox.Text = LabTextBox.Text.Trim
            AddLabToDataset()
            DrillingHelpers.SaveLabToRegistry(LabTextBox.Text)
        End If
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
        LabTextBox.Visible = False
        LabTextBox.Enabled = False
        LabTextBox.TabIndex = 1000
        LabComboBox.Visible = True
        LabComboBox.TabIndex = 6
        ' Must be rebound. AddLabToDataset grows strLabArray with ReDim Preserve, which creates a
        ' new array, so the old binding would not show the added lab.
        LabComboBox.DataSource = SharedState.strLabArray
        LabComboBox.Text = LabTextBox.Text
        LabTextBox.Text = ""
        SharedState.blnComboBoxChanged = True
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' Keeps at most one list selected. The move and delete handlers rely on the other list's Text
    ''' being empty. blnListBoxChanged is off while clearing, so the lab combo is not rewritten.
    ''' </summary>
    Private Sub LabBarcodeList_ClearSavedSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeList.GotFocus
        SharedState.blnListBoxChanged = False
        SavedBarcodeList.SelectedItem = Nothing
        SharedState.blnListBoxChanged = True
        Me.Menu = MainMenu1
    End Sub

    Private Sub SavedBarcodeList_ClearLabSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles SavedBarcodeList.GotFocus
        SharedState.blnListBoxChanged = False
        LabBarcodeList.SelectedItem = Nothing
        SharedState.blnListBoxChanged = True
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' Clears the header and input fields and leaves the combo showing with the text box hidden.
    ''' ShowDrillingLevel fills the header afterwards.
    ''' </summary>
    Private Sub SetLabels()
        BoreholeNumberLabel.Text = ""
        LevelNumberLabel.Text = ""
        DepthRangeLabel.Text = ""
        If strSampleName = "" Then
            Me.Text = ""
        End If
        If strSampleName = "" Then
            Me.Text = ""
        End If
        If strSampleName = "" Then
            Me.Text = ""
        End If
        TestTrenchTypeLabel.Text = GetMonsterName(strSampleName)
        BarcodeTextBox.Text = ""
        LabTextBox.Text = ""
        LabTextBox.Visible = False
        LabComboBox.Text = ""
        LabComboBox.Visible = True
    End Sub

    ''' <summary>
    ''' Binds the lab list and restores the last used lab with the combo handler suppressed, so
    ''' nothing is written to the registry during startup.
    ''' </summary>
    Private Sub LoadControls()
        SharedState.blnComboBoxChanged = False
        LabComboBox.DataSource = SharedState.strLabArray
        If SharedState.strLab <> "" Then
            LabComboBox.Text = SharedState.strLab
        End If
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Refreshes the header and both lists. An empty HandheldEditLock disables every input on the
    ''' panel, matching the check that makes SaveToDataset store nothing.
    ''' </summary>
    Private Sub ShowDrillingLevel()
        BoreholeNumberLabel.Text = curDrilling.ID.ToString
        LevelNumberLabel.Text = curDrillingLevel.ID.ToString
        DepthRangeLabel.Text = curDrillingLevel.DepthTop.ToString & "" & curDrillingLevel.DepthBottom.ToString
        LoadBarcodes()
        If curDrilling.HandheldEditLock = "" Then
            DrillingHelpers.DisableInputControls(BackgroundPanel)
        Else
            DrillingHelpers.EnableInputControls(BackgroundPanel)
        End If
    End Sub

    'Fill the listboxes.
    Private Sub LoadBarcodes()
        LabBarcodeList.Items.Clear()
        SavedBarcodeList.Items.Clear()
        If Not curTestTrench.BarcodeSamples Is Nothing Then
            Dim curSample As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample
            ' Lab samples go to the left list and the rest to the right, for this sample name
            ' only. Each lab sample overwrites SharedState.strLab and the combo text. Example: A
            ' (lab X), B (no lab), C (lab Y) gives lab list A, C, saved list B, and the combo
            ' showing Y.
            For Each curSample In curTestTrench.BarcodeSamples
                If curSample.Samplename = strSampleName Then
                    If curSample.TransportedToLab <> "" Then
                        LabBarcodeList.Items.Add(curSample.Barcode)
                        SharedState.strLab = curSample.TransportedToLab
                        LabComboBox.Text = SharedState.strLab
                    Else
                        SavedBarcodeList.Items.Add(curSample.Barcode)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Re-points curTestTrench at the level's trench, so later reads and writes act on the level's
    ''' own data.
    ''' </summary>
    Private Overloads Sub LoadCurBarcodeSample()
        curTestTrench = curDrillingLevel.TestTrench
    End Sub

    'Fill the currently selected barcodeSample
    Private Overloads Sub LoadCurBarcodeSample(ByVal strBarcode As String)
        Dim curSample As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample
        For Each curSample In curTestTrench.BarcodeSamples
            If curSample.Barcode = strBarcode Then
                curBarcodeSample = curSample
                Exit For
            End If
        Next
    End Sub

    Private Sub SaveToDataset(ByVal strLabName As String)
        ' Nothing is stored unless the drilling carries a HandheldEditLock. An invalid point code
        ' only shows a warning.
        If curDrilling.HandheldEditLock <> "" Then
            If DrillingHelpers.IsValidPointCode(BarcodeTextBox.Text) Then
                If Not curTestTrench.BarcodeSamples Is Nothing Then
                    Dim NewBarcodeSample As New B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample
                    ' A new ID is one above the highest existing ID, not above the count. For
                    ' example, IDs 1, 2 and 5 give 6.
                    NewBarcodeSample.ID = curTestTrench.BarcodeSamples.Max(Function(pBS) pBS.ID) + 1
                    curTestTrench.AddBarcodeSample(NewBarcodeSample, False)
                    curBarcodeSample = NewBarcodeSample
                Else
                    curBarcodeSample.ID = 1
                    curTestTrench.AddBarcodeSample(curBarcodeSample, False)
                End If
                ' Each field is compared before it is written, so MarkDataChanged fires only on a
                ' real change.
                If curBarcodeSample.Samplename <> strSampleName Then
                    curBarcodeSample.Samplename = strSampleName
                    DrillingHelpers.MarkDataChanged()
                End If
                If curBarcodeSample.Matrix <> CreateBarcode() Then
                    curBarcodeSample.Matrix = CreateBarcode()
                End If
                If curBarcodeSample.Barcode <> BarcodeTextBox.Text Then
                    curBarcodeSample.Barcode = BarcodeTextBox.Text
                    DrillingHelpers.MarkDataChanged()
                End If
                ' A timestamp is set only when the stored value does not parse, so re-saving an
                ' existing sample keeps its original time.
                If DrillingHelpers.ParseDateSafe(curBarcodeSample.DateTime) = DateTime.MinValue Then
                    curBarcodeSample.DateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                End If
                ' Sampler 1 comes from row 1 of strMonsternemersArray and is filled only when
                ' still empty. Sampler 2 comes from row 2, only when it is empty and slot (11, 1)
                ' is empty.
                If curBarcodeSample.Sampletaker1 = "" Then
                    curBarcodeSample.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                    curBarcodeSample.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                    curBarcodeSample.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
                End If
                If curBarcodeSample.Sampletaker2 = "" And SharedState.strMonsternemersArray(11, 1) = "" Then
                    curBarcodeSample.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                    curBarcodeSample.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                    curBarcodeSample.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
                End If
                ' An empty lab name keeps the existing TransportedToLab, which is how SaveButton
                ' stores a barcode on site.
                If strLabName <> "" Then
                    curBarcodeSample.TransportedToLab = strLabName
                End If
            Else
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False, warns and refocuses the barcode box when it still holds text. frm_Closing
    ''' uses this to cancel the close.
    ''' </summary>
    Private Function ValidFrmClosing() As Boolean
        ValidFrmClosing = True
        If ValidFrmClosing = True Then
            If BarcodeTextBox.Text <> "" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                ValidFrmClosing = False
                BarcodeTextBox.Focus()
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds the typed lab only when no combo item matches it. The lab is appended to
    ''' strAdditionalLabsArray, creating a one-element array when that is Nothing, and the array is
    ''' published to myB2B6Data. strLabArray must already exist, since UBound is taken on it.
    ''' </summary>
    Private Sub AddLabToDataset()
        If LabTextBox.Visible And LabTextBox.Text <> "" Then
            Dim blnLabFound As Boolean = False
            For Each objItem As Object In LabComboBox.Items
                If objItem.ToString = LabTextBox.Text Then blnLabFound = True
            Next
            If Not blnLabFound Then
                If SharedState.strAdditionalLabsArray Is Nothing Then
                    ReDim SharedState.strAdditionalLabsArray(0)
                Else
                    ReDim Preserve SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray) + 1)
                End If
                SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray)) = LabTextBox.Text
                SharedState.myB2B6Data.AdditionalLabs = SharedState.strAdditionalLabsArray
                ' Grows strLabArray by one and writes the new lab over the old last slot, keeping
                ' the blank entry last. For example, A, B, blank becomes A, B, New, blank.
                ReDim Preserve SharedState.strLabArray(UBound(SharedState.strLabArray) + 1)
                SharedState.strLabArray(UBound(SharedState.strLabArray) - 1) = LabTextBox.Text
                SharedState.strLabArray(UBound(SharedState.strLabArray)) = ""
            End If
        End If
    End Sub

    Private Function CreateBarcode() As String
        Dim strMatrix As String = ""
        If strSampleName = "" Then
            strMatrix = ""
        End If
        If strSampleName = "" Then
            strMatrix = ""
        End If
        If strSampleName = "" Then
            strMatrix = ""
        End If
        Return strMatrix
    End Function

    ''' <summary>
    ''' Moving focus away makes LabTextBox_LostFocus run and commit the typed lab.
    ''' </summary>
    Private Sub LeaveLabTextBox()
        If LabTextBox.Focused Then
            BarcodeTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The input panel is collapsed whenever a control that needs no typing gets focus.
    ''' </summary>
    Private Sub BackgroundPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub BarcodeTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarcodeTextBox.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub SendToLabButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendToLabButton.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub SaveButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub LabBarcodeList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeList.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub SavedBarcodeList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SavedBarcodeList.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    ''' <summary>
    ''' The only control that opens the input panel layout, because a new lab name is typed here.
    ''' </summary>
    Private Sub LabTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
    End Sub

    Private Sub LabComboBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabComboBox.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so the form sees arrow keys first. The Navigate helper moves focus within
    ''' the panel, and its result decides whether the key is consumed.
    ''' </summary>
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            Dim strNavigator As New Navigate
            If e.KeyCode = Keys.Up Then
                e.Handled = strNavigator.Up(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = strNavigator.Down(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = strNavigator.Right(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = strNavigator.Left(BackgroundPanel)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keys go to the checksum helper only while the barcode box has focus and the scan timer is
    ''' running, that is, between a text change and the next tick.
    ''' </summary>
    Private Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If BarcodeScanTimer.Enabled Then
            If BarcodeTextBox.Focused Then
                DrillingHelpers.HandleChecksumKeyPress(BarcodeTextBox, e)
            End If
        End If
    End Sub

    Private Sub BarcodeTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarcodeTextBox.TextChanged
        ' Any edit of the barcode box opens the timer window that frm_KeyPress checks.
        BarcodeScanTimer.Enabled = True
    End Sub

    Private Sub BarcodeScanTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarcodeScanTimer.Tick
        ' The window closes at the first tick.
        BarcodeScanTimer.Enabled = False
    End Sub

End Class
End Namespace

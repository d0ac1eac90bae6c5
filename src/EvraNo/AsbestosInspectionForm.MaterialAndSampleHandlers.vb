Imports [Shared]

Namespace EvraNo
Partial Public Class AsbestosInspectionForm
    Inherits System.Windows.Forms.Form

    Private Sub OnMaterialSaveClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim dblResult As Double

        ' blnComboBoxChanged stays False while the lists are reloaded, so handlers it guards, such
        ' as OnSpaceSelectionChanged and OnCheckBoxChanged, ignore the programmatic changes; it is
        ' set back to True at the end on every path.
        blnComboBoxChanged = False

        If ValidateInputs() Then

            blnTextBoxChanged = False

            dblResult = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder.GetString(1261223624), [Shared].StringDecoder2.DecodeString(490695103), strDialogTitle)

            ' Results 2 and 7 leave the data untouched. Only 6 goes on to remove the material. Any
            ' other value skips both branches, but blnTextBoxChanged is still restored.
            If Not (dblResult = DialogResult.Cancel Or dblResult = DialogResult.No) Then

                If dblResult = DialogResult.Yes Then

                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ' The last remaining material is not deleted; the array is cleared and a
                    ' single placeholder with ID 1 is added, so a space always keeps one material
                    ' entry after this handler.
                    If _currentSpace.Materials.Length = 1 Then

                        _selectedMaterial = New B2B6DataProjectSC540AsbestosInspectionSpaceMaterial
                        _currentSpace.Materials = Nothing
                        _selectedMaterial.ID = 1
                        _selectedMaterial.MaterialName = "New material"
                        _isEditing = False

                        _currentSpace.AddMaterial(_selectedMaterial, False)

                    Else

                        _currentSpace.DeleteMaterial(_selectedMaterial, True)

                        ' After a deletion, AssignMaterialIds renumbers the remaining materials,
                        ' so IDs shown in the combo can shift; the selection is therefore rebuilt
                        ' from the combo text below.
                        DrillingHelpers.AssignMaterialIds(_currentSpace)

                    End If

                    SetCaptions()
                    LoadMaterials(0)

                    ' CInt needs the combo to show a numeric ID once LoadMaterials(0) has run;
                    ' non-numeric text raises InvalidCastException.
                    _selectedMaterial = DrillingHelpers.FindMaterialById(CInt(MateriaalIdComboBox.Text), _currentSpace)
                    RefreshDisplay(-1)
                    _barcodeCount = MateriaalIdComboBox.SelectedIndex

                    If MaterialDetailsListBox.Items.Count > 0 Then
                        MaterialDetailsListBox.SelectedIndex = 0
                    End If

                End If

            End If

            blnTextBoxChanged = True

        End If

        blnComboBoxChanged = True
        ' The cursor and menu reset runs even when validation fails or the dialog is declined.
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Menu = _mainMenu

    End Sub

    Private Sub ApplyMaterialName()

        ' DrillingHelpers.MarkDataChanged is only called when the text really differs, so leaving
        ' a name unchanged does not flag the data as modified.
        If _selectedMaterial.MaterialName <> Tab2MateriaalNaamTextBox.Text Then

            _selectedMaterial.MaterialName = Tab2MateriaalNaamTextBox.Text

            DrillingHelpers.MarkDataChanged()

        End If

    End Sub

    Private Sub OnSpaceSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpaceDetailComboBox.SelectedIndexChanged

        ' Only user changes reload the type options; handlers that repopulate combos clear
        ' blnComboBoxChanged first.
        If blnComboBoxChanged Then

            LoadTypeOptions(SpaceDetailComboBox.Text)

        End If

    End Sub

    Private Sub CommitMaterialFields(ByVal sender As Object, ByVal e As System.EventArgs) Handles MiscItemActionButton.Click

        Dim intCount As Integer

        ' Both flags are lowered for the whole commit, because the code below rewrites
        ' DiversenComboBox.Text and repopulates lists.
        blnListBoxChanged = False
        blnComboBoxChanged = False

        If ValidateChoice(DiversenComboBox.Text) Then

            ' A space without materials gets a fresh material before any field is written. If
            ' GetMaxMaterialId returns 3, the new ID is 4 and Material reads "Material 4". When
            ' materials exist, the current _selectedMaterial is written as is.
            If _currentSpace.Materials Is Nothing Then

                _selectedMaterial = New B2B6DataProjectSC540AsbestosInspectionSpaceMaterial

                intCount = DrillingHelpers.GetMaxMaterialId(_currentSpace) + 1

                _selectedMaterial.ID = intCount
                _selectedMaterial.Material = "Material " & intCount

                _currentSpace.AddMaterial(_selectedMaterial, True)

            End If

            ' Each test compares the category chosen in DiversenComboBox, so one commit writes
            ' only the property for that category.
            If DiversenComboBox.Text = [Shared].StringDecoder3.DecodeString(490695441) Then
                _selectedMaterial.SpaceDetail = SpaceDetailComboBox.Text
            End If

            If DiversenComboBox.Text = [Shared].StringDecoder3.DecodeString(490695440) Then
                _selectedMaterial.Material = MaterialComboBox.Text
            End If

            If DiversenComboBox.Text = [Shared].StringDecoder3.DecodeString(490695443) Then
                _selectedMaterial.Binding = BindingComboBox.Text
            End If

            If DiversenComboBox.Text = [Shared].StringDecoder3.DecodeString(490695442) Then
                _selectedMaterial.Attached = TypeBox.Text
            End If

            If DiversenComboBox.Text = [Shared].StringDecoder3.DecodeString(490695469) Then
                _selectedMaterial.Condition = ConditieComboBox.Text
            End If

            If DiversenComboBox.Text = [Shared].StringDecoder3.DecodeString(490695468) Then
                _selectedMaterial.Quantity = QuantityTextBox.Text
            End If

            ' Both Quantity and QuanityUnit are written for the same category, so one commit
            ' stores the amount and its unit together.
            If DiversenComboBox.Text = [Shared].StringDecoder3.DecodeString(490695468) Then
                _selectedMaterial.QuanityUnit = QuantityUnitComboBox.Text
            End If

            If DiversenComboBox.Text = [Shared].StringDecoder3.DecodeString(490695471) Then
                _selectedMaterial.MeasurementMethod = MeetmethodeComboBox.Text
            End If

            If DiversenComboBox.Text = [Shared].StringDecoder3.DecodeString(490695470) Then
                _selectedMaterial.Remark = ToelichtingTextBox.Text
            End If

            ' The field list is rebuilt from the updated material before the category advances, so
            ' the new value is shown at once.
            ListMaterialFields(_selectedMaterial)

            ' These replacements run in sequence, not as ElseIf. If one assignment yields text
            ' that a later test matches, that later replacement also fires in the same pass.
            If DiversenComboBox.Text = Global.Resources.StringDecoder.GetString(1261223627) Then
                DiversenComboBox.Text = [Shared].StringDecoder.Decode(490694665)
            End If

            If DiversenComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223661) Then
                DiversenComboBox.Text = [Shared].StringDecryptor.DecodeString(1261223477)
            End If

            If DiversenComboBox.Text = [Shared].StringDecoder.Decode(490695442) Then
                DiversenComboBox.Text = Global.Resources.StringDecoder.GetString(1261223626)
            End If

            If DiversenComboBox.Text = [Shared].StringDecryptor.DecodeString(1261223476) Then
                DiversenComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223660)
            End If

            If DiversenComboBox.Text = Global.Resources.StringDecoder.GetString(1261223637) Then
                DiversenComboBox.Text = [Shared].StringDecoder.Decode(490695469)
            End If

            If DiversenComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223663) Then
                DiversenComboBox.Text = [Shared].StringDecryptor.DecodeString(1261223479)
            End If

            If DiversenComboBox.Text = [Shared].StringDecoder.Decode(490695468) Then
                DiversenComboBox.Text = Global.Resources.StringDecoder.GetString(1261223636)
            End If

            If DiversenComboBox.Text = [Shared].StringDecryptor.DecodeString(1261223478) Then
                DiversenComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223662)
            End If

            ' The fields are loaded again for whatever category text the replacements left behind.
            LoadMaterialFields()

        End If

        blnComboBoxChanged = True
        blnListBoxChanged = True

    End Sub

    Private Sub OnCheckBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiversenComboBox.SelectedIndexChanged

        ' The blnComboBoxChanged guard makes the handler ignore changes made while another handler
        ' is rebuilding the controls.
        If blnComboBoxChanged Then

            blnCheckBoxChanged = False

            ' For one category the visibility is fixed to a constant layout instead of reloading
            ' the material fields.
            If DiversenComboBox.Text = [Shared].StringDecoder.Decode(490694665) Then

                ApplyFieldVisibility([Shared].StringDecoder3.DecodeString(490694876))

            Else

                LoadMaterialFields()

            End If

            blnCheckBoxChanged = True

        End If

    End Sub

    Private Sub LoadMaterialFields()

        ListMaterialFields(_selectedMaterial)

        ' ApplyFieldVisibility is driven by the category text, so the input controls shown always
        ' match the current DiversenComboBox selection.
        ApplyFieldVisibility(DiversenComboBox.Text)

        If DiversenComboBox.Text = Global.Resources.StringDecoder3.GetString(1261223624) Then

            ' For this category the type options are taken from the material's stored SpaceDetail,
            ' not from the combo as in OnSpaceSelectionChanged.
            LoadTypeOptions(_selectedMaterial.SpaceDetail)

        End If

        If DiversenComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223657) Then

            ' For this category focus goes to the remark box and it is filled from the stored
            ' Remark, so the user edits the saved text.
            ToelichtingTextBox.Focus()
            ToelichtingTextBox.Text = _selectedMaterial.Remark

        End If

    End Sub

    Private Sub OnNewRecordToggled(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab2ToonMateriaalDetailsCheckBox.CheckStateChanged

        ' When checked, the selected material's fields are listed. When unchecked, all materials
        ' of the space are listed again, passing -1 to LoadSpaceMaterials, and the caption is
        ' switched to match the state.
        If Tab2ToonMateriaalDetailsCheckBox.Checked Then

            Tab2ToonMateriaalDetailsCheckBox.Text = Global.Resources.CharTable.Decrypt(1261223639)
            ListMaterialFields(_selectedMaterial)

        Else

            LoadSpaceMaterials(_currentSpace, -1)
            Tab2ToonMateriaalDetailsCheckBox.Text = Global.Resources.StringDecoder.GetString(1261223639)

        End If

    End Sub

    Private Sub OnResetClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveMiscItemButton.Click

        DiversenComboBox.Text = [Shared].StringDecoder2.DecodeString(490695648)
        ' The field labels are cleared after the category is reset, and focus is returned so the
        ' user can pick a category again.
        ClearFieldLabels()
        DiversenComboBox.Focus()

    End Sub

    Private Sub OnTransportClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendToLabButton.Click

        blnComboBoxChanged = False

        ' A material must be selected in SpaceMaterialsListBox first; its entry text is later parsed
        ' into the material ID.
        If SpaceMaterialsListBox.Text = Global.Resources.CharTable.Decrypt(1261222980) Then

            MsgBox("Bitte wählen Sie ein Material aus", MsgBoxStyle.Exclamation, strDialogTitle)

        ElseIf BarcodeTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Then

            ' A sample number only counts if its control is Visible and not empty-equivalent;
            ' And/Or are not short-circuiting, so both sides are always evaluated.
            If (LabComboBox.Visible And Not (LabComboBox.Text = Global.Resources.CharTable.Decrypt(1261222980))) Or _
               (LabTextBox.Visible And Not (LabTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980))) Then

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' The material is looked up again from the list entry rather than trusted from
                ' _selectedMaterial, so the sample is attached to the material actually shown in
                ' the list.
                _selectedMaterial = DrillingHelpers.FindMaterialById(ParseSampleNumber(SpaceMaterialsListBox.Text), _currentSpace)

                SaveBarcodeSample(If(LabComboBox.Visible And Not (LabComboBox.Text = Global.Resources.CharTable.Decrypt(1261222980)), LabComboBox.Text, LabTextBox.Text), _selectedMaterial)
                ' The input box is cleared and the barcode lists refilled so the saved sample
                ' shows up, and focus returns for the next entry.
                BarcodeTextBox.Text = [Shared].StringDecoder.Decode(490695054)

                FillBarcodeLists(_selectedMaterial, [Shared].StringDecryptor.DecodeString(1261223473))

                BarcodeTextBox.Focus()
                System.Windows.Forms.Cursor.Current = Cursors.Default

            Else

                MsgBox("Es wurde keine Probennummer vergeben." & vbCrLf & _
                "Bitte vergeben Sie eine Probennummer und klicken dann auf Speichern.", _
                MsgBoxStyle.Exclamation, strDialogTitle)
                LabComboBox.Focus()

            End If

        End If

        blnComboBoxChanged = True

    End Sub

    Private Sub OnSaveSampleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveSampleButton.Click

        blnComboBoxChanged = False
        blnListBoxChanged = False

        If SpaceMaterialsListBox.Text = Global.Resources.StringDecoder.GetString(1261222976) Then

            MsgBox("Bitte wählen Sie ein Material aus", MsgBoxStyle.Exclamation, strDialogTitle)

        ElseIf BarcodeTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            _selectedMaterial = DrillingHelpers.FindMaterialById(ParseSampleNumber(SpaceMaterialsListBox.Text), _currentSpace)

            ' Unlike OnTransportClick, a fixed value is passed instead of the combo text, and
            ' RefreshSpaceList runs so the space overview shows the new sample.
            SaveBarcodeSample(Global.Resources.StringDecoder.GetString(1261222976), _selectedMaterial)
            BarcodeTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)

            RefreshSpaceList()

            FillBarcodeLists(_selectedMaterial, Global.Resources.StringDecoder.GetString(1261223383))

            BarcodeTextBox.Focus()
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End If

        blnListBoxChanged = True
        blnComboBoxChanged = True

    End Sub

    Private Sub OnBarcodeEntered(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim strBarcode As String

        ' A placeholder entry in SavedBarcodesListBox means no sample is chosen, so the handler stops
        ' before any lookup.
        If SavedBarcodesListBox.Text = [Shared].StringDecoder2.DecodeString(490695055) Then
            MsgBox("Es wurde keine Probennummer vergeben." & vbCrLf & _
                   "Bitte vergeben Sie eine Probennummer und klicken dann auf Speichern.", _
                   MsgBoxStyle.Exclamation, strDialogTitle)

            Exit Sub
        End If

        strBarcode = [Shared].StringDecoder3.DecodeString(490695052)

        If SavedBarcodesListBox.Text <> [Shared].StringDecoder.Decode(490695054) Then
            strBarcode = SavedBarcodesListBox.Text
        End If

        ' The lookup uses _selectedMaterial as set by an earlier handler; the barcode is only
        ' searched within that material.
        _selectedSample = FindBarcodeSample(strBarcode, _selectedMaterial)

        If LabComboBox.Text = [Shared].StringDecoder.Decode(490695054) Then

            MsgBox([Shared].StringDecoder2.DecodeString(490695651), MsgBoxStyle.Exclamation, strDialogTitle)
            LabComboBox.Focus()

        Else

            ' The combo text is stored as the sample's TransportedToLab value. The lists are then
            ' refilled and the sample reselected in LabBarcodesListBox by its Barcode.
            _selectedSample.TransportedToLab = LabComboBox.Text
            FillBarcodeLists(_selectedMaterial, Global.Resources.StringDecoder.GetString(1261222976))

            SavedBarcodesListBox.SelectedIndex = -1

            LabBarcodesListBox.Focus()
            LabBarcodesListBox.SelectedItem = _selectedSample.Barcode
            RefreshSpaceList()

        End If

    End Sub

    Private Sub OnCancelSampleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim strBarcode As String

        If LabBarcodesListBox.Text = [Shared].StringDecryptor.DecodeString(1261222979) Then
            MsgBox("Es wurde keine Probennummer vergeben." & vbCrLf & _
            "Bitte vergeben Sie eine Probennummer und klicken dann auf Speichern.", _
            MsgBoxStyle.Exclamation, strDialogTitle)
            Exit Sub
        End If

        strBarcode = [Shared].StringDecoder.Decode(490695054)

        If LabBarcodesListBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
            strBarcode = LabBarcodesListBox.Text
        End If

        ' This reverses OnBarcodeEntered: TransportedToLab is cleared to Nothing, the lists are
        ' refilled and the sample is reselected in SavedBarcodesListBox.
        _selectedSample = FindBarcodeSample(strBarcode, _selectedMaterial)
        _selectedSample.TransportedToLab = Nothing
        FillBarcodeLists(_selectedMaterial, [Shared].StringDecryptor.DecodeString(1261222979))

        LabBarcodesListBox.SelectedIndex = -1
        SavedBarcodesListBox.Focus()
        SavedBarcodesListBox.SelectedItem = _selectedSample.Barcode
        ' RefreshSpaceList runs last so the space overview reflects the changed transport state.
        RefreshSpaceList()

    End Sub

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class AsbestosInspectionForm
    Inherits Form

    ''' <summary>
    ''' Treats a tab change as a guarded move: it validates and saves the tab being left, prepares
    ''' the target tab, and only then commits the switch. If any step fails, the user stays on the
    ''' old tab.
    ''' </summary>
    Private Sub TabSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainTabs.SelectedIndexChanged
        Dim blnRet As Boolean
        Dim intNewTabIndex As Integer

        'auto-save any changes ..
        If SharedState.blnTabIndexChanged Then

            ' The change flags are cleared so that control events raised while lists are refilled
            ' below are ignored by the other handlers. They are set back to True at the end
            ' whether or not the move succeeds.
            SharedState.blnTextBoxChanged = False
            SharedState.blnCheckBoxChanged = False
            SharedState.blnComboBoxChanged = False

            ' The requested index is captured before the tabs are silently switched back to the
            ' active one, so the move only takes effect if every check passes.
            intNewTabIndex = MainTabs.SelectedIndex
            blnRet = True
            DrillingHelpers.SelectTabSilently(MainTabs, _activeTabIndex, False)

            ' Leaving tab 0 requires both validations to pass. Only then is the name saved and the
            ' current space reloaded using the lab code parsed from the ItemList text.
            If _activeTabIndex = 0 Then
                If ValidateFieldsVisibility() Then
                    If ValidateMaterialName() Then
                        SaveInspectionName()
                        _currentSpace = DrillingHelpers.FindSpace(DrillingHelpers.ParseLabCode(ItemList.Text), _currentInspection)
                    Else
                        blnRet = False
                    End If
                Else
                    blnRet = False
                End If
            End If

            ' blnRet carries any earlier failure forward, so once one check fails every later step
            ' is skipped.
            If blnRet AndAlso _activeTabIndex = 1 Then
                If ValidateInputs() Then
                    If ValidateMaterial() Then
                        ApplyMaterialName()
                    Else
                        blnRet = False
                    End If
                Else
                    blnRet = False
                End If
            End If

            If blnRet AndAlso intNewTabIndex = 0 Then
                SelectInspectionItem()
            End If

            ' Entering tab 1 is refused when ItemList shows one particular text. Otherwise, a
            ' space with no materials gets a default material with ID 1, so the ID lookup below
            ' has something to find.
            If blnRet AndAlso intNewTabIndex = 1 Then
                If ItemList.Text = Global.Resources.StringDecoder3.GetString(1261222982) Then
                    MsgBox(StringDecoder2.DecodeString(490695654), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    blnRet = False
                Else
                    If _currentSpace.Materials Is Nothing Then
                        MateriaalIdComboBox.Items.Add(Global.Resources.StringDecoder3.GetString(1261222997))
                        MateriaalIdComboBox.Text = Global.Resources.StringDecoder.GetString(1261223000)

                        _selectedMaterial = New B2B6DataProjectSC540AsbestosInspectionSpaceMaterial
                        _selectedMaterial.ID = 1
                        _selectedMaterial.MaterialName = "Material 1"
                        _isEditing = False

                        'Added Mar 16, 2012 to add default Material 1 to current space
                        _currentSpace.AddMaterial(_selectedMaterial, False)
                    End If

                    ' The space is looked up again from ItemList, so the steps below use the space
                    ' stored in the inspection rather than the earlier reference.
                    _currentSpace = DrillingHelpers.FindSpace(DrillingHelpers.ParseLabCode(ItemList.Text), _currentInspection)

                    If Tab2MateriaalNaamTextBox.Text = StringDecoder3.DecodeString(490695052) Then
                        Tab2MateriaalNaamTextBox.Text = Global.Resources.StringDecoder3.GetString(1261223629)
                    End If

                    LoadMaterials(0)
                    ' The combo text filled by LoadMaterials is read back as a material ID. CInt
                    ' throws if that text is not numeric.
                    _selectedMaterial = DrillingHelpers.FindMaterialById(CInt(MateriaalIdComboBox.Text), _currentSpace)
                    ClearFieldLabels()
                    MaterialDetailsListBox.Items.Clear()
                    Tab2ToonMateriaalDetailsCheckBox.Checked = False
                    ApplyFieldVisibility(Global.Resources.CharTable.Decrypt(1261223626))
                    RefreshDisplay(-1)
                End If
            End If

            ' Entering tab 2 requires a matching space detail. The space list is filled and the
            ' entry whose lab code equals the current space ID is selected. If none matches, index
            ' 0 stays selected.
            If blnRet AndAlso intNewTabIndex = 2 Then
                If DrillingHelpers.HasMatchingSpaceDetail(_currentInspection) Then
                    PopulateSpaceList(_currentInspection)
                    If SpaceMaterialsListBox.Items.Count > 0 Then
                        SpaceMaterialsListBox.SelectedIndex = 0

                        Dim i As Integer
                        For i = 0 To SpaceMaterialsListBox.Items.Count - 1
                            If DrillingHelpers.ParseLabCode(SpaceMaterialsListBox.Items.Item(i).ToString) = _currentSpace.ID Then
                                SpaceMaterialsListBox.SelectedIndex = i
                                Exit For
                            End If
                        Next

                        ' When the space has materials, material 1 feeds the barcode lists;
                        ' otherwise the previously selected material is used.
                        If _currentSpace.Materials IsNot Nothing Then
                            _selectedMaterial = DrillingHelpers.FindMaterialById(1, _currentSpace)
                        End If
                        FillBarcodeLists(_selectedMaterial, StringDecryptor.DecodeString(1261222979))
                    End If
                Else
                    ' On failure the user is warned, a field is shown and given focus, and blnRet
                    ' keeps the old tab.
                    MsgBox(Global.Resources.CharTable.Decrypt(1261223637), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    ApplyFieldVisibility(StringDecoder.Decode(490695443))
                    DiversenComboBox.Text = StringDecoder2.DecodeString(490695649)
                    SpaceDetailComboBox.Focus()
                    blnRet = False
                End If
            End If

            ' Only on success is the real switch made and the menu rebuilt for the new tab.
            ' _activeTabIndex is updated so the next move validates this tab.
            If blnRet Then
                DrillingHelpers.SelectTabSilently(MainTabs, intNewTabIndex, False)
                BuildMenu()
                _activeTabIndex = MainTabs.SelectedIndex
            End If

            SharedState.blnComboBoxChanged = True
            SharedState.blnCheckBoxChanged = True
            SharedState.blnTextBoxChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the selected CategoryBox entry as lab code, " - ", then the NameBox text. For
    ''' example, entry "3 - Old" with name "Hall" becomes "3 - Hall".
    ''' </summary>
    Private Sub RenameInspectionItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameBox.LostFocus
        Dim intCurCBAIIndex As Integer

        ' Nothing is rewritten while the text-change flag is off.
        If SharedState.blnTextBoxChanged = False Then
            Me.Menu = _mainMenu
            Return
        End If

        ' The combo flag is lowered so that removing and inserting items is not taken as a
        ' selection change by LoadInspection.
        SharedState.blnComboBoxChanged = False
        intCurCBAIIndex = Me.CategoryBox.SelectedIndex

        Dim strCurText As String
        strCurText = Me.CategoryBox.Text

        'Remove current text
        Me.CategoryBox.Items.Remove(Me.CategoryBox.Text)

        ' The entry is reinserted at its old index, which keeps the list order and the saved index
        ' valid.
        Me.CategoryBox.Items.Insert(intCurCBAIIndex, DrillingHelpers.ParseLabCode(strCurText) & " - " & Me.NameBox.Text)

        Me.CategoryBox.SelectedIndex = intCurCBAIIndex
        SharedState.blnComboBoxChanged = True
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Saves the name, then opens the details dialog modally with the project, the inspection and
    ''' its ID parsed from CategoryBox. The Using block disposes the dialog after it closes.
    ''' </summary>
    Private Sub OpenInspectionDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click
        If ValidateFieldsVisibility() Then
            If ValidateInput() Then
                SaveInspectionName()
                Using objfrmA11 As New frmA11
                    objfrmA11.curProject = Me.curProject
                    objfrmA11.curAsbestInspection = Me._currentInspection
                    objfrmA11.intcurAsbestinspectionID = DrillingHelpers.ParseLabCode(Me.CategoryBox.Text)
                    objfrmA11.ShowDialog()
                End Using
            End If
        End If
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Saving goes through the main form's save handler, and only after validation and after the
    ''' name is copied into the inspection, so the save includes the latest name.
    ''' </summary>
    Private Sub SaveButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ValidateFieldsVisibility() Then
            If ValidateInput() Then
                SaveInspectionName()
                My.Forms.MainForm2.cmdSave_Click(sender, e)
            End If
        End If
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Runs when the RegionBox choice changes. For one particular entry, the combo is hidden and
    ''' EmailBox takes its place and tab position so a new name can be typed.
    ''' </summary>
    Private Sub ToggleInspectionNameEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegionBox.SelectedIndexChanged
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        If SharedState.blnComboBoxChanged Then
            If Me.RegionBox.Text = StringDecoder.Decode(490695074) Then
                Me.EmailBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
                Me.RegionBox.Visible = False
                Me.EmailBox.TabIndex = Me.RegionBox.TabIndex
                Me.RegionBox.TabIndex = 1000
                Me.EmailBox.Visible = True
            End If

            If Me.RegionBox.Text = Global.Resources.CharTable.Decrypt(1261222980) Then
                Me.EmailBox.Text = StringDecoder2.DecodeString(490695055)
            End If

            ' Focus goes to the panel first, then to whichever field matches the selected entry.
            Me.ContentPanel.Focus()
            If Me.RegionBox.Text = "Create New ..." Then
                Me.EmailBox.Focus()
            Else
                Me.RegionBox.Focus()
            End If

            UpdateSelectedItemLabel()
        End If

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Commits the text typed in EmailBox. If RegionBox lacks it, the text is inserted at index 1,
    ''' just after the first entry, and selected. The combo is then shown again and EmailBox is
    ''' reset.
    ''' </summary>
    Private Sub AddInspectionNameToList(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailBox.LostFocus
        ' The flag is lowered so the selection changes made here do not re-run
        ' ToggleInspectionNameEditor.
        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)

        If Not DrillingHelpers.ComboContainsItem(Me.RegionBox, Me.EmailBox.Text, False) Then
            Me.RegionBox.Items.Insert(1, Me.EmailBox.Text)
            Me.RegionBox.SelectedItem = Me.EmailBox.Text
        End If

        Me.EmailBox.Visible = False
        Me.RegionBox.Visible = True
        Me.RegionBox.TabIndex = Me.EmailBox.TabIndex
        Me.EmailBox.TabIndex = 1001
        Me.EmailBox.Text = StringDecryptor.DecodeString(1261222979)

        ' If the combo still shows the entry that opens the editor, its text is replaced.
        If Me.RegionBox.Text = StringDecoder.Decode(490695074) Then
            Me.RegionBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
        End If

        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Flips the button caption between two fixed texts on each click.
    ''' </summary>
    Private Sub ToggleEditButtonText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EtagePlusMinButton.Click
        If EtagePlusMinButton.Text = "Inspection Name" Then
            EtagePlusMinButton.Text = "test"
        Else
            EtagePlusMinButton.Text = "Inspection Name"
        End If
    End Sub

    ''' <summary>
    ''' Writes NameBox into the inspection only when the text differs, so the data-changed mark is
    ''' set only by real edits.
    ''' </summary>
    Private Sub SaveInspectionName()
        If _currentInspection.InspectionName <> Me.NameBox.Text Then
            _currentInspection.InspectionName = Me.NameBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Runs when the CategoryBox selection changes and is ignored while the combo flag is off. With
    ''' valid input, the old inspection's name is saved first, then the newly selected inspection is
    ''' loaded by lab code.
    ''' </summary>
    Private Sub LoadInspection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryBox.SelectedIndexChanged
        Dim blnCBC As Boolean

        'if in the middle of loading, ignore sel index changed event
        If SharedState.blnComboBoxChanged Then
            If ValidateInput() Then
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                SaveInspectionName()
                _currentInspection = DrillingHelpers.FindAsbestosInspection(DrillingHelpers.ParseLabCode(Me.CategoryBox.Text), curProject)
                ' Space 1 is looked up only when the inspection has spaces; otherwise
                ' _currentSpace keeps the previous inspection's space.
                If _currentInspection.Spaces IsNot Nothing Then
                    _currentSpace = DrillingHelpers.FindSpace(1, _currentInspection)
                End If

                ResetControlLabels()
                SelectInspectionItem()
                _inspectionIndex = Me.CategoryBox.SelectedIndex

                ' Selecting item 0 lets ItemList's own change handling run. With an empty list,
                ' the tab titles are updated directly instead.
                If Me.ItemList.Items.Count > 0 Then
                    Me.ItemList.SelectedIndex = 0
                Else
                    UpdateTabTitles()
                End If

                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Else
                ' On failed validation the combo reverts to the last accepted index. The flag is
                ' lowered during the revert so it does not re-enter this handler, then restored to
                ' its prior value.
                blnCBC = SharedState.blnComboBoxChanged
                SharedState.blnComboBoxChanged = False
                Me.CategoryBox.SelectedIndex = _inspectionIndex
                SharedState.blnComboBoxChanged = blnCBC
            End If
        End If

        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Keeps the tab titles in step with the space list.
    ''' </summary>
    Private Sub HandleSpaceListChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemList.SelectedIndexChanged
        UpdateTabTitles()
    End Sub

    ''' <summary>
    ''' Creates an inspection whose ID is one above the project's highest. For example, IDs 1, 2 and
    ''' 5 give ID 6, named "Inspection 6". It is added to the project and selected in the list.
    ''' </summary>
    Private Sub AddInspection(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intNewInspectionID As Integer

        ' All change flags are lowered so list rebuilds do not trigger other handlers. They are
        ' raised again at the end on every path.
        SharedState.blnComboBoxChanged = False
        SharedState.blnListBoxChanged = False
        SharedState.blnTextBoxChanged = False

        If ValidateFieldsVisibility() Then
            If ValidateInput() Then
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                ' The old inspection's name is not written back while its HandheldEditLock is
                ' "Active".
                If _currentInspection.HandheldEditLock <> "Active" Then
                    SaveInspectionName()
                End If

                ' No inspection is created when the project has none yet.
                If curProject.SC540AsbestosInspections.Length > 0 Then
                    ResetControlLabels()

                    intNewInspectionID = DrillingHelpers.GetMaxAsbestosInspectionId(curProject) + 1

                    'Initialize structure in memory
                    Dim curAI As New B2B6DataProjectSC540AsbestosInspection
                    curAI.ID = intNewInspectionID
                    curAI.InspectionName = "Inspection " + CStr(intNewInspectionID)        'Append ID to name
                    _duplicateWarned = False
                    curProject.AddSC540AsbestInspection(curAI, False)       'Add new inspection structure to master array of Asbestos inspections

                    'Assign curAI pointer to the newly added inspection
                    _currentInspection = DrillingHelpers.FindAsbestosInspection(intNewInspectionID, curProject)

                    'Select newly created Inspection
                    RefreshInspectionList(curProject.SC540AsbestosInspections.Count - 1)

                    SelectInspectionItem()
                    ' The new inspection's index becomes the fallback that LoadInspection reverts
                    ' to.
                    _inspectionIndex = Me.CategoryBox.SelectedIndex
                    UpdateTabTitles()
                End If
            End If
        End If

        SharedState.blnComboBoxChanged = True
        SharedState.blnListBoxChanged = True
        SharedState.blnTextBoxChanged = True
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Me.Menu = _mainMenu
    End Sub
End Class
End Namespace

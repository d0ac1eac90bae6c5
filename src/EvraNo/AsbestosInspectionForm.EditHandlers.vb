Imports [Shared]

Namespace EvraNo
Partial Public Class AsbestosInspectionForm
    Inherits System.Windows.Forms.Form

#Region "Member Variable Declarations"

#End Region

#Region "Control Edit Handlers"
    ''' <summary>
    ''' Copies the current inspection into a new one with the next free ID and a unique name, clears
    ''' barcode samples on its materials, appends it and selects it. blnComboBoxChanged stays False
    ''' while lists refresh and is set True at EndHandler on every path, including early exits.
    ''' </summary>
    Private Sub OnAddInspectionClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intCurrentInspection As Integer
        Dim blnComboBoxTemp As Boolean
        Dim intInspectionCounter As Integer
        Dim strInspectionNameTemp As String
        Dim objNewInspection As B2B6DataProjectSC540AsbestosInspection
        Dim objInspectionSpace As B2B6DataProjectSC540AsbestosInspectionSpace
        Dim objMaterial As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial

        SharedState.blnComboBoxChanged = False

        If Not ValidateFieldsVisibility() Then GoTo EndHandler
        If Not ValidateInput() Then GoTo EndHandler

        Cursor.Current = Cursors.WaitCursor
        ' The name box is written back before copying unless the inspection's HandheldEditLock
        ' equals the decoded value compared here.
        If _currentInspection.HandheldEditLock <> [Shared].StringDecoder.Decode(490695054) Then
            SaveInspectionName()
        End If
        intCurrentInspection = 0
        ' With no inspections there is nothing to copy, so the handler ends without changes.
        If curProject.SC540AsbestosInspections.Length <= 0 Then GoTo EndHandler

        ResetControlLabels()
        ' The new ID is the highest existing ID plus one, so IDs 1, 2 and 5 give 6; gaps are not
        ' reused.
        intCurrentInspection = DrillingHelpers.GetMaxAsbestosInspectionId(curProject) + 1
        objNewInspection = New B2B6DataProjectSC540AsbestosInspection
        ' The copy keeps the source's spaces and materials; only ID, lock, name and barcode
        ' samples are changed on it below.
        objNewInspection = DeepCloner.CloneAs(Of B2B6DataProjectSC540AsbestosInspection)(_currentInspection)
        objNewInspection.ID = intCurrentInspection
        ' The copy starts with no edit lock, whatever lock the source holds.
        objNewInspection.HandheldEditLock = Nothing
        strInspectionNameTemp = [Shared].StringDecoder.Decode(490695054)
        intInspectionCounter = 0

' Tries the original name plus a suffix until IsInspectionNameUnique accepts it. Each clash raises
' the counter and rebuilds the suffix, with the number appended only from 2 on: the first clash
' gives the suffix without a number, the second the suffix with 2, and so on.
VerifyName:
        If Not DrillingHelpers.IsInspectionNameUnique(objNewInspection.InspectionName & strInspectionNameTemp, Nothing, curProject) Then
            intInspectionCounter += 1
            strInspectionNameTemp = [Shared].StringDecoder3.DecodeString(490695444) & If(intInspectionCounter > 1, [Shared].StringDecoder3.DecodeString(490695447) & CStr(intInspectionCounter) & [Shared].StringDecryptor.DecodeString(1261223285), [Shared].StringDecoder.Decode(490695054))
            GoTo VerifyName
        End If
        ' At this point the clone still carries the source's name, so the source name plus the
        ' unique suffix is the checked candidate.
        objNewInspection.InspectionName = _currentInspection.InspectionName & strInspectionNameTemp
        _duplicateWarned = False

AddNewSpaces:
        ' Both Spaces and each space's Materials may be Nothing, so each level is checked before
        ' the loop.
        If Not objNewInspection.Spaces Is Nothing Then
            For Each objInspectionSpace In objNewInspection.Spaces
                If Not objInspectionSpace.Materials Is Nothing Then
                    For Each objMaterial In objInspectionSpace.Materials
                        objMaterial.BarcodeSamples = Nothing
                    Next
                End If
            Next
        End If

        curProject.AddSC540AsbestInspection(objNewInspection, True)

PopulateControls:
        ' The form points at the entry found by ID in the project, not at the local object.
        _currentInspection = DrillingHelpers.FindAsbestosInspection(intCurrentInspection, curProject)
        ' The flag is saved and held False while the combo refills, then put back, so handlers
        ' that check it ignore the selection changes the refresh raises.
        blnComboBoxTemp = SharedState.blnComboBoxChanged
        SharedState.blnComboBoxChanged = False
        ' Count - 1 selects the last entry, which is the copy just appended.
        RefreshInspectionList(curProject.SC540AsbestosInspections.Count - 1)
        SharedState.blnComboBoxChanged = blnComboBoxTemp

ControlHandling:
        SelectInspectionItem()
        NameBox.Focus()
        NameBox.SelectAll()
        _inspectionIndex = CategoryBox.SelectedIndex
        ' The first space is selected when one exists; with an empty list UpdateTabTitles runs
        ' instead.
        If ItemList.Items.Count > 0 Then
            ItemList.SelectedIndex = 0
        Else
            UpdateTabTitles()
        End If

EndHandler:
        ' Every path ends here, so the combo flag is always left True.
        SharedState.blnComboBoxChanged = True
        Cursor.Current = Cursors.Default
        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Deletes the current inspection after confirmation. When it is the only one, the array is
    ''' cleared and a fresh inspection with ID 1 and a default name is added, so the project always
    ''' keeps at least one. The list then refreshes at index 0, and the current inspection is taken
    ''' from CategoryBox text.
    ''' </summary>
    Private Sub OnDeleteInspectionClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim liIntReturn As Double

        SharedState.blnComboBoxChanged = False

        If Not ValidateFieldsVisibility() Then GoTo ControlHandling
        ' An inspection whose HandheldEditLock equals this decoded value is not deleted; the text
        ' flag has not been touched yet, so only the combo flag needs restoring.
        If _currentInspection.HandheldEditLock = Resources.StringDecoder.GetString(1261222979) Then GoTo ControlHandling

        ' Held False during the prompt and refresh; restored at ResetTextBoxFlag on both the
        ' cancel and the success path.
        SharedState.blnTextBoxChanged = False

        liIntReturn = DrillingHelpers.CloseMessagePanel(Me, Resources.StringDecoder.GetString(1261223625), [Shared].StringDecoder2.DecodeString(490695103), SharedState.strDialogTitle)

        If liIntReturn <> DialogResult.Yes Then GoTo ResetTextBoxFlag

        Cursor.Current = Cursors.WaitCursor

        ' With one inspection left, it is replaced instead of deleted.
        If curProject.SC540AsbestosInspections.Length = 1 Then GoTo AddZeroedInspection
HandleExistingInspection:
        ' After deletion control jumps past the default-inspection steps to the shared refresh.
        Call curProject.DeleteSC540AsbestInspection(_currentInspection, True)
        GoTo PopulateControls

AddZeroedInspection:
        _currentInspection = New B2B6DataProjectSC540AsbestosInspection
        ' The array is cleared before the default inspection is added.
        curProject.SC540AsbestosInspections = Nothing
PopulateInspectionDefaults:
        _currentInspection.ID = 1
        _currentInspection.InspectionName = Resources.StringDecoder3.GetString(1261223628)
        _duplicateWarned = False
        curProject.AddSC540AsbestInspection(_currentInspection, False)
PopulateControls:
        ResetControlLabels()
        RefreshInspectionList(0)
        ' After the refresh at index 0, the number parsed from CategoryBox text picks the current
        ' inspection, so it is the first listed one.
        _currentInspection = DrillingHelpers.FindAsbestosInspection(DrillingHelpers.ParseLabCode(CategoryBox.Text), curProject)
        SelectInspectionItem()
        _inspectionIndex = CategoryBox.SelectedIndex

        If ItemList.Items.Count > 0 Then
            ItemList.SelectedIndex = 0
        Else
            UpdateTabTitles()
        End If

ResetTextBoxFlag:
        SharedState.blnTextBoxChanged = True
ControlHandling:
        SharedState.blnComboBoxChanged = True
        Cursor.Current = Cursors.Default
        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Shows the asbestos report for the whole project and restores the main menu.
    ''' </summary>
    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As System.EventArgs)
        DrillingHelpers.ShowAsbestosReport(curProject)
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Each call builds a new space from RegionBox (type), PhoneBox (name) and a floor prefix plus
    ''' AddressBox (story), appends it to the current inspection, clears the boxes and selects the
    ''' new last list entry.
    ''' </summary>
    Private Sub OnSpaceNameChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Dim intSpaceId As Integer
        Dim objNewSpace As B2B6DataProjectSC540AsbestosInspectionSpace

        ' Held False so selection changes raised while the list refills are ignored by
        ' OnSpaceSelected; reset to True on every path.
        SharedState.blnListBoxChanged = False
        If Not ValidateSpaceFields() Then GoTo ControlHandlingActivities

CreateNewSpace:
        ' Next ID is the highest space ID plus one.
        intSpaceId = DrillingHelpers.GetMaxSpaceId(_currentInspection) + 1
        objNewSpace = New B2B6DataProjectSC540AsbestosInspectionSpace
        objNewSpace.ID = intSpaceId

SetSpaceValues:
        ' Compared against a freshly created space, so data is marked changed whenever a box
        ' differs from the new object's default value.
        If objNewSpace.Type <> RegionBox.Text Then
            objNewSpace.Type = RegionBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        If objNewSpace.Name <> PhoneBox.Text Then
            objNewSpace.Name = PhoneBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        ' The story prefix depends on the caption of EtagePlusMinButton, and the floor text
        ' from AddressBox follows it.
        If objNewSpace.Story <> (If(EtagePlusMinButton.Text = Resources.StringDecoder.GetString(1261223266), [Shared].StringDecoder2.DecodeString(490695055), [Shared].StringDecryptor.DecodeString(1261223247)) & AddressBox.Text) Then
            objNewSpace.Story = If(EtagePlusMinButton.Text = Resources.StringDecoder3.GetString(1261223294), [Shared].StringDecoder.Decode(490695054), [Shared].StringDecoder2.DecodeString(490694948)) & AddressBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

AddSpaceToSite:
        _currentInspection.AddSpace(objNewSpace, True)

ResetCaptions:
        ' Boxes are reset so the next space starts from the same captions.
        RegionBox.Text = Resources.CharTable.Decrypt(1261222980)
        PhoneBox.Text = Resources.StringDecoder2.Decode(1261222983)
        AddressBox.Text = [Shared].StringDecoder3.DecodeString(490695052)

SetControls:
        FillSpaceList(_currentInspection)
        ' The new space was appended, so it is the last list entry.
        ItemList.SelectedIndex = ItemList.Items.Count - 1
        ItemList.Focus()

ControlHandlingActivities:
        SharedState.blnListBoxChanged = True

    End Sub

    Private Sub OnDeleteSpaceClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubmitButton.Click
        DeleteSpace(sender, e)
    End Sub

    ''' <summary>
    ''' Swaps the selected space with the one above. Both are cloned, their IDs exchanged, and each
    ''' clone written into the other's array slot. Example: selected A (ID 3) in slot 2 and B (ID 2)
    ''' in slot 1: A's clone gets ID 2 and goes to slot 1, B's clone gets ID 3 and goes to slot 2.
    ''' </summary>
    Private Sub MoveSpaceUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intCurrentSpaceIndex As Integer
        Dim objSpaceForSortDown As B2B6DataProjectSC540AsbestosInspectionSpace
        Dim objSpaceForSortUp As B2B6DataProjectSC540AsbestosInspectionSpace
        Dim objSpaceA As B2B6DataProjectSC540AsbestosInspectionSpace
        Dim objSpaceB As B2B6DataProjectSC540AsbestosInspectionSpace
        Dim lngSpaceANdx As Integer
        Dim lngSpaceBNdx As Integer

        SharedState.blnListBoxChanged = False

        ' When the list text equals this decoded value, a warning is shown and nothing moves.
        If ItemList.Text = Resources.CharTable.Decrypt(1261222980) Then
            MsgBox(Resources.StringDecoder3.GetString(1261223631), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            GoTo ControlHandlingActivities
        End If

        intCurrentSpaceIndex = ItemList.SelectedIndex

        ' Row 0 has nothing above it, and -1 means no selection.
        If intCurrentSpaceIndex < 1 Then GoTo NoChange

CreateEmptySpaces:
        objSpaceForSortDown = New B2B6DataProjectSC540AsbestosInspectionSpace
        objSpaceForSortUp = New B2B6DataProjectSC540AsbestosInspectionSpace

GetNames:
        ' Spaces are found by the number parsed from each list entry's text, not by list position.
        objSpaceA = DrillingHelpers.FindSpace(DrillingHelpers.ParseLabCode(ItemList.Text), _currentInspection)
        objSpaceB = DrillingHelpers.FindSpace(DrillingHelpers.ParseLabCode(ItemList.Items.Item(intCurrentSpaceIndex - 1).ToString), _currentInspection)

SetIndexes:
        ' Array slots are looked up by ID because the swap writes directly into the Spaces array.
        lngSpaceANdx = DrillingHelpers.FindSpaceIndex(objSpaceA.ID, _currentInspection)
        lngSpaceBNdx = DrillingHelpers.FindSpaceIndex(objSpaceB.ID, _currentInspection)

PopulateSortDownSpace:
        objSpaceForSortDown = DeepCloner.CloneAs(Of B2B6DataProjectSC540AsbestosInspectionSpace)(objSpaceA)
        objSpaceForSortUp = DeepCloner.CloneAs(Of B2B6DataProjectSC540AsbestosInspectionSpace)(objSpaceB)

        objSpaceForSortDown.ID = objSpaceB.ID
        objSpaceForSortUp.ID = objSpaceA.ID

        _currentInspection.Spaces.SetValue(objSpaceForSortUp, lngSpaceANdx)
        _currentInspection.Spaces.SetValue(objSpaceForSortDown, lngSpaceBNdx)

Save:
        DrillingHelpers.MarkDataChanged()

PopulateControls:
        FillSpaceList(_currentInspection)

RecoverSelectedIndex:
        ' Selection follows the moved space to the row above.
        ItemList.SelectedIndex = intCurrentSpaceIndex - 1

ControlHandlingActivities:
        SharedState.blnListBoxChanged = True
        Exit Sub

NoChange:
        GoTo ControlHandlingActivities

    End Sub

    ''' <summary>
    ''' Mirror of MoveSpaceUp: the selected space (B) swaps with the row below (A), exchanging IDs
    ''' and array slots the same way.
    ''' </summary>
    Private Sub MoveSpaceDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intCurrentSpaceIndex As Integer
        Dim objSpaceForSortDown As B2B6DataProjectSC540AsbestosInspectionSpace
        Dim objSpaceForSortUp As B2B6DataProjectSC540AsbestosInspectionSpace
        Dim objSpaceA As B2B6DataProjectSC540AsbestosInspectionSpace
        Dim objSpaceB As B2B6DataProjectSC540AsbestosInspectionSpace
        Dim lngSpaceANdx As Integer
        Dim lngSpaceBNdx As Integer

        SharedState.blnListBoxChanged = False

        intCurrentSpaceIndex = ItemList.SelectedIndex

        ' No selection or the last row cannot move down; with 3 rows, index 2 gives 3 <= 3 and
        ' nothing happens.
        If intCurrentSpaceIndex < 0 Or ItemList.Items.Count <= intCurrentSpaceIndex + 1 Then GoTo NoChange

CreateEmptySpaces:
        objSpaceForSortDown = New B2B6DataProjectSC540AsbestosInspectionSpace
        objSpaceForSortUp = New B2B6DataProjectSC540AsbestosInspectionSpace

GetNames:
        objSpaceA = DrillingHelpers.FindSpace(DrillingHelpers.ParseLabCode(ItemList.Items.Item(intCurrentSpaceIndex + 1).ToString), _currentInspection)
        objSpaceB = DrillingHelpers.FindSpace(DrillingHelpers.ParseLabCode(ItemList.Text), _currentInspection)

SetIndexes:
        lngSpaceANdx = DrillingHelpers.FindSpaceIndex(objSpaceA.ID, _currentInspection)
        lngSpaceBNdx = DrillingHelpers.FindSpaceIndex(objSpaceB.ID, _currentInspection)

PopulateSortDownSpace:
        objSpaceForSortDown = DeepCloner.CloneAs(Of B2B6DataProjectSC540AsbestosInspectionSpace)(objSpaceA)
        objSpaceForSortUp = DeepCloner.CloneAs(Of B2B6DataProjectSC540AsbestosInspectionSpace)(objSpaceB)

        objSpaceForSortDown.ID = objSpaceB.ID
        objSpaceForSortUp.ID = objSpaceA.ID

        _currentInspection.Spaces.SetValue(objSpaceForSortUp, lngSpaceANdx)
        _currentInspection.Spaces.SetValue(objSpaceForSortDown, lngSpaceBNdx)

Save:
        DrillingHelpers.MarkDataChanged()

PopulateControls:
        FillSpaceList(_currentInspection)

RecoverSelectedIndex:
        ' Selection follows the moved space to the row below.
        ItemList.SelectedIndex = intCurrentSpaceIndex + 1

ControlHandlingActivities:
        SharedState.blnListBoxChanged = True
        Exit Sub

NoChange:
        GoTo ControlHandlingActivities

    End Sub

    ''' <summary>
    ''' Deletes the space whose number is parsed from the selected list text after confirmation,
    ''' reassigns space IDs, then refills the list and selects its first row.
    ''' </summary>
    Private Sub DeleteSpace(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intSpaceIndex As Integer
        Dim liIntReturn As Double

        Cursor.Current = Cursors.WaitCursor
        If Not ValidateInput() Then GoTo EndProcess

        ' The inspection name box is written back before the delete.
        SaveInspectionName()
        intSpaceIndex = 0

DeleteWarning:
        ' When the list text equals this decoded value, a warning is shown and nothing is deleted.
        If ItemList.Text = [Shared].StringDecoder.Decode(490695054) Then
            MsgBox(Resources.StringDecoder2.Decode(1261223651), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            GoTo EndProcess
        End If

        ' This is the space number from the list text, not the list index; it feeds both the
        ' prompt and FindSpace.
        intSpaceIndex = DrillingHelpers.ParseLabCode(ItemList.Text)
        ' Normal cursor while the confirmation is open; the wait cursor returns only once the user
        ' confirms.
        Cursor.Current = Cursors.Default

        liIntReturn = DrillingHelpers.CloseMessagePanel(Me, Resources.StringDecoder3.GetString(1261223630) & CStr(intSpaceIndex) & Resources.StringDecoder2.Decode(1261223650), [Shared].StringDecoder.Decode(490695156), SharedState.strDialogTitle)
        If liIntReturn <> DialogResult.Yes Then GoTo EndProcess

        Cursor.Current = Cursors.WaitCursor
RemoveSpace:
        'First, delete space
        _currentSpace = DrillingHelpers.FindSpace(intSpaceIndex, _currentInspection)
        _currentInspection.DeleteSpace(_currentSpace, True)
        ' IDs are reassigned after removal; the lookup of space 1 below relies on the result.
        DrillingHelpers.AssignSpaceIds(_currentInspection)

LoadNextRecord:
        If Not _currentInspection Is Nothing Then
            If Not _currentInspection.Spaces Is Nothing Then
                ' Space 1 becomes current when any spaces remain.
                _currentSpace = DrillingHelpers.FindSpace(1, _currentInspection)
            End If
        End If

SetControls:
        ItemList.Items.Clear()
        FillSpaceList(_currentInspection)
        If ItemList.Items.Count > 0 Then
            ItemList.SelectedIndex = 0
            ItemList.Focus()
        Else
            ' With no spaces left, tab titles are updated instead of selecting a row.
            UpdateTabTitles()
        End If

EndProcess:
        Cursor.Current = Cursors.Default
        Menu = _mainMenu

    End Sub

    Private Sub OnShowHelpClick(ByVal sender As Object, ByVal e As EventArgs) Handles DiversenButton.Click
        MsgBox([Shared].StringDecoder3.DecodeString(490695446), MsgBoxStyle.OkOnly, Nothing)
    End Sub

    ''' <summary>
    ''' Runs only while blnComboBoxChanged is True. On valid input it stores the material name,
    ''' loads the material whose ID is the combo text, refreshes and records the index. On failure
    ''' the combo is set back to _barcodeCount, with the flag off so that change does not re-enter
    ''' this handler. Example: accepted index 2, user picks 4, validation fails, combo returns to 2.
    ''' </summary>
    Private Sub OnMaterialSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles MateriaalIdComboBox.SelectedIndexChanged
        Dim blnComboBoxTemp As Boolean
        If Not SharedState.blnComboBoxChanged Then GoTo EndHandler
VerifyData:
        If Not ValidateInputs() Then GoTo ResetSelectedIndex
        If Not ValidateMaterial() Then GoTo ResetSelectedIndex
SelectMaterial:
        Cursor.Current = Cursors.WaitCursor
        ApplyMaterialName()
        _selectedMaterial = DrillingHelpers.FindMaterialById(CInt(MateriaalIdComboBox.Text), _currentSpace)
        RefreshDisplay(-1)
        _barcodeCount = MateriaalIdComboBox.SelectedIndex
        Cursor.Current = Cursors.Default

EndHandler:
        Menu = _mainMenu
        Exit Sub
ResetSelectedIndex:
        blnComboBoxTemp = SharedState.blnComboBoxChanged
        SharedState.blnComboBoxChanged = False
        MateriaalIdComboBox.SelectedIndex = _barcodeCount
        SharedState.blnComboBoxChanged = blnComboBoxTemp
        GoTo EndHandler

    End Sub

    ''' <summary>
    ''' Handles a selection in MaterialDetailsListBox: skipped while the list flag is off, while details
    ''' are shown, with no selection, or when the entry starts with the decoded marker. Otherwise it
    ''' copies the parsed number into the material combo, loads that material and refreshes at the
    ''' selected row.
    ''' </summary>
    Private Sub OnSpaceSelected(ByVal sender As Object, ByVal e As EventArgs) Handles MaterialDetailsListBox.SelectedIndexChanged
        ' Set False first so writing the combo text below does not run OnMaterialSelected's
        ' validation; EndHandler sets it True on every path.
        SharedState.blnComboBoxChanged = False
        If Not SharedState.blnListBoxChanged Then GoTo EndHandler
        If Tab2ToonMateriaalDetailsCheckBox.Checked Then GoTo EndHandler
        If MaterialDetailsListBox.SelectedIndex <= -1 Then GoTo EndHandler
        If Mid(MaterialDetailsListBox.Text, 1, 1) = [Shared].StringDecryptor.DecodeString(1261223513) Then GoTo EndHandler

SelectMaterial:
        MateriaalIdComboBox.Text = CStr(DrillingHelpers.ParseLabCode(MaterialDetailsListBox.Text))
        _selectedMaterial = DrillingHelpers.FindMaterialById(CInt(MateriaalIdComboBox.Text), _currentSpace)
        RefreshDisplay(MaterialDetailsListBox.SelectedIndex)

EndHandler:
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Writes the name box straight into the selected material; refills done while
    ''' blnTextBoxChanged is False are skipped.
    ''' </summary>
    Private Sub OnMaterialNameChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Tab2MateriaalNaamTextBox.TextChanged
        If Not SharedState.blnTextBoxChanged Then GoTo EndHandler
SaveRecord:
        _selectedMaterial.MaterialName = Tab2MateriaalNaamTextBox.Text
EndHandler:
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Adds a material to the current space when it already has at least one. The new ID is the
    ''' highest material ID plus one, and the name is a decoded prefix plus that ID: highest 3 gives
    ''' ID 4 and the prefix followed by 4. All four change flags stay False until EndHandler, so
    ''' list and box refreshes trigger no handlers.
    ''' </summary>
    Private Sub OnAddMaterialClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim intMaterialCount As Integer
        Dim objNewMaterialType As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial
InitializeBlankEntry:
        SharedState.blnComboBoxChanged = False
        SharedState.blnListBoxChanged = False
        SharedState.blnTextBoxChanged = False
        SharedState.blnCheckBoxChanged = False

VerifyData:
        If Not ValidateInputs() Then
            GoTo EndHandler
        End If
        If Not ValidateMaterial() Then
            GoTo EndHandler
        End If

SelectMaterial:
        Cursor.Current = Cursors.WaitCursor
        intMaterialCount = 0
CheckOtherMaterialsExist:
        ' A space with no materials gets nothing added here.
        If _currentSpace.Materials Is Nothing OrElse _currentSpace.Materials.Length <= 0 Then
            GoTo EndHandler
        End If
CheckSave:
        SetCaptions()

PopulateNewMaterialType:
        intMaterialCount = DrillingHelpers.GetMaxMaterialId(_currentSpace) + 1
        objNewMaterialType = New B2B6DataProjectSC540AsbestosInspectionSpaceMaterial
        objNewMaterialType.ID = intMaterialCount
        objNewMaterialType.MaterialName = Resources.CharTable.Decrypt(1261223636) & CStr(intMaterialCount)
        _isEditing = False
        _currentSpace.AddMaterial(objNewMaterialType, True)

CreateNewMaterial:
        _selectedMaterial = DrillingHelpers.FindMaterialById(intMaterialCount, _currentSpace)

SetMaterialControls:
        ' The new material was appended, so the last index selects it.
        LoadMaterials(_currentSpace.Materials.Count - 1)
        RefreshDisplay(-1)
RecoverFromNoMaterial:
        ' Records the new selection as the point OnMaterialSelected rolls back to.
        _barcodeCount = MateriaalIdComboBox.SelectedIndex
ResetDetailsCheckBox:
        Tab2ToonMateriaalDetailsCheckBox.Checked = False
EndHandler:
        SharedState.blnCheckBoxChanged = True
        SharedState.blnComboBoxChanged = True
        SharedState.blnListBoxChanged = True
        SharedState.blnTextBoxChanged = True
        Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub
#End Region


End Class
End Namespace

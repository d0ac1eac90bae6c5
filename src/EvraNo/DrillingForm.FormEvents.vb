Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingForm
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

#Region " public Objects "
#End Region

#Region " Private Objects "


#End Region

#Region " Public Functions and subs "


    ''' <summary>
    ''' Fills the shared surface-type array once, with twelve fixed entries loaded only while slot 0
    ''' is empty. It then inserts at index 1 each project drilling's surface type that is not yet
    ''' listed. Because the array lives in SharedState, added types stay for later openings of the
    ''' form. A second drilling with the same unknown type finds the first one's entry and adds
    ''' nothing.
    ''' </summary>
    Private Sub LoadSurfaceTypes()
        If SharedState.strMaaiveldTypenArr(0) Is Nothing Then
            SharedState.strMaaiveldTypenArr(0) = [Shared].StringDecoder3.DecodeString(490695052)
            SharedState.strMaaiveldTypenArr(1) = Resources.StringDecoder.GetString(1261223166)
            SharedState.strMaaiveldTypenArr(2) = [Shared].StringDecoder2.DecodeString(490694954)
            SharedState.strMaaiveldTypenArr(3) = Resources.StringDecoder2.Decode(1261223146)
            SharedState.strMaaiveldTypenArr(4) = Resources.StringDecoder3.GetString(1261223122)
            SharedState.strMaaiveldTypenArr(5) = [Shared].StringDecoder.Decode(490694991)
            SharedState.strMaaiveldTypenArr(6) = Resources.CharTable.Decrypt(1261223128)
            SharedState.strMaaiveldTypenArr(7) = [Shared].StringDecryptor.DecodeString(1261223151)
            SharedState.strMaaiveldTypenArr(8) = [Shared].StringDecoder3.DecodeString(490694919)
            SharedState.strMaaiveldTypenArr(9) = Resources.CharTable.Decrypt(1261223131)
            SharedState.strMaaiveldTypenArr(10) = Resources.StringDecoder3.GetString(1261223133)
            SharedState.strMaaiveldTypenArr(11) = [Shared].StringDecoder2.DecodeString(490694915)
        End If
        ' Reset for every drilling, so each surface type is searched for on its own.
        Dim blnFound As Boolean = False
        If curProject.SIKB2000Drillings IsNot Nothing Then
            For Each curSurfaceDrilling As B2B6DataProjectSIKB2000Drilling In curProject.SIKB2000Drillings
                blnFound = False
                For intIndex As Integer = 0 To UBound(SharedState.strMaaiveldTypenArr)
                    If SharedState.strMaaiveldTypenArr(intIndex) = curSurfaceDrilling.SurfaceType Then
                        blnFound = True
                        Exit For
                    End If
                Next
                If Not blnFound Then
                    ' Example: with 12 entries and an unknown type X, the array grows to 13,
                    ' entries 1..11 move to 2..12, and X lands at 1. The loop runs downward so
                    ' every entry is copied before it is overwritten.
                    ReDim Preserve SharedState.strMaaiveldTypenArr(UBound(SharedState.strMaaiveldTypenArr) + 1)
                    For intShift As Integer = UBound(SharedState.strMaaiveldTypenArr) - 1 To 1 Step -1
                        SharedState.strMaaiveldTypenArr(intShift + 1) = SharedState.strMaaiveldTypenArr(intShift)
                    Next
                    ' Index 0 is never shifted, so the first fixed entry stays first.
                    SharedState.strMaaiveldTypenArr(1) = curSurfaceDrilling.SurfaceType
                End If
            Next
        End If
    End Sub

#End Region

#Region " Form events "

    ''' <summary>
    ''' Both change flags are off while the form fills its controls, so the change handlers ignore
    ''' these programmatic updates. They are turned back on only at the end.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        WireFocusEvents()
        SharedState.blnTextBoxChanged = False ' anders wissen er? fouten als je dit wel doet, want dan wordt er bij laden extra boring aangemaakt.
        SharedState.blnComboBoxChanged = False
        ClearInputs()
        DrillingHelpers.LoadSpecialLayers(curProject)
        LoadSurfaceTypes()
        DrillingHelpers.SyncGroundCodeMenuItem(_groundCodeMenuItem, False)
        SetPanelVisibility()


        ' A project without drillings gets one with ID 1 and level 1 before anything is loaded, so
        ' GetMinimumDrillingId has a drilling to return.
        If curProject.SIKB2000Drillings Is Nothing Then
            ' No Items? Make empty one
            _currentDrilling.ID = 1
            _currentDrilling.DrillingName = [Shared].StringDecoder.Decode(490694988)
            blnBoringnaamIsValidated = False
            curProject.AddSIKB2000Drilling(_currentDrilling, False)
            CreateDrillingLevel(1)
        End If
        ' Loading the lowest ID here sets _currentDrilling, so the level check below has a
        ' drilling to work on.
        LoadDrilling(DrillingHelpers.GetMinimumDrillingId(curProject))

        If _currentDrilling.DrillingLevels Is Nothing Then
            CreateDrillingLevel(1)
        End If

        ' The list is filled and the requested drilling selected. The drilling is then reloaded
        ' from the ID that ParseLabCode reads out of the selected item's text.
        PopulateDrillingList(0)
        SelectDrillingById(intcboBoringIndex)
        LoadDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))
        ShowDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))
        UpdateRowVisibility(1)
        SelectDrillingById(intcboBoringIndex)
        _textBoxes(2).Focus()

        ' Text is preselected only when the drilling has a single level, which is the state a
        ' newly created drilling is in.
        If _currentDrilling.DrillingLevels.Count = 1 Then
            _textBoxes(2).SelectAll()
        End If

        ' Turned on last, so that only user edits from here on count as changes.
        SharedState.blnComboBoxChanged = True
        SharedState.blnTextBoxChanged = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Menu = _mainMenu
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Closing saves only when ValidateEntries passes; otherwise e.Cancel keeps the form open with
    ''' the entries intact. The control values are synced into the level before the level is saved,
    ''' and the level is saved before the drilling.
    ''' </summary>
    Private Sub OnFormClosing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If ValidateEntries() Then
            SyncLevelFields()
            DeepCloner.CloneRecursive(curProject)
            DrillingHelpers.ClearTestTrenches(curProject)
            DrillingHelpers.SaveDrillingLevel(_currentLevel, _currentDrilling)
            DrillingHelpers.SaveDrilling(_currentDrilling, curProject)
        Else
            e.Cancel = True
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub

#End Region
#Region " Items Selected "

    ''' <summary>
    ''' The blnComboBoxChanged guard keeps programmatic index changes, such as the rollback below,
    ''' from re-entering this handler. On success the fields are synced into the old drilling before
    ''' the new one is loaded. On failure the list is put back to _activeIndex.
    ''' </summary>
    Private Sub OnDrillingComboBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comboDrillingId.SelectedIndexChanged
        If SharedState.blnComboBoxChanged = True Then
            SharedState.blnComboBoxChanged = False ' Controles molen het antwoord van de niveauselectie weg (fouten in getData).
            If ValidateEntries() = True Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                SharedState.blnTextBoxChanged = False

                SyncLevelFields()
                LoadDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))
                ClearInputs()
                ShowDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))
                Me._textBoxes(3).Focus()
                Me.ChoiceBox.Focus()
                SharedState.blnTextBoxChanged = True

                _activeIndex = Me.ChoiceBox.SelectedIndex
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Else
                ' The flag's value is saved and restored around the rollback, so setting
                ' SelectedIndex does not start another switch.
                Dim blnComBoxChangedTemp As Boolean = SharedState.blnComboBoxChanged
                SharedState.blnComboBoxChanged = False
                Me.ChoiceBox.SelectedIndex = _activeIndex
                SharedState.blnComboBoxChanged = blnComBoxChangedTemp
            End If
            ' Runs in both branches, so a later user selection is handled again.
            SharedState.blnComboBoxChanged = True
        End If
        Menu = _mainMenu
    End Sub

#End Region

#Region " Textbox changed/clicked "
    ''' <summary>
    ''' Only edits made while blnTextBoxChanged is set mark the name as unvalidated; text filled in
    ''' during loading does not.
    ''' </summary>
    Private Sub OnDrillingNameEdited(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _textName.TextChanged
        If SharedState.blnTextBoxChanged Then
            blnBoringnaamIsValidated = False
        End If
        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' The selected item is rebuilt from its parsed ID, a fixed separator and the DrillingNameTextBox text,
    ''' then put back at the same index. Example: index 2 holding ID 5 becomes 5, the separator and
    ''' the typed name, still at index 2. blnComboBoxChanged is off meanwhile, so reselecting the
    ''' item does not reload the drilling.
    ''' </summary>
    Private Sub OnDrillingComboBoxTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SharedState.blnTextBoxChanged Then
            SharedState.blnComboBoxChanged = False
            Dim intcboBoorgatID As Integer = ChoiceBox.SelectedIndex
            Dim strtxtBoringNaam As String = ChoiceBox.Text
            ChoiceBox.Items.Remove(ChoiceBox.Text)
            ChoiceBox.Items.Insert(intcboBoorgatID, CStr(DrillingHelpers.ParseLabCode(strtxtBoringNaam)) & [Shared].StringDecoder2.DecodeString(490694949) & DrillingNameTextBox.Text)
            ChoiceBox.SelectedIndex = intcboBoorgatID
            SharedState.blnComboBoxChanged = True
        End If
        Menu = _mainMenu

    End Sub
#End Region

#Region " Form buttons "
    ''' <summary>
    ''' The fields are synced before the dialog opens, so it sees the current level values. The
    ''' Using block disposes the dialog once it closes.
    ''' </summary>
    Private Sub OpenDrillingDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _buttonBoringDetails.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If ValidateProjectName() Then

            SyncLevelFields()

            Using frmDiameters As New DrillingEntryForm
                frmDiameters.curProject = Me.curProject
                frmDiameters.curDrilling = _currentDrilling
                frmDiameters.intcurDrillingID = DrillingHelpers.ParseLabCode(Me.ChoiceBox.Text)
                frmDiameters.ShowDialog()
            End Using

        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Menu = _mainMenu

    End Sub

    Private Sub OpenDrillingLevelEditor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ValidateProjectName() Then
            SyncLevelFields()
            ' The level number comes from the control focused in FooterPanel, read the same way
            ' as in the field editor. With no focused control, only a message is shown.
            Dim ctrSelectedControl As Control = DrillingHelpers.FindFocusedChild(FooterPanel)
            If ctrSelectedControl Is Nothing Then
                MsgBox([Shared].StringDecoder.Decode(490694990), MsgBoxStyle.Information, SharedState.strDialogTitle)
                Menu = _mainMenu
                Exit Sub
            End If
            Dim intLevelNumber As Integer
            If TypeOf ctrSelectedControl Is TextBox Then
                intLevelNumber = CInt(Mid(ctrSelectedControl.Name, 8, (Len(ctrSelectedControl.Name) - 9)))
            ElseIf TypeOf ctrSelectedControl Is ComboBox OrElse TypeOf ctrSelectedControl Is CheckBox Then
                intLevelNumber = CInt(Mid(ctrSelectedControl.Name, 9, (Len(ctrSelectedControl.Name) - 10)))
            Else
                intLevelNumber = CInt(ctrSelectedControl.Text)
            End If
            SelectDrillingLevel(intLevelNumber)

            Using frmPops As New DrillingMenuForm

                ' When any one of the three level properties equals its fixed value, the
                ' inclusion, anomaly and trench buttons are disabled.
                If _currentLevel.Limestone = Resources.StringDecoder.GetString(1261222979) Or _currentLevel.Sandstone = Resources.CharTable.Decrypt(1261223130) Or _currentLevel.Granite = [Shared].StringDecoder3.DecodeString(490695055) Then
                    frmPops.NaturalInclusionsButton.Enabled = False
                    frmPops.AnomaliesButton.Enabled = False
                    frmPops.TrenchDetailsButton.Enabled = False
                End If

                frmPops.curProject = curProject
                frmPops.curDrilling = _currentDrilling
                frmPops.curDrillingLevel = _currentLevel

                frmPops.ShowDialog()
            End Using
        End If
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' The level number comes from the control focused in FooterPanel. With no focused control,
    ''' only a message is shown.
    ''' </summary>
    Private Sub OpenFieldEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuItemNext.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        SyncLevelFields()
        Dim ctrSelectedControl As Control = DrillingHelpers.FindFocusedChild(FooterPanel)
        Dim intControl0to10 As Integer

        If ctrSelectedControl Is Nothing Then

            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox([Shared].StringDecoder.Decode(490694990), MsgBoxStyle.Information, SharedState.strDialogTitle)

        Else

            If TypeOf ctrSelectedControl Is TextBox Then
                ' A TextBox name loses 7 leading and 2 trailing characters. A 12-character name
                ' gives characters 8 to 10, which must form an integer, or CInt raises an
                ' exception. A control of any type not checked here leaves the number at 0.
                intControl0to10 = CInt(Mid(CType(ctrSelectedControl, TextBox).Name, 8, (Len(CType(ctrSelectedControl, TextBox).Name) - 9)))
            End If

            If TypeOf ctrSelectedControl Is ComboBox Then
                ' ComboBox and CheckBox names have an 8-character prefix and a 2-character suffix.
                intControl0to10 = CInt(Mid(CType(ctrSelectedControl, ComboBox).Name, 9, (Len(CType(ctrSelectedControl, ComboBox).Name) - 10)))
            End If

            If TypeOf ctrSelectedControl Is CheckBox Then
                intControl0to10 = CInt(Mid(CType(ctrSelectedControl, CheckBox).Name, 9, (Len(CType(ctrSelectedControl, CheckBox).Name) - 10)))
            End If

            If TypeOf ctrSelectedControl Is Button Then
                ' A Button carries the level number as its Text.
                intControl0to10 = CInt(CType(ctrSelectedControl, Button).Text)
            End If

            SelectDrillingLevel(intControl0to10)

            ' The same three-property test as in the level editor chooses SmartFieldForm3 instead
            ' of SoilLayerForm.
            If _currentLevel.Limestone = Resources.StringDecoder.GetString(1261222979) Or _currentLevel.Sandstone = Resources.CharTable.Decrypt(1261223130) Or _currentLevel.Granite = [Shared].StringDecoder3.DecodeString(490695055) Then
                Using frm As New SmartFieldForm3
                    frm.curProject = Me.curProject
                    frm.curDrilling = _currentDrilling
                    frm.curDrillingLevel = _currentLevel
                    frm.ShowDialog()
                End Using
            Else
                Using frm As New SoilLayerForm
                    frm.curProject = Me.curProject
                    frm.curDrilling = _currentDrilling
                    frm.curDrillingLevel = _currentLevel
                    frm.ShowDialog()
                End Using
            End If
        End If

        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' After validation and sync, saving is handed to MainForm2's save handler, which gets the same
    ''' sender and event arguments.
    ''' </summary>
    Private Sub OnSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuItemSaveFile.Click
        If ValidateEntries() Then
            SyncLevelFields()
            My.Forms.MainForm2.cmdSave_Click(sender, e)
        End If
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' The new ID is the highest existing ID plus one: IDs 1, 2 and 5 give 6. Nothing is added
    ''' unless the project already holds at least one drilling.
    ''' </summary>
    Private Sub AddDrilling(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuItemNewBoring.Click
        SharedState.blnComboBoxChanged = False
        If ValidateEntries() Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' Fields are synced into the current drilling only when its HandheldEditLock differs
            ' from the fixed value.
            If _currentDrilling.HandheldEditLock <> Resources.CharTable.Decrypt(1261223130) Then
                SyncLevelFields()
            End If
            SharedState.blnTextBoxChanged = False

            Dim cntCurrentBoring As Integer = 0
            Dim curNewDrilling As B2B6DataProjectSIKB2000Drilling
            Dim strCurNewBoringName As String

            If curProject.SIKB2000Drillings.Length > 0 Then
                ClearInputs()
                cntCurrentBoring = curProject.SIKB2000Drillings.Max(New Func(Of B2B6DataProjectSIKB2000Drilling, Integer)(AddressOf GetDrillingId)) + 1

                curNewDrilling = New B2B6DataProjectSIKB2000Drilling
                curNewDrilling.ID = cntCurrentBoring

                curNewDrilling.DrillingName = DrillingHelpers.BuildBatchName(cntCurrentBoring, intCallingTool, curPartijkeuring)

                ' When the registry setting equals the fixed value, the batch-based name is
                ' replaced by GetUniqueDrillingName.
                If DrillingHelpers.ReadRegistryValue(Resources.StringDecoder.GetString(1261223161)) = Resources.StringDecoder2.Decode(1261223157) Then
                    strCurNewBoringName = DrillingHelpers.FindDrillingNameById(DrillingHelpers.GetMaximumDrillingId(curProject), curProject)
                    curNewDrilling.DrillingName = DrillingHelpers.GetUniqueDrillingName(_currentDrilling, curProject)
                End If

                blnBoringnaamIsValidated = False
                curProject.AddSIKB2000Drilling(curNewDrilling, False)


                If (intCallingTool <> 10) Then
                    DrillingHelpers.AddBatchDrillingEntry(cntCurrentBoring, intCallingTool, curPartijkeuring)
                End If

                LoadDrilling(cntCurrentBoring)
                BuildLayerRow(1)
                ' The list is refilled with its last index selected, the new drilling's position
                ' since it was added last. _activeIndex then records that position.
                PopulateDrillingList(curProject.SIKB2000Drillings.Count - 1)
                ShowDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))

                Me._checkBoxes(1).Enabled = True
                SharedState.blnTextBoxChanged = True
                _activeIndex = Me.ChoiceBox.SelectedIndex
            End If
        End If
        ' Restored even when validation fails, so list changes are handled again.
        SharedState.blnComboBoxChanged = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Menu = _mainMenu

    End Sub

#End Region

End Class
End Namespace

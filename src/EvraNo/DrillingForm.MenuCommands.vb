Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingForm
    Inherits Form

#Region "Public declarations"
#End Region
#Region "Private declarations"
#End Region

#Region "Dialog events"
#Region "Toolbar events"
    ''' <summary>
    ''' Creates a copy of the current drilling, adds it to the project and shows it on the form. The
    ''' SharedState change flags are cleared first and set back to True at the exit label on every
    ''' path, so change handlers do not react while the form is refilled.
    ''' </summary>
    Private Sub RefreshDrillingList(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuItemCopyBoring.Click

        Dim curNewBoring As B2B6DataProjectSIKB2000Drilling

        'Some measures to avoid triggering of events due to combobox change
        SharedState.blnTextBoxChanged = False : SharedState.blnComboBoxChanged = False

        'Check business rules
        If ValidateEntries() = False Then GoTo showuitgangsscherm

        Cursor.Current = Cursors.WaitCursor

        ' A drilling locked for handheld editing is not synced, so its stored levels stay as they
        ' are before being copied.
        If _currentDrilling.HandheldEditLock <> "VERGRENDELD" Then
            'Store the current record
            SyncLevelFields()
        End If

        'Create a new record
        If curProject.SIKB2000Drillings().Length > 0 Then

            ' This block is reached only when the project already holds a drilling, since the copy
            ' is taken from the current one.
            curNewBoring = New B2B6DataProjectSIKB2000Drilling

            'Copy general properties from the current drilling to curNewBoring 
            curNewBoring = DrillingHelpers.CreateDrillingRecord(_currentDrilling, curProject)

            ' When CreateDrillingRecord returns Nothing, nothing is added and the form stays on
            ' the current drilling.
            If curNewBoring Is Nothing Then
                GoTo showuitgangsscherm
            End If

            'Put the new record on the form
            ClearInputs()
            blnBoringnaamIsValidated = False
            curProject.AddSIKB2000Drilling(curNewBoring, True) ' True means through user interface

            ' Calling tool 10 gets no batch entry; every other calling tool links the new ID to
            ' curPartijkeuring.
            If intCallingTool <> 10 Then
                DrillingHelpers.AddBatchDrillingEntry(curNewBoring.ID, intCallingTool, curPartijkeuring)
            End If

            LoadDrilling(curNewBoring.ID)

            'Set the number in project combobox
            PopulateDrillingList(curProject.SIKB2000Drillings.Count() - 1)
            ' The list was rebuilt with index Count-1, its last entry (index 4 with five
            ' drillings), and the selected entry's text is parsed back into the ID shown here.
            ShowDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))

            DrillingNameTextBox.Focus()
            DrillingNameTextBox.SelectAll()

            _activeIndex = ChoiceBox.SelectedIndex
        End If

showuitgangsscherm:
        SharedState.blnComboBoxChanged = True : SharedState.blnTextBoxChanged = True

        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu    'Display the toolbar
    End Sub
    ''' <summary>
    ''' Makes nine copies of the current drilling by calling RefreshDrillingList nine times. A
    ''' registry value is read before the loop and written back at the exit label, also when
    ''' validation fails. blnMessageFor9xCopyMeetitem is True only on the first pass, False on
    ''' passes two to nine, and True again at exit.
    ''' </summary>
    Private Sub SaveDrilling(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _copyDrillingMenuItem.Click
        Dim strRegistryValue As String
        Dim intCopy As Integer

        'Some measures to avoid triggering of events due to combobox change
        SharedState.blnTextBoxChanged = False : SharedState.blnComboBoxChanged = False : SharedState.blnMessageFor9xCopyMeetitem = True

        strRegistryValue = DrillingHelpers.ReadRegistryValue([Shared].StringDecryptor.DecodeString(1261223150))
        DrillingHelpers.WriteRegistryValue(Global.Resources.CharTable.Decrypt(1261223141), [Shared].StringDecryptor.DecodeString(1261223145))

        If ValidateEntries() = False Then GoTo ExitEchtePartijInformatieZettenTerug

        Cursor.Current = Cursors.WaitCursor

        ' Each pass runs ValidateEntries again inside RefreshDrillingList, and a pass that stops
        ' early does not end the loop.
        For intCopy = 1 To 9
            RefreshDrillingList(eventSender, eventArgs)
            SharedState.blnMessageFor9xCopyMeetitem = False
        Next

ExitEchtePartijInformatieZettenTerug:
        SharedState.blnMessageFor9xCopyMeetitem = True
        DrillingHelpers.WriteRegistryValue([Shared].StringDecoder3.DecodeString(490694918), strRegistryValue)
        SharedState.blnComboBoxChanged = True
        SharedState.blnTextBoxChanged = True

        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu    'Aktivate the toolbar

    End Sub
    ''' <summary>
    ''' Deletes the current drilling after confirmation, unless it is locked. A project is never
    ''' left without a drilling: the last one is replaced by an empty one, or the form closes when
    ''' opened from tool 5.
    ''' </summary>
    Private Sub ValidateAndEditDrilling(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuItemDeleteBoring.Click
        Dim response As Double
        Dim strBatchNames As String

        SharedState.blnComboBoxChanged = False
        ' The lock exit jumps to the last label, past the reset of blnTextBoxChanged, because that
        ' flag is only cleared after this check.
        If _currentDrilling.HandheldEditLock = [Shared].StringDecryptor.DecodeString(1261222982) Then GoTo ExitcmdDelete_Click

        SharedState.blnTextBoxChanged = False
        ' The names of the batches holding this drilling are joined with its barcode; if the
        ' result differs from the comparison value, they are listed in a message before the
        ' prompt.
        strBatchNames = DrillingHelpers.GetAssignedBatchNames(_currentDrilling, curProject)
        strBatchNames = DrillingHelpers.CombineWithSeparator(strBatchNames, Global.Resources.StringDecoder.GetString(1261223160), DrillingHelpers.FindDrillingBarcode(_currentDrilling, curProject))
        If strBatchNames <> [Shared].StringDecoder2.DecodeString(490695055) Then
            MsgBox([Shared].StringDecoder3.DecodeString(490694913) & strBatchNames & Global.Resources.CharTable.Decrypt(1261223140))
        End If

        response = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder.Decode(490694985), Global.Resources.CharTable.Decrypt(1261223143), SharedState.strDialogTitle)

        ' Any answer other than Yes leaves the drilling in place.
        If response <> MsgBoxResult.Yes Then GoTo blbatchEditLock

        Cursor.Current = Cursors.WaitCursor
        ' References are cleared before the deletion in every branch below.
        DrillingHelpers.ClearDrillingReferences(_currentDrilling, curProject)

        ' When opened from tool 5 with a single drilling, the drilling is deleted and the form
        ' closes instead of showing an empty record.
        If curProject.SIKB2000Drillings.Length = 1 And intCallingTool = 5 Then
            curProject.DeleteSIKB2000Drilling(_currentDrilling, True)
            Me.Close()
            GoTo blbatchEditLock
        End If

        ' Otherwise the last drilling is replaced by a fresh one with ID 1, an empty name and
        ' level 1, added with False as the user-interface flag.
        If curProject.SIKB2000Drillings.Length = 1 Then
            _currentDrilling = New B2B6DataProjectSIKB2000Drilling()
            curProject.SIKB2000Drillings = Nothing

            _currentDrilling.ID = 1
            _currentDrilling.DrillingName = ""
            blnBoringnaamIsValidated = False
            curProject.AddSIKB2000Drilling(_currentDrilling, False)   'False means not through user interface
            CreateDrillingLevel(1)
        Else
            curProject.DeleteSIKB2000Drilling(_currentDrilling, True)
        End If
        ClearInputs()
        ' After either branch the list is rebuilt, and index 0 is selected, loaded and shown.
        PopulateDrillingList(0)
        LoadDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))
        _textBoxes(3).Focus()
        ShowDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))
        _activeIndex = ChoiceBox.SelectedIndex

blbatchEditLock:
        SharedState.blnTextBoxChanged = True

ExitcmdDelete_Click:
        SharedState.blnComboBoxChanged = True

        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu

    End Sub
    Private Sub ExportDrillings(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _drillingSummaryMenuItem.Click

        ' The report covers the whole project passed in, not only the current drilling.
        DrillingHelpers.ShowDrillingReport(curProject)

        Me.Menu = _mainMenu    'Aktivate the toolbar

    End Sub

    Private Sub OpenOptionsDialog(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuItemDiverseSettings.Click
        ' The dialog receives the same project reference and is disposed when the Using block ends
        ' after it closes.
        Using mywfrmB00 As New MiscSettingsForm()
            mywfrmB00.curProject = Me.curProject
            mywfrmB00.ShowDialog()
        End Using

        Me.Menu = _mainMenu    'Aktivate the toolbar
    End Sub
#End Region
    ''' <summary>
    ''' Adds a new layer with the next number and fills its depth boxes from the previous row. The
    ''' cancel button stays disabled until the exit label.
    ''' </summary>
    Private Sub ApplyDepthDefaults(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _buttonNewLayer.Click

        Dim intNewLayer As Integer

        SharedState.blnTextBoxChanged = False '   To avoid KeyUp events to be triggered

        Cursor.Current = Cursors.WaitCursor
        NewLayerButton.Enabled = False

        ' When ValidateCheckedLevels returns True, the method returns before anything changes.
        If ValidateCheckedLevels() Then GoTo showuitgangsscherm

        ' Max needs at least one level. ManageDrillingLevels keeps that true by recreating level 1
        ' when the only level is removed.
        intNewLayer = _currentDrilling.DrillingLevels.Max(New Func(Of B2B6DataProjectSIKB2000DrillingDrillingLevel, Integer)(AddressOf GetDrillingLevelId))
        If ValidateDrillingLevels() = False Then GoTo showuitgangsscherm

        ' The current rows are synced before the level is created, so the previous row's values
        ' are stored first.
        SyncLevelFields()
        intNewLayer = intNewLayer + 1
        CreateDrillingLevel(intNewLayer)
        ShowLayer(_currentLevel, intNewLayer)

        ' Example: when the new layer is 3, the previous row's box is index (3-1)*6-4 = 8 and the
        ' new boxes are 13 and 14. If box 8 holds "120", box 13 gets "120" and box 14 gets "170".
        If _textBoxes((intNewLayer - 1) * 6 - 4).Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
            _textBoxes(intNewLayer * 6 - 5).Text = _textBoxes((intNewLayer - 1) * 6 - 4).Text.ToString()
            _textBoxes(intNewLayer * 6 - 4).Text = (CInt(_textBoxes((intNewLayer - 1) * 6 - 4).Text) + 50).ToString()

            ' Text up to three characters gets 8-point bold and longer text 6-point, so "1000" is
            ' drawn smaller.
            If Len(_textBoxes(intNewLayer * 6 - 5).Text) <= 3 Then
                _textBoxes(intNewLayer * 6 - 5).Font = New Font(_textBoxes(intNewLayer * 6 - 5).Font.Name, 8.0F, FontStyle.Bold)
            Else
                _textBoxes(intNewLayer * 6 - 5).Font = New Font(_textBoxes(intNewLayer * 6 - 5).Font.Name, 6.0F, FontStyle.Bold)
            End If

            If Len(_textBoxes(intNewLayer * 6 - 4).Text) <= 3 Then
                _textBoxes(intNewLayer * 6 - 4).Font = New Font(_textBoxes(intNewLayer * 6 - 4).Font.Name, 8.0F, FontStyle.Bold)
            Else
                _textBoxes(intNewLayer * 6 - 4).Font = New Font(_textBoxes(intNewLayer * 6 - 4).Font.Name, 6.0F, FontStyle.Bold)
            End If
        End If

        ' The second box of the new row gets focus whether or not defaults were filled.
        _textBoxes(intNewLayer * 6 - 4).Focus()
        _textBoxes(intNewLayer * 6 - 4).SelectAll()

showuitgangsscherm:
        Cursor.Current = Cursors.Default
        NewLayerButton.Enabled = True
        SharedState.blnTextBoxChanged = True
        Me.Menu = _mainMenu    'Aktivate the toolbar

    End Sub

    ''' <summary>
    ''' Adds a layer cloned from the highest level. Its top continues from that level's bottom, its
    ''' bottom is 50 deeper, and sample, remark and trench measurement fields are cleared.
    ''' </summary>
    Private Sub AddDrillingLevel(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuItemCopyBottomLayer.Click

        Dim newLayer As B2B6DataProjectSIKB2000DrillingDrillingLevel
        Dim intNewLayer As Integer
        Dim dblResponse As Double

        SharedState.blnTextBoxChanged = False '   To avoid KeyUp events to be triggered

        If _currentDrilling.HandheldEditLock = Global.Resources.StringDecoder2.Decode(1261222982) Then GoTo showuitgangsscherm

        ' The highest key plus one becomes the new layer number. It is taken before
        ' ValidateDrillingLevels and SyncLevelFields run.
        intNewLayer = _currentDrilling.DrillingLevels.Max(New Func(Of B2B6DataProjectSIKB2000DrillingDrillingLevel, Integer)(AddressOf GetDrillingLevelKey))
        If ValidateDrillingLevels() = False Then GoTo showuitgangsscherm

        Cursor.Current = Cursors.WaitCursor

        SyncLevelFields()
        If ValidateCheckedLevels() Then GoTo showuitgangsscherm

        intNewLayer = intNewLayer + 1
        ' SelectDrillingLevel is called with the previous number before _currentLevel is cloned.
        SelectDrillingLevel(intNewLayer - 1)
        newLayer = New B2B6DataProjectSIKB2000DrillingDrillingLevel()
        newLayer = DeepCloner.CloneAs(Of B2B6DataProjectSIKB2000DrillingDrillingLevel)(_currentLevel)
        newLayer.ID = intNewLayer
        newLayer.DepthTop = _currentLevel.DepthBottom
        ' Example: a top of "120" gives a bottom of "170".
        newLayer.DepthBottom = (CInt(newLayer.DepthTop) + 50).ToString
        newLayer.FieldObservationVerifiedWithLabResult = Nothing
        newLayer.Stirred = Nothing
        newLayer.SampleTube = Nothing

        newLayer.BarcodeSamples = Nothing
        newLayer.LayerRemark = Nothing

        ' Only a layer with a test trench prompts. Otherwise dblResponse keeps its initial 0,
        ' matches neither Cancel nor No, and no trench is kept.
        If newLayer.TestTrench IsNot Nothing Then
            'Return to the default cursor
            Cursor.Current = Cursors.Default

            dblResponse = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder3.DecodeString(490694912), Global.Resources.StringDecoder.GetString(1261223163), SharedState.strDialogTitle)
            Cursor.Current = Cursors.WaitCursor
        End If

        ' Cancel discards the clone without adding it; No keeps the layer but drops the copied
        ' test trench.
        If dblResponse = MsgBoxResult.Cancel Then
            GoTo showuitgangsscherm

        ElseIf dblResponse = MsgBoxResult.No Then
            newLayer.TestTrench = Nothing

        End If

        ' A kept test trench keeps its other data but loses its density, sieve, mass, asbestos and
        ' barcode values.
        If newLayer.TestTrench IsNot Nothing Then
            newLayer.TestTrench.Density = Nothing
            newLayer.TestTrench.FractionOnSieve = Nothing
            newLayer.TestTrench.MassSieved = Nothing
            newLayer.TestTrench.MassAsbestos = Nothing
            newLayer.TestTrench.BarcodeSamples = Nothing
        End If

        _currentDrilling.AddDrillingLevel(newLayer, True)
        ' The new level is selected after adding, so ShowLayer draws its row and focus goes to
        ' that row's second box.
        SelectDrillingLevel(intNewLayer)
        ShowLayer(_currentLevel, intNewLayer)
        _textBoxes(intNewLayer * 6 - 4).Focus()
        _textBoxes(intNewLayer * 6 - 4).SelectAll()

showuitgangsscherm:
        Cursor.Current = Cursors.Default
        SharedState.blnTextBoxChanged = True
        Me.Menu = _mainMenu    'Aktivate the toolbar

    End Sub
    ''' <summary>
    ''' Removes the last layer after confirmation, and replaces the only layer with an empty level
    ''' 1.
    ''' </summary>
    Private Sub ManageDrillingLevels(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuItemDeleteBottomLayer.Click

        Dim dblResponse As Double
        Dim i As Integer

        SharedState.blnTextBoxChanged = False '   To avoid KeyUp events to be triggered

        ' A match with the decoded value leaves the levels unchanged.
        If _currentDrilling.HandheldEditLock = [Shared].StringDecoder3.DecodeString(490695055) Then GoTo showuitgangsscherm
        If ValidateDrillingLevels() = False Then GoTo showuitgangsscherm

        ' Fields are synced before the prompt, so entered values are stored even when the user
        ' declines.
        SyncLevelFields()
        dblResponse = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder3.GetString(1261223132), [Shared].StringDecoder.Decode(490695156), SharedState.strDialogTitle)

        If dblResponse <> MsgBoxResult.Yes Then
            GoTo showuitgangsscherm
        End If

        Cursor.Current = Cursors.WaitCursor

        ' A drilling always keeps at least one level: the array is reset, level 1 is created, the
        ' drilling is reloaded and checkbox 1 is enabled again.
        If _currentDrilling.DrillingLevels.Length = 1 Then
            _currentLevel = New B2B6DataProjectSIKB2000DrillingDrillingLevel()
            _currentDrilling.DrillingLevels = Nothing
            CreateDrillingLevel(1)
            LoadDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))
            ShowDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))


            _checkBoxes(1).Enabled = True

        Else
            ' Only the last level is removed. Example with four levels: level 4 is selected and
            ' deleted, HideRowControls gets 4 to hide the vacated row, and checkbox 3 is enabled.
            SelectDrillingLevel(_currentDrilling.DrillingLevels.Length)
            _currentDrilling.DeleteDrillingLevel(_currentLevel, True)
            HideRowControls(_currentDrilling.DrillingLevels.Length + 1)

            _checkBoxes(_currentDrilling.DrillingLevels.Length * 1).Enabled = True

        End If
        ' With nine or fewer levels, the remaining buttons get a width of 31 times intPixelFactor;
        ' above nine, widths are left as they are.
        If _currentDrilling.DrillingLevels.Length <= 9 Then
            For i = 1 To _currentDrilling.DrillingLevels.Length
                _levelButtons(i).Width = 31 * SharedState.intPixelFactor

            Next
        End If
        _textBoxes(3).Focus()

showuitgangsscherm:
        Cursor.Current = Cursors.Default
        SharedState.blnTextBoxChanged = True
        Me.Menu = _mainMenu 'Aktivate the toolbar

    End Sub
#End Region
End Class
End Namespace

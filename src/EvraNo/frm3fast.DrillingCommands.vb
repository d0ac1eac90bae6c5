Imports System.Windows.Forms
Imports [Shared]

Namespace EvraNo
Partial Public Class frm3fast
    Inherits System.Windows.Forms.Form

#Region "Fields"
    'bool to check if there is a valid boorstaatnaam to return

#End Region  ' Fields

#Region " Code to handle control events"
    ''' <summary>
    ''' Runs only while blnComboBoxChanged is True; the other handlers clear that value before
    ''' changing the combobox from code, so their own changes are ignored here. Valid entries are
    ''' saved before the newly selected drilling is loaded. On invalid entries the selection is
    ''' undone.
    ''' </summary>
    Private Sub OnDrillingSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainComboBox.SelectedIndexChanged
        Dim blnPreviousComboBoxChanged As Boolean
        ' Without this check, a selection change made from code would run this handler again and
        ' save or reload data in the middle of another operation.
        If blnComboBoxChanged = True Then
            ' The name of the old drilling is saved before _drilling is replaced. The new
            ' drilling's ID is parsed from the combobox text.
            If CheckEntries() Then
                Cursor.Current = Cursors.WaitCursor
                SaveDrillingName()
                ' Show drilling data
                _drilling = FindSIKB2000Drilling(ParseLabCode(MainComboBox.Text), curProject)
                ' If the drilling has drilling levels...
                If _drilling.DrillingLevels IsNot Nothing Then
                    ' Starts editing at the level with ID 1 whenever the drilling has any levels.
                    _drillingLevel = FindDrillingLevel(1, _drilling)
                End If
                ResetDrillingView()
                InitializeView()
                _pendingIndex = MainComboBox.SelectedIndex
                ' With levels present, the first one is selected. With none, there is no selection
                ' to make, so the tab titles are refreshed directly.
                If MainListBox.Items.Count > 0 Then
                    MainListBox.SelectedIndex = 0
                Else
                    UpdateTabTitles()
                End If
                Cursor.Current = Cursors.Default
            Else
                ' Restore previous drilling
                blnPreviousComboBoxChanged = blnComboBoxChanged
                blnComboBoxChanged = False
                MainComboBox.SelectedIndex = _pendingIndex
                blnComboBoxChanged = blnPreviousComboBoxChanged
            End If
        End If
        Me.Menu = _mainMenu
    End Sub
    Private Sub OnLevelsRefresh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainListBox.SelectedIndexChanged
        UpdateTabTitles()
    End Sub
    ''' <summary>
    ''' The three change values are cleared for the whole operation and set True at the end, even
    ''' when CheckEntries fails. A new drilling is created only when the project already holds at
    ''' least one.
    ''' </summary>
    Private Sub OnAddDrillingClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intNextId As Integer
        Dim newDrilling As B2B6DataProjectSIKB2000Drilling
        blnComboBoxChanged = False
        blnListBoxChanged = False
        blnTextBoxChanged = False
        If CheckEntries() Then
            Cursor.Current = Cursors.WaitCursor
            ' The current name is saved only when the edit lock is not the string "False".
            If _drilling.HandheldEditLock <> "False" Then
                SaveDrillingName()
            End If
            intNextId = 0
            If curProject.SIKB2000Drillings.Length > 0 Then
                ResetDrillingView()
                ' Get highest drilling ID for current project
                intNextId = curProject.SIKB2000Drillings.Max(AddressOf GetDrillingId) + 1
                ' Create new drilling
                newDrilling = New B2B6DataProjectSIKB2000Drilling
                newDrilling.ID = intNextId
                newDrilling.DrillingName = BuildBatchName(intNextId, intCallingTool, curPartijkeuring)
                ' When this registry setting matches, the batch-based name is replaced by one from
                ' GetUniqueDrillingName.
                If ReadRegistryValue(StringDecoder.Decode(490694884)) = StringDecryptor.DecodeString(1261223145) Then
                    newDrilling.DrillingName = GetUniqueDrillingName(_drilling, curProject)
                End If
                ' Add the drilling
                blnBoringnaamIsValidated = False
                curProject.AddSIKB2000Drilling(newDrilling, False)
                If intCallingTool <> 10 Then
                    AddBatchDrillingEntry(intNextId, intCallingTool, curPartijkeuring)
                End If
                _drilling = FindSIKB2000Drilling(intNextId, curProject)
                ' Set the combobox properties correctly
                LoadDrillings(curProject.SIKB2000Drillings.Count() - 1)
                InitializeView()
                _pendingIndex = MainComboBox.SelectedIndex
                UpdateTabTitles()
            End If
        End If
        blnComboBoxChanged = True
        blnListBoxChanged = True
        blnTextBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub
    ''' <summary>
    ''' Builds a record from the drilling on screen with CreateDrillingRecord and stores it in the
    ''' project through AddSIKB2000Drilling with True. Nothing changes when that returns Nothing.
    ''' The name field then gets focus with its text selected for typing.
    ''' </summary>
    Private Sub OnEditDrillingClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim boorstaatObj As B2B6DataProjectSIKB2000Drilling
        Dim blnSelectionChanged As Boolean
        blnComboBoxChanged = False
        If CheckEntries() Then
            Cursor.Current = Cursors.WaitCursor
            If _drilling.HandheldEditLock <> "False" Then
                SaveDrillingName()
            End If
            If curProject.SIKB2000Drillings.Length > 0 Then
                boorstaatObj = CreateDrillingRecord(_drilling, curProject)
                If boorstaatObj IsNot Nothing Then
                    ResetDrillingView()
                    blnBoringnaamIsValidated = False
                    ' Update project with the drilling from screen
                    curProject.AddSIKB2000Drilling(boorstaatObj, True)
                    If intCallingTool <> 10 Then
                        AddBatchDrillingEntry(boorstaatObj.ID, intCallingTool, curPartijkeuring)
                    End If
                    ' Get updated drilling object
                    _drilling = FindSIKB2000Drilling(boorstaatObj.ID, curProject)
                    ' blnComboBoxChanged is kept around the reload and restored, and LoadDrillings
                    ' runs with it False, so the selection handler does not act on the reload.
                    blnSelectionChanged = blnComboBoxChanged
                    ' Set the combobox properties correctly
                    blnComboBoxChanged = False
                    LoadDrillings(curProject.SIKB2000Drillings.Count() - 1)
                    blnComboBoxChanged = blnSelectionChanged
                    InitializeView()
                    ' Give focus to the drilling name field
                    DrillingNameTextBox.Focus()
                    ' And select the field's contents
                    DrillingNameTextBox.SelectAll()
                    _pendingIndex = MainComboBox.SelectedIndex
                    ' Same level selection as after a combobox switch: the first level, or only a
                    ' tab title refresh when there are none.
                    If MainListBox.Items.Count > 0 Then
                        MainListBox.SelectedIndex = 0
                    Else
                        UpdateTabTitles()
                    End If
                End If
            End If
        End If
        blnComboBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub
    ''' <summary>
    ''' Runs the update handler nine times, so nine records are produced from the current drilling.
    ''' The registry value read first is kept in strOpzetFileName while another value is written for
    ''' the copies, and it is written out again after the loop.
    ''' </summary>
    Private Sub OnCopyDrillingsClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intCopyCounter As Integer
        Dim strOpzetFileName As String
        blnTextBoxChanged = False
        blnComboBoxChanged = False
        ' True on the first pass only. Each pass sets it False afterwards, and it is reset to True
        ' once the loop ends.
        blnMessageFor9xCopyMeetitem = True
        strOpzetFileName = ReadRegistryValue(StringDecoder.Decode(490694884))
        WriteRegistryValue(Resources.StringDecoder3.GetString(1261223201), StringDecoder.Decode(490694887))

        ' Each OnEditDrillingClick pass calls CheckEntries again and sets blnComboBoxChanged back
        ' to True when it finishes.
        If CheckEntries() Then
            Cursor.Current = Cursors.WaitCursor
            For intCopyCounter = 1 To 9
                OnEditDrillingClick(sender, e)
                blnMessageFor9xCopyMeetitem = False
            Next intCopyCounter
        End If

        'Restore original 9xcopy message and setting
        blnMessageFor9xCopyMeetitem = True
        WriteRegistryValue(Resources.CharTable.Decrypt(1261223141), strOpzetFileName)

        blnComboBoxChanged = True
        blnTextBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub
    ''' <summary>
    ''' A drilling whose edit lock is the string "True" is left untouched. Otherwise the user is
    ''' shown the batch names and barcode tied to the drilling, then asked to confirm.
    ''' </summary>
    Private Sub OnDeleteDrillingClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strBatchNames As String
        Dim blnMessageAnswer As Double

        blnComboBoxChanged = False
        If _drilling.HandheldEditLock <> "True" Then
            blnTextBoxChanged = False
            strBatchNames = GetAssignedBatchNames(_drilling, curProject)
            ' Batch names and the drilling barcode are joined with a separator. The message
            ' appears only when the result differs from the comparison value.
            strBatchNames = CombineWithSeparator(strBatchNames, StringDecryptor.DecodeString(1261223192), FindDrillingBarcode(_drilling, curProject))
            If strBatchNames <> StringDecoder3.DecodeString(490695052) Then
                MsgBox(Resources.CharTable.Decrypt(1261223188) & strBatchNames & Resources.StringDecoder3.GetString(1261223240))
            End If

            ' Have user confirm deletion
            blnMessageAnswer = CloseMessagePanel(Me, Resources.StringDecoder2.Decode(1261223198), Resources.StringDecoder3.GetString(1261223012), strDialogTitle)
            ' The answer is held as a Double and compared with the numeric MsgBoxResult.Yes value.
            If blnMessageAnswer = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                ' References to the drilling are cleared before it is deleted or replaced.
                ClearDrillingReferences(_drilling, curProject)
                ' Deleting the only drilling from calling tool 5 removes it and closes the form.
                ' No view is reloaded.
                If curProject.SIKB2000Drillings.Length = 1 And intCallingTool = 5 Then
                    ' Delete current SIKB2000Drilling from current project
                    curProject.DeleteSIKB2000Drilling(_drilling, True)
                    Close()
                Else
                    ' Anywhere else the project is never left without drillings. The last one is
                    ' swapped for a fresh drilling with ID 1 and a default name, and the old array
                    ' is set to Nothing first.
                    If curProject.SIKB2000Drillings.Length = 1 Then
                        ' Replace the last drilling with a new empty one
                        _drilling = New B2B6DataProjectSIKB2000Drilling
                        curProject.SIKB2000Drillings = Nothing
                        _drilling.ID = 1
                        _drilling.DrillingName = Resources.StringDecoder3.GetString(1261223200)
                        blnBoringnaamIsValidated = False
                        curProject.AddSIKB2000Drilling(_drilling, False)
                    Else
                        ' Delete current SIKB2000Drilling from current project
                        curProject.DeleteSIKB2000Drilling(_drilling, True)
                    End If
                    ResetDrillingView()
                    ' Set the combobox properties correctly
                    LoadDrillings(0)
                    ' Show drilling data related to the selected drilling
                    _drilling = FindSIKB2000Drilling(ParseLabCode(MainComboBox.Text), curProject)
                    InitializeView()
                    _pendingIndex = MainComboBox.SelectedIndex
                    If MainListBox.Items.Count > 0 Then
                        MainListBox.SelectedIndex = 0
                    Else
                        UpdateTabTitles()
                    End If
                End If
            End If
            blnTextBoxChanged = True
        End If
        blnComboBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub
    Private Sub OnExportDrillingsClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowDrillingReport(curProject)
        Me.Menu = _mainMenu
    End Sub
    Private Sub OnShowProjectDialogClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using showSampletakerForm As New MiscSettingsForm
            showSampletakerForm.curProject = curProject
            showSampletakerForm.ShowDialog()
        End Using
        Me.Menu = _mainMenu
    End Sub
    ''' <summary>
    ''' Adds a level after the highest existing ID unless ShowBouncedNotice returns True. The new
    ''' level is selected in the list afterwards.
    ''' </summary>
    Private Sub OnAddDrillingLevelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddLevelButton.Click
        Dim intNextID As Integer
        Dim newDrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel
        Dim firstDrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel

        blnListBoxChanged = False
        If Not ShowBouncedNotice() Then
            ' Get highest drilling level ID for current boring
            intNextID = GetMaxLevelId(_drilling) + 1
            ' Create new drilling level
            newDrillingLevel = New B2B6DataProjectSIKB2000DrillingDrillingLevel
            newDrillingLevel.ID = intNextID
            ' If new trajectory has ID 1...
            If newDrillingLevel.ID = 1 Then
                ' The first level of a drilling always starts with these fixed depth strings.
                newDrillingLevel.DepthTop = "2.5"
                newDrillingLevel.DepthBottom = "3.50"
            Else
                ' A new drilling level starts at the bottom of the last one and is 50 deep
                If newDrillingLevel.ID > 1 Then
                    firstDrillingLevel = FindDrillingLevel(GetMaxLevelId(_drilling), _drilling)
                    newDrillingLevel.DepthTop = firstDrillingLevel.DepthBottom
                    ' The bottom is the new top converted with CInt plus 50. The strings are
                    ' stored as whole numbers.
                    newDrillingLevel.DepthBottom = CStr(CInt(newDrillingLevel.DepthTop) + 50)
                End If
            End If
            ' Add the new drilling level
            _drilling.AddDrillingLevel(newDrillingLevel, True)

            ' A length of 1 after the add means this was the drilling's first level. Only then are
            ' the default samplers copied: row 1 always, and row 2 only when
            ' strMonsternemersArray(11, 1) is "False".
            If _drilling.DrillingLevels.Length = 1 Then
                ' Copy the default sampletakers to the drilling
                _drilling.Sampletaker1 = strMonsternemersArray(1, 1)
                _drilling.CompanySampletaker1 = strMonsternemersArray(1, 2)
                _drilling.CertificatesSampletaker1 = strMonsternemersArray(1, 3)
                If strMonsternemersArray(11, 1) = "False" Then
                    _drilling.Sampletaker2 = strMonsternemersArray(2, 1)
                    _drilling.CompanySampletaker2 = strMonsternemersArray(2, 2)
                    _drilling.CertificatesSampletaker2 = strMonsternemersArray(2, 3)
                End If
            End If

            FillLevelList(_drilling)
            ' The last list item is selected, which is the level just added.
            MainListBox.SelectedIndex = MainListBox.Items.Count - 1
            MainListBox.Focus()
        End If
        blnListBoxChanged = True
    End Sub
    ''' <summary>
    ''' Reports the selected list text. A message replaces it when the text equals the decoded
    ''' placeholder value.
    ''' </summary>
    Private Sub OnCheckNameClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainListBox.DoubleClick
        If MainListBox.Text = Resources.StringDecoder2.Decode(1261222983) Then
            MsgBox(Resources.StringDecoder.GetString(1261223202), MsgBoxStyle.Exclamation, strDialogTitle)
        Else
            MsgBox(MainListBox.Text, MsgBoxStyle.Information, strDialogTitle)
        End If
    End Sub
    ''' <summary>
    ''' Inserts an empty level at the position of the selected one and pushes
    ''' the following levels down one place. A new max ID is passed to CreateDrillingLevel before
    ''' the array is shifted.
    ''' </summary>
    Private Sub InsertDrillingLevelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objDrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel
        Dim intCurrentDrillingLevelId As Integer
        Dim drillingLevelDepthTop As String
        Dim intCounter1 As Integer, intCounter2 As Integer, intShellSortTemp As Integer

        If CheckEntries() Then
            Cursor.Current = Cursors.WaitCursor
            SaveDrillingName()
            intCurrentDrillingLevelId = 0
            If MainListBox.Text = Resources.StringDecoder2.Decode(1261222983) Then
                MsgBox(Resources.StringDecoder.GetString(1261223213), MsgBoxStyle.Information, strDialogTitle)
            Else
                ' The selected level's ID is used as its 1-based position in DrillingLevels. Its
                ' top depth is kept for the inserted level.
                intCurrentDrillingLevelId = ParseLabCode(MainListBox.Text)
                _drillingLevel = FindDrillingLevel(intCurrentDrillingLevelId, _drilling)
                drillingLevelDepthTop = _drillingLevel.DepthTop
                ' Drilling level ID is unique per drilling
                intShellSortTemp = _drilling.DrillingLevels.Max(AddressOf GetDrillingLevelId)
                intShellSortTemp = intShellSortTemp + 1
                CreateDrillingLevel(intShellSortTemp)

                ' Move the following drilling levels one place down
                For intCounter2 = UBound(_drilling.DrillingLevels) To intCurrentDrillingLevelId Step -1
                    _drilling.DrillingLevels(intCounter2) = _drilling.DrillingLevels(intCounter2 - 1)
                Next

                ' Create the array element to hold all properties
                objDrillingLevel = New B2B6DataProjectSIKB2000DrillingDrillingLevel()
                _drilling.DrillingLevels(intCurrentDrillingLevelId - 1) = objDrillingLevel
                ' First ID
                intCounter1 = 1
                ' Levels are renumbered 1, 2, 3 … in array order, so IDs match positions again and
                ' the selected ID now belongs to the inserted level.
                For Each objLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel In _drilling.DrillingLevels
                    objLevel.ID = intCounter1
                    intCounter1 = intCounter1 + 1
                Next

                _drillingLevel = FindDrillingLevel(intCurrentDrillingLevelId, _drilling)
                ' Top and bottom are both set to the old top, so the inserted interval starts with
                ' zero thickness just above the level it pushed down.
                _drillingLevel.DepthTop = drillingLevelDepthTop
                _drillingLevel.DepthBottom = drillingLevelDepthTop
                _drillingLevel.IdCreationDate = FormatDateTimeWithSeconds(DateTime.Now)
                ' Samplers are filled from the defaults only where the field still equals the
                ' empty comparison value. The second sampler also depends on
                ' strMonsternemersArray(11, 1).
                If _drillingLevel.Sampletaker1 = Resources.StringDecoder2.Decode(1261222983) Then
                    _drillingLevel.Sampletaker1 = strMonsternemersArray(1, 1)
                    _drillingLevel.CompanySampletaker1 = strMonsternemersArray(1, 2)
                    _drillingLevel.CertificatesSampletaker1 = strMonsternemersArray(1, 3)
                End If
                If _drillingLevel.Sampletaker2 = StringDecoder.Decode(490695054) And strMonsternemersArray(11, 1) = Resources.StringDecoder3.GetString(1261223134) Then
                    _drillingLevel.Sampletaker2 = strMonsternemersArray(2, 1)
                    _drillingLevel.CompanySampletaker2 = strMonsternemersArray(2, 2)
                    _drillingLevel.CertificatesSampletaker2 = strMonsternemersArray(2, 3)
                End If

                ' Show current drilling levels
                InitializeView()
                ' The selection stays on the inserted level, at list index ID minus 1.
                MainListBox.SelectedIndex = intCurrentDrillingLevelId - 1
                MainListBox.Focus()
            End If
        End If
        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub
#End Region  ' Code to handle control events

End Class
End Namespace

Namespace EvraNo
    Partial Public Class frm3fast
        Inherits Form

        Private Sub AddSampleClick(ByVal Sender As Object, ByVal e As EventArgs)
            Dim NewBarcode As String
            ' If ChoiceList shows this decoded text, the user is warned and no sample is added.
            ' The same text is later passed to LoadBarcodeSamples.
            If ChoiceList.Text = Global.[Shared].StringDecoder2.DecodeString(490695055) Then
                MsgBox(Global.[Shared].StringDecoder3.DecodeString(490695037), MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
                Exit Sub
            Else
                ' Default barcode. It is used only when ChoiceList shows the decoded text tested
                ' below; any other entry becomes the barcode itself.
                NewBarcode = Global.[Shared].StringDecoder3.DecodeString(490695052)
            End If
            If ChoiceList.Text <> Global.[Shared].StringDecoder.Decode(490695054) Then
                NewBarcode = ChoiceList.Text
            End If
            ' The returned sample's TransportedToLab is cleared. The list is then reloaded so that
            ' the barcode exists as an item before DetailList.SelectedItem is set to it.
            _barcodeSample = FindBarcodeSample(NewBarcode, _drillingLevel)
            _barcodeSample.TransportedToLab = Nothing
            LoadBarcodeSamples(_drillingLevel, Global.[Shared].StringDecoder2.DecodeString(490695055))
            DetailList.SelectedItem = _barcodeSample.Barcode
            ' Clearing the choice means the next add starts from an empty selection.
            ' RefreshLevelList then redraws the level list after the samples have changed.
            ChoiceList.SelectedIndex = -1
            RefreshLevelList()
        End Sub

        Private Sub DeleteSampleClick(ByVal Sender As Object, ByVal e As EventArgs)
            Dim dblAnswer As Double
            Dim strBarcode As String

            ' The wait cursor stays on for the whole method. It is switched to the default only
            ' around the confirmation prompt and again at the end.
            Cursor.Current = Cursors.WaitCursor
            ' A warning is shown only when both lists show these decoded texts. If either list has
            ' a real entry, a barcode is worked out below.
            If ChoiceList.Text = Global.Resources.CharTable.Decrypt(1261222980) And DetailList.Text = Global.Resources.StringDecoder2.Decode(1261222983) Then
                MsgBox(Global.[Shared].StringDecoder3.DecodeString(490695036), MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
            Else
                ' Barcode precedence is DetailList text, then ChoiceList text, then this default.
                ' For example, with ChoiceList "A1" and DetailList "B2", "B2" is the one deleted.
                strBarcode = Global.[Shared].StringDecoder3.DecodeString(490695052)
                If ChoiceList.Text <> Global.[Shared].StringDecoder.Decode(490695054) Then
                    strBarcode = ChoiceList.Text
                End If
                If DetailList.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then
                    strBarcode = DetailList.Text
                End If
                ' 6 is the only answer that lets the deletion go ahead. It is preset so that a
                ' barcode not found anywhere in curProject is removed without asking. A barcode
                ' the project does contain is removed only if the prompt also returns 6.
                dblAnswer = MsgBoxResult.Yes
                If Global.[Shared].DrillingHelpers.ProjectContainsBarcode(strBarcode, curProject) Then
                    ' The normal cursor is shown while the user answers the prompt, then the wait
                    ' cursor comes back for the deletion.
                    Cursor.Current = Cursors.Default
                    dblAnswer = Global.[Shared].DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder3.GetString(1261223097), Global.[Shared].StringDecoder.Decode(490695156), Global.[Shared].SharedState.strDialogTitle)
                    Cursor.Current = Cursors.WaitCursor
                End If
                ' A level with no BarcodeSamples collection is skipped, so nothing is deleted and
                ' no error is raised.
                If dblAnswer = MsgBoxResult.Yes AndAlso _drillingLevel.BarcodeSamples IsNot Nothing Then
                    For Each curDocumentSample As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample In _drillingLevel.BarcodeSamples
                        If curDocumentSample.Barcode = strBarcode Then
                            ' Deletes only the first sample with a matching barcode and leaves the
                            ' loop at once, so enumeration never continues over the collection it
                            ' just changed.
                            _drillingLevel.DeleteBarcodeSample(curDocumentSample, True)
                            Exit For
                        End If
                    Next
                End If
            End If
            ' The samples and the level list are reloaded on every path, including after the
            ' warning or a declined prompt.
            LoadBarcodeSamples(_drillingLevel, Global.[Shared].StringDecryptor.DecodeString(1261222979))
            RefreshLevelList()
            Cursor.Current = Cursors.Default
        End Sub

        Private Sub GenerateLevelsClick(ByVal Sender As Object, ByVal e As EventArgs)
            Dim intNewId As Integer
            Dim intStep As Integer
            Dim intTop As Integer
            Dim intBottom As Integer
            Dim orgDrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel

            Cursor.Current = Cursors.WaitCursor
            ' Nothing is split unless ValidateTextEntry passes. The level list is still refreshed
            ' and the menu restored afterwards.
            If ValidateTextEntry() Then
                intNewId = 0
                ' If MainListBox shows this decoded text, the user is warned and the levels stay
                ' as they are.
                If MainListBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) Then
                    MsgBox(Global.[Shared].StringDecoder2.DecodeString(490694852), MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
                Else
                    ' The text of the clicked menu item picks the interval size: 50 if it contains
                    ' the first decoded text, 100 if it contains the second. The second check wins
                    ' when both match.
                    If Global.[Shared].DrillingHelpers.HasSubstring(Global.[Shared].StringDecoder2.DecodeString(490694855), CType(Sender, MenuItem).Text) Then
                        intStep = 50
                    End If
                    If Global.[Shared].DrillingHelpers.HasSubstring(Global.Resources.StringDecoder3.GetString(1261223210), CType(Sender, MenuItem).Text) Then
                        intStep = 100
                    End If
                    _drillingLevel = Global.[Shared].DrillingHelpers.FindDrillingLevel(Global.[Shared].DrillingHelpers.ParseLabCode(OptionList.Text), _drilling)
                    ' A deep copy of the selected level is kept because the level itself is
                    ' deleted below. Every new piece is cloned from this copy, and its ID is used
                    ' to reselect afterwards.
                    orgDrillingLevel = Global.[Shared].DeepCloner.CloneAs(Of B2B6DataProjectSIKB2000DrillingDrillingLevel)(_drillingLevel)
                    intTop = Global.[Shared].DrillingHelpers.ParseIntegerSafe(orgDrillingLevel.DepthTop)
                    intBottom = Global.[Shared].DrillingHelpers.ParseIntegerSafe(orgDrillingLevel.DepthBottom)
                    ' New pieces take consecutive IDs starting at the original level's ID, so the
                    ' first piece inherits the original's number.
                    intNewId = _drillingLevel.ID
                    ' A split happens only when the level spans more than one full interval. For
                    ' example, 0–50 with step 50 stays as it is, while 0–120 is split.
                    If intBottom > intTop + intStep Then
                        ' For the last level (highest ID), the pieces are appended with
                        ' AddDrillingLevel after the original is removed.
                        If _drillingLevel.ID = Global.[Shared].DrillingHelpers.GetMaxLevelId(_drilling) Then
                            _drilling.DeleteDrillingLevel(_drillingLevel, True)
                            ' Worked example: top 0, bottom 120, step 50 gives depths 0, 50 and
                            ' 100, which become levels 0–50, 50–100 and 100–120 with IDs n, n+1
                            ' and n+2. The bottom of each piece is capped at the original bottom.
                            For intDepth As Integer = intTop To intBottom Step intStep
                                Dim newDrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel = Global.[Shared].DeepCloner.CloneAs(Of B2B6DataProjectSIKB2000DrillingDrillingLevel)(orgDrillingLevel)
                                newDrillingLevel.ID = intNewId
                                newDrillingLevel.DepthTop = CStr(intDepth)
                                newDrillingLevel.DepthBottom = CStr(If(intDepth + intStep > intBottom, intBottom, intDepth + intStep))
                                ' When the span divides evenly (say 0–150 with step 50), the loop
                                ' also reaches depth 150. That piece would be 150–150, so it is
                                ' skipped and the ID is not advanced.
                                If newDrillingLevel.DepthTop <> newDrillingLevel.DepthBottom Then
                                    ' Only the piece that starts at the original top keeps the
                                    ' samples, layer remark, test trench and stirred values. Every
                                    ' deeper piece has them cleared, so no sample is duplicated.
                                    If Global.[Shared].DrillingHelpers.ParseIntegerSafe(newDrillingLevel.DepthTop) <> Global.[Shared].DrillingHelpers.ParseIntegerSafe(orgDrillingLevel.DepthTop) Then
                                        newDrillingLevel.BarcodeSamples = Nothing
                                        newDrillingLevel.LayerRemark = Nothing
                                        newDrillingLevel.TestTrench = Nothing
                                        newDrillingLevel.Stirred = Nothing
                                    End If
                                    _drilling.AddDrillingLevel(newDrillingLevel, True)
                                    intNewId += 1
                                End If
                            Next
                        ElseIf _drillingLevel.ID < Global.[Shared].DrillingHelpers.GetMaxLevelId(_drilling) Then
                            _drilling.DeleteDrillingLevel(_drillingLevel, True)
                            For intDepth As Integer = intTop To intBottom Step intStep
                                Dim newDrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel = Global.[Shared].DeepCloner.CloneAs(Of B2B6DataProjectSIKB2000DrillingDrillingLevel)(orgDrillingLevel)
                                newDrillingLevel.ID = intNewId
                                newDrillingLevel.DepthTop = CStr(intDepth)
                                newDrillingLevel.DepthBottom = CStr(If(intDepth + intStep > intBottom, intBottom, intDepth + intStep))
                                If newDrillingLevel.DepthTop <> newDrillingLevel.DepthBottom Then
                                    If Global.[Shared].DrillingHelpers.ParseIntegerSafe(newDrillingLevel.DepthTop) <> Global.[Shared].DrillingHelpers.ParseIntegerSafe(orgDrillingLevel.DepthTop) Then
                                        newDrillingLevel.BarcodeSamples = Nothing
                                        newDrillingLevel.LayerRemark = Nothing
                                        newDrillingLevel.TestTrench = Nothing
                                        newDrillingLevel.Stirred = Nothing
                                    End If
                                    InsertDrillingLevel(intNewId, newDrillingLevel, _drilling)
                                    intNewId += 1
                                End If
                            Next
                        End If
                    End If
                    ' Reselects by the original ID, which after a split belongs to the first
                    ' piece. Without a split, it finds the unchanged level.
                    _drillingLevel = Global.[Shared].DrillingHelpers.FindDrillingLevel(orgDrillingLevel.ID, _drilling)
                End If
            End If
            RefreshLevelList()
            Cursor.Current = Cursors.Default
            ' Puts the form's main menu back after the click.
            Menu = _mainMenu
        End Sub

        Private Sub ToggleSampleMenuClick(ByVal Sender As Object, ByVal e As EventArgs)
            ' Passes the item stored by BuildMenu, so the toggle acts on the checksum item of the
            ' current tab 2 menu.
            Global.[Shared].DrillingHelpers.ToggleBarcodeChecksum(CheckMenuItem, True)
        End Sub

        Private Sub BuildMenu()
            ' The menu is rebuilt only when the shared tab-changed flag is set. This method never
            ' resets the flag.
            If Global.[Shared].SharedState.blnTabIndexChanged Then
                ' Removes from the front until the collection is empty. This drops the old items
                ' together with the Click handlers that were attached to them.
                While CommandsMenuItem.MenuItems.Count > 0
                    CommandsMenuItem.MenuItems.Remove(CommandsMenuItem.MenuItems(0))
                End While

                ' Tab 0 gets drilling and level commands, tab 1 gets the level list and an option
                ' item, and tab 2 gets sample and split commands. The File/Save item is added last
                ' for every tab.
                If MainTabControl.SelectedIndex = 0 Then
                    Dim mnuDrilling As New MenuItem
                    CommandsMenuItem.MenuItems.Add(mnuDrilling)
                    mnuDrilling.Text = Global.Resources.StringDecoder2.Decode(1261223206)
                    Dim mnuAddDrilling As New MenuItem
                    mnuDrilling.MenuItems.Add(mnuAddDrilling)
                    mnuAddDrilling.Text = Global.Resources.CharTable.Decrypt(1261223193)
                    AddHandler mnuAddDrilling.Click, AddressOf OnAddDrillingClick
                    Dim mnuEditDrilling As New MenuItem
                    mnuDrilling.MenuItems.Add(mnuEditDrilling)
                    mnuEditDrilling.Text = Global.Resources.StringDecoder3.GetString(1261223221)
                    AddHandler mnuEditDrilling.Click, AddressOf OnEditDrillingClick
                    Dim mnuCopyDrillings As New MenuItem
                    mnuDrilling.MenuItems.Add(mnuCopyDrillings)
                    mnuCopyDrillings.Text = Global.[Shared].StringDecryptor.DecodeString(1261223207)
                    AddHandler mnuCopyDrillings.Click, AddressOf OnCopyDrillingsClick
                    Dim mnuDeleteDrilling As New MenuItem
                    mnuDrilling.MenuItems.Add(mnuDeleteDrilling)
                    mnuDeleteDrilling.Text = Global.[Shared].StringDecoder2.DecodeString(490694854)
                    AddHandler mnuDeleteDrilling.Click, AddressOf OnDeleteDrillingClick
                    Dim mnuExportDrillings As New MenuItem
                    mnuDrilling.MenuItems.Add(mnuExportDrillings)
                    mnuExportDrillings.Text = Global.[Shared].StringDecoder.Decode(490694911)
                    AddHandler mnuExportDrillings.Click, AddressOf OnExportDrillingsClick
                    Dim mnuProjectDialog As New MenuItem
                    mnuDrilling.MenuItems.Add(mnuProjectDialog)
                    mnuProjectDialog.Text = Global.[Shared].StringDecoder3.DecodeString(490694870)
                    AddHandler mnuProjectDialog.Click, AddressOf OnShowProjectDialogClick
                    Dim mnuLevels As New MenuItem
                    CommandsMenuItem.MenuItems.Add(mnuLevels)
                    mnuLevels.Text = Global.Resources.StringDecoder3.GetString(1261223123)
                    Dim mnuSaveLevels As New MenuItem
                    mnuLevels.MenuItems.Add(mnuSaveLevels)
                    mnuSaveLevels.Text = Global.Resources.StringDecoder2.Decode(1261223201)
                    AddHandler mnuSaveLevels.Click, AddressOf InsertDrillingLevelClick
                    Dim mnuDeleteLevel As New MenuItem
                    mnuLevels.MenuItems.Add(mnuDeleteLevel)
                    mnuDeleteLevel.Text = Global.Resources.StringDecoder2.Decode(1261223200)
                    AddHandler mnuDeleteLevel.Click, AddressOf DeleteDrillingLevelClick
                    Dim mnuAddLevel As New MenuItem
                    mnuLevels.MenuItems.Add(mnuAddLevel)
                    mnuAddLevel.Text = Global.Resources.StringDecoder2.Decode(1261223138)
                    AddHandler mnuAddLevel.Click, AddressOf AddDrillingLevelClick
                    Dim mnuDeleteLastLevel As New MenuItem
                    mnuLevels.MenuItems.Add(mnuDeleteLastLevel)
                    mnuDeleteLastLevel.Text = Global.Resources.StringDecoder2.Decode(1261223203)
                    AddHandler mnuDeleteLastLevel.Click, AddressOf DeleteLastDrillingLevelClick
                    Dim mnuSaveLevel As New MenuItem
                    mnuLevels.MenuItems.Add(mnuSaveLevel)
                    mnuSaveLevel.Text = Global.Resources.StringDecoder2.Decode(1261223202)
                    AddHandler mnuSaveLevel.Click, AddressOf RemoveTestTrenchClick
                End If

                If MainTabControl.SelectedIndex = 1 Then
                    Dim mnuLevelList As New MenuItem
                    CommandsMenuItem.MenuItems.Add(mnuLevelList)
                    mnuLevelList.Text = Global.Resources.StringDecoder.GetString(1261223208)
                    Dim mnuShowLevelList As New MenuItem
                    mnuLevelList.MenuItems.Add(mnuShowLevelList)
                    mnuShowLevelList.Text = Global.[Shared].StringDecoder3.DecodeString(490694865)
                    AddHandler mnuShowLevelList.Click, AddressOf ShowLevelListClick
                    Dim mnuOptions As New MenuItem
                    CommandsMenuItem.MenuItems.Add(mnuOptions)
                    mnuOptions.Text = Global.Resources.StringDecoder3.GetString(1261223220)
                    Dim mnuOption As New MenuItem
                    mnuOptions.MenuItems.Add(mnuOption)
                    ' The option item's text depends on which of two decoded values the shared NEN
                    ' 5104 setting holds. If it holds neither, the item is left without text.
                    AddHandler mnuOption.Click, AddressOf ToggleGroundCodeClick
                    If Global.[Shared].SharedState.strNen5104GrondCodeAanUit = Global.Resources.StringDecoder2.Decode(1261223167) Then
                        mnuOption.Text = Global.Resources.StringDecoder2.Decode(1261223213)
                    End If
                    If Global.[Shared].SharedState.strNen5104GrondCodeAanUit = Global.Resources.StringDecoder2.Decode(1261223166) Then
                        mnuOption.Text = Global.Resources.StringDecoder2.Decode(1261223212)
                    End If
                    OptionMenuItem = mnuOption
                End If

                If MainTabControl.SelectedIndex = 2 Then
                    Dim mnuSamples As New MenuItem
                    CommandsMenuItem.MenuItems.Add(mnuSamples)
                    mnuSamples.Text = Global.[Shared].StringDecoder3.DecodeString(490694864)
                    Dim mnuSaveSample As New MenuItem
                    mnuSamples.MenuItems.Add(mnuSaveSample)
                    mnuSaveSample.Text = Global.[Shared].StringDecryptor.DecodeString(1261223206)
                    AddHandler mnuSaveSample.Click, AddressOf SaveBarcodeSample
                    Dim mnuAddSample As New MenuItem
                    mnuSamples.MenuItems.Add(mnuAddSample)
                    mnuAddSample.Text = Global.[Shared].StringDecryptor.DecodeString(1261223102)
                    AddHandler mnuAddSample.Click, AddressOf AddSampleClick
                    Dim mnuDeleteSample As New MenuItem
                    mnuSamples.MenuItems.Add(mnuDeleteSample)
                    mnuDeleteSample.Text = Global.[Shared].StringDecryptor.DecodeString(1261223201)
                    AddHandler mnuDeleteSample.Click, AddressOf DeleteSampleClick
                    Dim mnuChecksum As New MenuItem
                    mnuSamples.MenuItems.Add(mnuChecksum)
                    AddHandler mnuChecksum.Click, AddressOf ToggleSampleMenuClick
                    ' The checksum item's text reflects the shared Code 39 checksum setting. It
                    ' stays empty when the setting matches neither decoded value.
                    If Global.[Shared].SharedState.strBarcode39Checksum = Global.[Shared].StringDecryptor.DecodeString(1261223155) Then
                        mnuChecksum.Text = Global.[Shared].StringDecryptor.DecodeString(1261223200)
                    End If
                    If Global.[Shared].SharedState.strBarcode39Checksum = Global.[Shared].StringDecryptor.DecodeString(1261223152) Then
                        mnuChecksum.Text = Global.[Shared].StringDecryptor.DecodeString(1261223203)
                    End If
                    CheckMenuItem = mnuChecksum
                    ' Both split items run GenerateLevelsClick. That handler tells them apart only
                    ' by their text, so changing either text changes the step it picks.
                    Dim mnuGenerate As New MenuItem
                    CommandsMenuItem.MenuItems.Add(mnuGenerate)
                    mnuGenerate.Text = Global.[Shared].StringDecoder2.DecodeString(490694849)
                    Dim mnuGenerateFirst As New MenuItem
                    mnuGenerate.MenuItems.Add(mnuGenerateFirst)
                    mnuGenerateFirst.Text = Global.Resources.StringDecoder.GetString(1261223211)
                    AddHandler mnuGenerateFirst.Click, AddressOf GenerateLevelsClick
                    Dim mnuGenerateSecond As New MenuItem
                    mnuGenerate.MenuItems.Add(mnuGenerateSecond)
                    mnuGenerateSecond.Text = Global.Resources.StringDecoder.GetString(1261223210)
                    AddHandler mnuGenerateSecond.Click, AddressOf GenerateLevelsClick
                End If

                ' Built after the tab-specific groups so that File always sits last in the menu.
                Dim mnuFile As New MenuItem
                CommandsMenuItem.MenuItems.Add(mnuFile)
                mnuFile.Text = Global.Resources.StringDecoder2.Decode(1261223215)
                Dim mnuSave As New MenuItem
                mnuFile.MenuItems.Add(mnuSave)
                mnuSave.Text = Global.Resources.CharTable.Decrypt(1261223013)
                AddHandler mnuSave.Click, AddressOf OnSaveClick
            End If
        End Sub

        Private Sub UpdateTabTitles()
            ' Needs at least four tab pages. With drillings listed, tab 1 shows a decoded prefix
            ' plus the lab code parsed from the selected MainListBox text. Otherwise all three
            ' titles fall back to fixed decoded texts.
            If MainListBox.Items.Count > 0 Then
                MainTabControl.TabPages(1).Text = Global.[Shared].StringDecoder3.DecodeString(490694867) & Global.[Shared].DrillingHelpers.ParseLabCode(MainListBox.Text).ToString
                MainTabControl.TabPages(2).Text = Global.[Shared].StringDecoder.Decode(490694910)
                MainTabControl.TabPages(3).Text = Global.Resources.StringDecoder.GetString(1261223221)
            Else
                MainTabControl.TabPages(1).Text = Global.Resources.StringDecoder3.GetString(1261223223)
                MainTabControl.TabPages(2).Text = Global.[Shared].StringDecoder3.DecodeString(490694866)
                MainTabControl.TabPages(3).Text = Global.Resources.StringDecoder3.GetString(1261223206)
            End If
        End Sub

        Private Sub UpdateSampleTabTitle()
            ' Same idea as UpdateTabTitles but driven by OptionList: tab 1 shows the parsed lab
            ' code of the selected option, or a fixed decoded title when the list is empty.
            If OptionList.Items.Count > 0 Then
                MainTabControl.TabPages(1).Text = Global.[Shared].StringDecoder.Decode(490694905) & Global.[Shared].DrillingHelpers.ParseLabCode(OptionList.Text).ToString
            Else
                MainTabControl.TabPages(1).Text = Global.Resources.StringDecoder.GetString(1261223220)
            End If
        End Sub

        Private Sub ResetDrillingView()
            ' Resets the text box to a fixed decoded text and empties the list, leaving no
            ' drilling shown.
            DrillingNameTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
            MainListBox.Items.Clear()
        End Sub

        ''' <summary>
        ''' Fills the combo box in the same order as curProject.SIKB2000Drillings, each item being
        ''' the ID, a decoded separator and the name. SelectDrillingById relies on that order.
        ''' </summary>
        Private Sub LoadDrillings(ByVal intSelectedIndex As Integer)
            MainComboBox.Items.Clear()
            If curProject.SIKB2000Drillings IsNot Nothing Then
                For Each drilling As B2B6DataProjectSIKB2000Drilling In curProject.SIKB2000Drillings
                    MainComboBox.Items.Add(CStr(drilling.ID) & Global.Resources.StringDecoder2.Decode(1261223278) & drilling.DrillingName)
                Next
            End If
            ' The caller must pass -1 or an index below the new item count. When the project has
            ' no drillings the list is empty, so only -1 is valid.
            MainComboBox.SelectedIndex = intSelectedIndex
        End Sub

        ''' <summary>
        ''' Finds the position of the drilling with this ID in the project collection and selects
        ''' that row. This only works while the combo box rows line up with the collection as
        ''' LoadDrillings built them. An empty combo box or an unknown ID leaves the selection
        ''' unchanged.
        ''' </summary>
        Private Sub SelectDrillingById(ByVal intDrillingId As Integer)
            Dim intIndex As Integer = 0
            If MainComboBox.Items.Count > 0 Then
                If curProject.SIKB2000Drillings IsNot Nothing Then
                    For Each drilling As B2B6DataProjectSIKB2000Drilling In curProject.SIKB2000Drillings
                        If drilling.ID = intDrillingId Then
                            MainComboBox.SelectedIndex = intIndex
                            Exit For
                        End If
                        intIndex += 1
                    Next
                End If
            End If
        End Sub
    End Class
End Namespace

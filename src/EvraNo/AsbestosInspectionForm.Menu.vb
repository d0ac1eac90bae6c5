Namespace EvraNo
Partial Public Class AsbestosInspectionForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Removes at most one barcode sample from the selected material. The barcode is chosen from
    ''' the two barcode lists, confirmation is asked only when the project already holds that barcode,
    ''' and the lists are then redrawn. A wait cursor is shown throughout, except while the prompt
    ''' is open.
    ''' </summary>
    Private Sub DeleteSampleClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim intAnswer As Double
        Dim strBarcode As String
        Dim bcsBarcodeSample As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample
        Dim bcsBarcodeSamples() As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample
        Dim i As Integer

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' When both lists hold their marker values there is nothing to delete, so a warning is
        ' shown and the deletion branch is skipped. The refresh at the end still runs.
        If LabBarcodesListBox.Text = Resources.StringDecoder2.Decode(1261222983) And SavedBarcodesListBox.Text = [Shared].StringDecoder3.DecodeString(490695052) Then
            MsgBox([Shared].StringDecoder.Decode(490695471), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
        Else

            ' Starts from a default barcode, then lets each list override it. SavedBarcodesListBox is
            ' checked after LabBarcodesListBox, so if both hold real text, its text wins.
            strBarcode = [Shared].StringDecoder.Decode(490695054)
            If LabBarcodesListBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
                strBarcode = LabBarcodesListBox.Text
            End If

            If SavedBarcodesListBox.Text <> Resources.StringDecoder2.Decode(1261222983) Then
                strBarcode = SavedBarcodesListBox.Text
            End If

            ' Preset to the value the deletion test accepts. When the barcode is not found in the
            ' project, no prompt is shown and the deletion attempt goes ahead.
            intAnswer = DialogResult.Yes

            If [Shared].DrillingHelpers.ProjectContainsBarcode(strBarcode, curProject) Then
                ' Confirm to delete
                System.Windows.Forms.Cursor.Current = Cursors.Default
                ' The cursor is reset around this call so the user does not see a wait cursor over
                ' the confirmation panel. Any returned value other than 6 skips the deletion.
                intAnswer = [Shared].DrillingHelpers.CloseMessagePanel(Me, Resources.StringDecoder.GetString(1261223638), [Shared].StringDecoder2.DecodeString(490695103), [Shared].SharedState.strDialogTitle)
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            End If

            If intAnswer = DialogResult.Yes Then
                bcsBarcodeSamples = _selectedMaterial.BarcodeSamples
                ' Linear scan by barcode text. Exit For stops at the first match, so if two
                ' samples share a barcode only the earlier one is removed per click. An empty
                ' array leaves the loop unrun and deletes nothing.
                For i = 0 To bcsBarcodeSamples.Length - 1
                    bcsBarcodeSample = bcsBarcodeSamples(i)
                    If bcsBarcodeSample.Barcode = strBarcode Then
                        _selectedMaterial.DeleteBarcodeSample(bcsBarcodeSample, True)
                        Exit For
                    End If
                Next
            End If
        End If

        ' Runs on every path, including the warning path, so the barcode lists and the space list
        ' are always rebuilt from _selectedMaterial after a click.
        FillBarcodeLists(_selectedMaterial, Resources.StringDecoder3.GetString(1261222982))

        Me.RefreshSpaceList()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Relies on _extraMenuItem having been stored by an earlier BuildMenu call on the samples tab.
    ''' </summary>
    Private Sub RemoveSampleMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        [Shared].DrillingHelpers.ToggleBarcodeChecksum(_extraMenuItem, True)
    End Sub

    ''' <summary>
    ''' Rebuilds the submenus under ExitMenuItem to match MainTabs.SelectedIndex. Tab 0 gets
    ''' inspection and space menus, tab 1 a material menu and tab 2 a samples menu. Any index,
    ''' including ones above 2, also gets the trailing menu with the save item. Nothing is rebuilt
    ''' unless blnTabIndexChanged is set, and this method does not clear that flag.
    ''' </summary>
    Private Sub BuildMenu()
        Dim inspectionMenu As MenuItem
        Dim newInspectionItem As MenuItem
        Dim addInspectionItem As MenuItem
        Dim deleteInspectionItem As MenuItem
        Dim saveInspectionItem As MenuItem
        Dim spaceMenu As MenuItem
        Dim moveUpItem As MenuItem
        Dim moveDownItem As MenuItem
        Dim deleteSpaceItem As MenuItem

        If Not [Shared].SharedState.blnTabIndexChanged Then Exit Sub

        ' Removes every existing child first, so repeated calls replace the menu rather than
        ' appending duplicate entries and handlers.
        Do While ExitMenuItem.MenuItems.Count > 0
            ExitMenuItem.MenuItems.Remove(ExitMenuItem.MenuItems(0))
        Loop

        If MainTabs.SelectedIndex = 0 Then
            inspectionMenu = New MenuItem()
            ExitMenuItem.MenuItems.Add(inspectionMenu)
            inspectionMenu.Text = Resources.StringDecoder2.Decode(1261223656)

            newInspectionItem = New MenuItem()
            inspectionMenu.MenuItems.Add(newInspectionItem)
            newInspectionItem.Text = Resources.CharTable.Decrypt(1261223638)
            ' Two separate handlers are wired here: AddInspection for this item and
            ' OnAddInspectionClick for the next. Keep them distinct when editing.
            AddHandler newInspectionItem.Click, AddressOf AddInspection

            addInspectionItem = New MenuItem()
            inspectionMenu.MenuItems.Add(addInspectionItem)
            addInspectionItem.Text = Resources.StringDecoder3.GetString(1261223626)
            AddHandler addInspectionItem.Click, AddressOf OnAddInspectionClick

            deleteInspectionItem = New MenuItem()
            inspectionMenu.MenuItems.Add(deleteInspectionItem)
            deleteInspectionItem.Text = [Shared].StringDecryptor.DecodeString(1261223475)
            AddHandler deleteInspectionItem.Click, AddressOf OnDeleteInspectionClick

            saveInspectionItem = New MenuItem()
            inspectionMenu.MenuItems.Add(saveInspectionItem)
            saveInspectionItem.Text = [Shared].StringDecoder2.DecodeString(490695650)
            AddHandler saveInspectionItem.Click, AddressOf OnSaveClick

            spaceMenu = New MenuItem()
            ExitMenuItem.MenuItems.Add(spaceMenu)
            spaceMenu.Text = Resources.CharTable.Decrypt(1261223633)

            moveUpItem = New MenuItem()
            spaceMenu.MenuItems.Add(moveUpItem)
            moveUpItem.Text = [Shared].StringDecoder.Decode(490695470)
            AddHandler moveUpItem.Click, AddressOf MoveSpaceUp

            moveDownItem = New MenuItem()
            spaceMenu.MenuItems.Add(moveDownItem)
            moveDownItem.Text = [Shared].StringDecoder.Decode(490695465)
            AddHandler moveDownItem.Click, AddressOf MoveSpaceDown

            deleteSpaceItem = New MenuItem()
            spaceMenu.MenuItems.Add(deleteSpaceItem)
            deleteSpaceItem.Text = [Shared].StringDecoder.Decode(490695464)
            AddHandler deleteSpaceItem.Click, AddressOf DeleteSpace
        End If

        Dim materialMenu As MenuItem
        Dim addMaterialItem As MenuItem
        Dim saveMaterialItem As MenuItem

        If MainTabs.SelectedIndex = 1 Then
            materialMenu = New MenuItem()
            ExitMenuItem.MenuItems.Add(materialMenu)
            materialMenu.Text = Resources.StringDecoder2.Decode(1261223659)

            addMaterialItem = New MenuItem()
            materialMenu.MenuItems.Add(addMaterialItem)
            addMaterialItem.Text = [Shared].StringDecoder2.DecodeString(490695677)
            AddHandler addMaterialItem.Click, AddressOf OnAddMaterialClick

            saveMaterialItem = New MenuItem()
            materialMenu.MenuItems.Add(saveMaterialItem)
            saveMaterialItem.Text = [Shared].StringDecoder2.DecodeString(490695676)
            AddHandler saveMaterialItem.Click, AddressOf OnMaterialSaveClicked
        End If

        Dim sampleMenu As MenuItem
        Dim barcodeItem As MenuItem
        Dim cancelSampleItem As MenuItem
        Dim deleteSampleItem As MenuItem
        Dim checklistItem As MenuItem

        If MainTabs.SelectedIndex = 2 Then
            'Samples
            sampleMenu = New MenuItem()
            ExitMenuItem.MenuItems.Add(sampleMenu)
            sampleMenu.Text = [Shared].StringDecoder3.DecodeString(490694864)

            barcodeItem = New MenuItem()
            sampleMenu.MenuItems.Add(barcodeItem)
            barcodeItem.Text = [Shared].StringDecryptor.DecodeString(1261223206)
            AddHandler barcodeItem.Click, AddressOf OnBarcodeEntered

            cancelSampleItem = New MenuItem()
            sampleMenu.MenuItems.Add(cancelSampleItem)
            cancelSampleItem.Text = [Shared].StringDecryptor.DecodeString(1261223102)
            AddHandler cancelSampleItem.Click, AddressOf OnCancelSampleClick

            deleteSampleItem = New MenuItem()
            sampleMenu.MenuItems.Add(deleteSampleItem)
            deleteSampleItem.Text = [Shared].StringDecryptor.DecodeString(1261223201)
            AddHandler deleteSampleItem.Click, AddressOf DeleteSampleClick

            ' The item's click handler is wired before its text is set. If strBarcode39Checksum
            ' matches neither tested value, the item keeps an empty caption.
            checklistItem = New MenuItem()
            sampleMenu.MenuItems.Add(checklistItem)
            AddHandler checklistItem.Click, AddressOf RemoveSampleMenuClick

            If [Shared].SharedState.strBarcode39Checksum = [Shared].StringDecryptor.DecodeString(1261223155) Then
                checklistItem.Text = [Shared].StringDecryptor.DecodeString(1261223200)
            End If

            If [Shared].SharedState.strBarcode39Checksum = [Shared].StringDecryptor.DecodeString(1261223152) Then
                checklistItem.Text = [Shared].StringDecryptor.DecodeString(1261223203)
            End If

            ' Stored so RemoveSampleMenuClick can toggle this exact item.
            _extraMenuItem = checklistItem
        End If

        Dim extraMenu As MenuItem
        Dim saveItem As MenuItem

        ' Added after the tab-specific menus on every rebuild, so it always appears last.
        extraMenu = New MenuItem()
        ExitMenuItem.MenuItems.Add(extraMenu)
        extraMenu.Text = [Shared].StringDecoder3.DecodeString(490694928)

        saveItem = New MenuItem()
        extraMenu.MenuItems.Add(saveItem)
        saveItem.Text = Resources.StringDecoder2.Decode(1261223658)
        AddHandler saveItem.Click, AddressOf SaveButtonClick

    End Sub

    ''' <summary>
    ''' Chooses between two sets of titles for tab pages 1 to 3 based on whether ItemList has
    ''' entries; tab 0 is never retitled. MainTabs must have at least four pages.
    ''' </summary>
    Private Sub UpdateTabTitles()

        If ItemList.Items.Count > 0 Then
            ' The tab 1 title appends the result of ParseLabCode on the current ItemList text, so
            ' it follows whichever entry is shown there.
            MainTabs.TabPages(1).Text = [Shared].StringDecoder3.DecodeString(490695464) + [Shared].DrillingHelpers.ParseLabCode(ItemList.Text).ToString()
            MainTabs.TabPages(2).Text = [Shared].StringDecoder.Decode(490694910)
            MainTabs.TabPages(3).Text = Resources.StringDecoder.GetString(1261223633)
        Else
            MainTabs.TabPages(1).Text = Resources.StringDecoder3.GetString(1261223637)
            MainTabs.TabPages(2).Text = [Shared].StringDecoder3.DecodeString(490694866)
            MainTabs.TabPages(3).Text = Resources.StringDecoder3.GetString(1261223636)
        End If

    End Sub

    ''' <summary>
    ''' Puts the five detail boxes back to their default texts and empties ItemList. Afterwards
    ''' UpdateTabTitles would pick its empty-list titles.
    ''' </summary>
    Private Sub ResetControlLabels()

        NameBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)
        RegionBox.Text = Resources.StringDecoder3.GetString(1261222982)
        EmailBox.Text = Resources.StringDecoder.GetString(1261222976)
        ' UpdateSelectedItemLabel writes this same decoded value back in its final case, so that
        ' case returns the field to its reset state.
        PhoneBox.Text = Resources.CharTable.Decrypt(1261222980)
        AddressBox.Text = Resources.StringDecoder2.Decode(1261222983)

        ItemList.Items.Clear()
        ItemList.Text = [Shared].StringDecoder.Decode(490695054)

    End Sub

    ''' <summary>
    ''' Appends 19 preset entries to RegionBox in display order without clearing it first, so a
    ''' second call lists each entry twice.
    ''' </summary>
    Private Sub PopulateChecklistItems()
        RegionBox.Items.Add([Shared].StringDecoder.Decode(490695054))
        RegionBox.Items.Add(Resources.StringDecoder2.Decode(1261223669))
        RegionBox.Items.Add(Resources.StringDecoder.GetString(1261223632))
        RegionBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223474))
        RegionBox.Items.Add([Shared].StringDecoder.Decode(490695467))

        RegionBox.Items.Add(Resources.StringDecoder2.Decode(1261223668))
        RegionBox.Items.Add(Resources.StringDecoder.GetString(1261223635))
        RegionBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223485))
        RegionBox.Items.Add([Shared].StringDecoder.Decode(490695466))

        RegionBox.Items.Add(Resources.StringDecoder2.Decode(1261223671))
        RegionBox.Items.Add(Resources.StringDecoder.GetString(1261223634))
        RegionBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223484))
        RegionBox.Items.Add([Shared].StringDecoder.Decode(490695461))

        RegionBox.Items.Add(Resources.StringDecoder2.Decode(1261223670))
        RegionBox.Items.Add(Resources.StringDecoder.GetString(1261223645))
        RegionBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223487))

        RegionBox.Items.Add([Shared].StringDecoder.Decode(490695460))
        RegionBox.Items.Add(Resources.StringDecoder2.Decode(1261223665))
        RegionBox.Items.Add(Resources.StringDecoder.GetString(1261223135))
    End Sub

    ''' <summary>
    ''' Rebuilds CategoryBox with one entry per inspection, formed as its ID, a separator and
    ''' InspectionName, in array order. When the project has no inspections the list stays empty.
    ''' The index passed in must then be -1, and otherwise below the entry count, or setting
    ''' SelectedIndex fails.
    ''' </summary>
    Private Sub RefreshInspectionList(ByVal index As Integer)

        CategoryBox.Items.Clear()

        If curProject.SC540AsbestosInspections IsNot Nothing Then

            Dim sc5AsbestosInspections() As B2B6DataProjectSC540AsbestosInspection

            sc5AsbestosInspections = curProject.SC540AsbestosInspections

            For Each dci As B2B6DataProjectSC540AsbestosInspection In sc5AsbestosInspections
                CategoryBox.Items.Add(CStr(dci.ID) + Resources.StringDecoder2.Decode(1261223278) + dci.InspectionName)
            Next

        End If

        CategoryBox.SelectedIndex = index

    End Sub

    ''' <summary>
    ''' Shows the current inspection's name and fills the space list from it. It then treats the
    ''' inspection ID as a 1-based position in ItemList. For example, ID 3 selects index 2 only if
    ''' ItemList has at least 3 items; with 2 items the method exits and leaves the selection as it
    ''' was.
    ''' </summary>
    Private Sub SelectInspectionItem()

        Dim intID As Integer

        NameBox.Text = _currentInspection.InspectionName
        Me.FillSpaceList(_currentInspection)

        ' With an empty list there is nothing to select, so the ID is not used.
        If ItemList.Items.Count <= 0 Then Exit Sub

        intID = _currentInspection.ID - 1

        If ItemList.Items.Count <= intID Then
            Exit Sub
        End If

        ItemList.SelectedIndex = _currentInspection.ID - 1

    End Sub

    ''' <summary>
    ''' Fills PhoneBox with a preset text for the entry chosen in RegionBox, but only while PhoneBox
    ''' still holds the value tested here. Any other text typed into it is left untouched.
    ''' </summary>
    Private Sub UpdateSelectedItemLabel()

        ' Each following If is tested separately rather than through ElseIf. If two tested values
        ' were equal, the later assignment would win. When RegionBox matches none of them,
        ' PhoneBox keeps its value.
        If PhoneBox.Text <> Resources.StringDecoder3.GetString(1261222982) Then Exit Sub

        ' Assigns the same decoded value the guard above tested, so this choice leaves the field
        ' as it was.
        If RegionBox.Text = [Shared].StringDecoder3.DecodeString(490695052) Then PhoneBox.Text = Resources.StringDecoder3.GetString(1261222982)
        ' Preset texts are passed through MakeUniqueSpaceName before display rather than used as
        ' they stand.
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695679) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223664))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695678) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223667))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695673) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223666))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695672) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223677))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695675) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223676))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695674) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223679))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695669) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223678))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695668) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223673))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695671) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223672))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695670) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223675))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695665) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223674))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695664) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223557))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695667) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223556))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695666) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223559))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695437) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223558))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695436) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223553))
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490695439) Then PhoneBox.Text = MakeUniqueSpaceName(Resources.StringDecoder2.Decode(1261223552))
        ' The last case assigns a decoded value directly, without MakeUniqueSpaceName.
        If RegionBox.Text = [Shared].StringDecoder2.DecodeString(490694915) Then PhoneBox.Text = Resources.CharTable.Decrypt(1261222980)

    End Sub

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class SmartFieldForm6
    Inherits Form

    ''' <summary>
    ''' Returns True only when each addition with ID 1 to 4 that is present has an empty name and a
    ''' blank percentage. A missing addition counts as valid. Each later block runs only while rtn
    ''' is still True, so the first failing addition decides the result. Addition 2 compares its
    ''' percentage with an empty string, while the others compare with SimpleBooleanNo.
    ''' </summary>
    Private Function AllAdditionsValid() As Boolean
        Dim rtn As Boolean
        Dim addition1, addition2, addition3, addition4 As B2B6DataProjectSIKB1000BatchFormMixedInAddition

        rtn = True

        If DrillingHelpers.HasMixedInAddition(1, _batchForm) Then
            addition1 = DrillingHelpers.FindMixedInAdditionById(1, _batchForm)
            ' The ID comparison also requires the finder to have returned the entry that was asked
            ' for.
            If addition1.ID = 1 And addition1.MixedInAdditionName = "" And addition1.Percentage = SimpleBooleanNo Then
                rtn = True
            Else
                rtn = False
            End If
        End If

        If rtn Then
            If DrillingHelpers.HasMixedInAddition(2, _batchForm) Then
                addition2 = DrillingHelpers.FindMixedInAdditionById(2, _batchForm)
                If addition2.ID = 2 And addition2.MixedInAdditionName = "" And addition2.Percentage = "" Then
                    rtn = True
                Else
                    rtn = False
                End If
            End If
        End If

        If rtn Then
            If DrillingHelpers.HasMixedInAddition(3, _batchForm) Then
                addition3 = DrillingHelpers.FindMixedInAdditionById(3, _batchForm)
                If addition3.ID = 3 And addition3.MixedInAdditionName = "" And addition3.Percentage = SimpleBooleanNo Then
                    rtn = True
                Else
                    rtn = False
                End If
            End If
        End If

        If rtn Then
            If DrillingHelpers.HasMixedInAddition(4, _batchForm) Then
                addition4 = DrillingHelpers.FindMixedInAdditionById(4, _batchForm)
                If addition4.ID = 4 And addition4.MixedInAdditionName = "" And addition4.Percentage = SimpleBooleanNo Then
                    rtn = True
                Else
                    rtn = False
                End If
            End If
        End If

        Return rtn
    End Function

    Private Sub ShowAsbestosInformation()

        ' The box is ticked only when the stored flag is the "Ja" that SaveAsbestosInformation
        ' writes for a ticked box.
        If (_asbestosInfo.AstbestosSuspectedMaterialFound = "Ja") Then
            GetFirstCheckBox.Checked = True
        Else
            GetFirstCheckBox.Checked = False
        End If

        GetFifthTextBox.Text = _asbestosInfo.DiameterBiggestPieceAsbestos

        ' The text box shows the complement of the stored level, so a stored "30" appears as 70 and
        ' a stored "0" as 100, which SaveAsbestosInformation stores back as "0".
        If _asbestosInfo.LevelDryMaterial = "0" Then ThirdTextBox.Text = "100" Else ThirdTextBox.Text = CStr(100 - DrillingHelpers.ParseIntegerSafe(_asbestosInfo.LevelDryMaterial))
    End Sub

    Private Sub SaveAsbestosInformation()
        Dim isChecked As Boolean

        isChecked = GetFirstCheckBox.Checked
        ' The stored flag is compared with the Boolean's text, "True" or "False", but the value
        ' written is "Ja" or SimpleBooleanNo.
        If _asbestosInfo.AstbestosSuspectedMaterialFound <> isChecked.ToString Then
            _asbestosInfo.AstbestosSuspectedMaterialFound = If(GetFirstCheckBox.Checked, "Ja", SimpleBooleanNo)
            DrillingHelpers.MarkDataChanged()
        End If

        If _asbestosInfo.DiameterBiggestPieceAsbestos <> GetFifthTextBox.Text Then
            _asbestosInfo.DiameterBiggestPieceAsbestos = GetFifthTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        ' Both branches mark the data changed, so every save flags a change. Text "Ja" stores "0".
        ' Any other text stores 100 minus the parsed number, so "70" is stored as "30", which
        ' mirrors ShowAsbestosInformation.
        If ThirdTextBox.Text = "Ja" Then
            _asbestosInfo.LevelDryMaterial = "0"
            DrillingHelpers.MarkDataChanged()
        Else
            _asbestosInfo.LevelDryMaterial = CStr(100 - DrillingHelpers.ParseIntegerSafe(ThirdTextBox.Text))
            DrillingHelpers.MarkDataChanged()
        End If

        ' Writes the object back into the batch form, and the batch form into curPartijkeuring, so
        ' the batch holds the edits.
        _batchForm.AsbestosInformation = _asbestosInfo
        curPartijkeuring.Form = _batchForm
    End Sub

    Private Sub ClearEmptyAsbestosInformation()
        ' Select Case True runs the first case whose expression is True. The section is removed
        ' only when it is empty, and the _asbestosInfo field still refers to the object
        ' afterwards.
        Select Case True
            Case IsAsbestosInformationEmpty()
                _batchForm.AsbestosInformation = Nothing
                Exit Sub
            Case Else
                Exit Sub
        End Select
    End Sub

    Private Function IsAsbestosInformationEmpty() As Boolean
        ' The result starts as False, and each Exit Function returns False at the first field that
        ' is not empty. Empty means what SaveAsbestosInformation writes for an untouched section:
        ' the flag is SimpleBooleanNo, the diameter is an empty string and the level is "0".
        IsAsbestosInformationEmpty = False

        If Not _asbestosInfo.AstbestosSuspectedMaterialFound = SimpleBooleanNo Then Exit Function
        If _asbestosInfo.DiameterBiggestPieceAsbestos <> String.Empty Then Exit Function
        If Not _asbestosInfo.LevelDryMaterial = "0" Then Exit Function

        Return True
    End Function

    Private Sub SelectDrillingIndex(index As Integer)
        ' Clearing DataSource first makes the combo box rebind to the current drilling list. A
        ' selected index outside that list throws ArgumentOutOfRangeException.
        GetThirdComboBox.DataSource = Nothing
        GetThirdComboBox.DataSource = _batchForm.BatchDrillings
        GetThirdComboBox.DisplayMember = "ID"

        If Not _batchForm.BatchDrillings Is Nothing Then
            GetThirdComboBox.SelectedIndex = index
        End If
    End Sub

    Private Sub UpdateDrillingDescription()
        Dim temp As Integer

        If Not GetThirdComboBox.DataSource Is Nothing Then

            If GetThirdComboBox.Items.Count > 0 Then
                ' The combo text is read as a batch-drilling ID. That drilling's
                ' SIKB2000DrillingID is then used to look up the drilling name in the project.
                ' Text that is not numeric makes CInt throw.
                temp = CInt(DrillingHelpers.FindBatchDrillingById(CInt(GetThirdComboBox.Text), _batchForm).SIKB2000DrillingID)
                GetSeventeenthLabel.Text = DrillingHelpers.FindDrillingNameById(temp, curProject)
            Else
                ' With an empty list, the label shows SimpleBooleanNo instead of a name.
                GetSeventeenthLabel.Text = SimpleBooleanNo
            End If

        End If

        ' Visibility is refreshed even when the combo box has no data source.
        UpdateControlsVisibility()

    End Sub

    Private Sub UpdateControlsVisibility()

        ' The five drilling controls are shown or hidden together, based only on whether the batch
        ' has a drilling list.
        If _batchForm.BatchDrillings Is Nothing Then
            GetSecondButton.Visible = False
            GetSixteenthLabel.Visible = False
            GetThirdComboBox.Visible = False
            GetFourteenthLabel.Visible = False
            GetSeventeenthLabel.Visible = False
        Else
            GetSecondButton.Visible = True
            GetSixteenthLabel.Visible = True
            GetThirdComboBox.Visible = True
            GetFourteenthLabel.Visible = True
            GetSeventeenthLabel.Visible = True
        End If

    End Sub

    Private Sub AttachFocusHandlers()
        Dim ctrl As Control

        ' Only direct children of the panel are wired, so controls nested inside containers get no
        ' focus handler.
        For Each ctrl In GetPanel.Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Or TypeOf ctrl Is CheckBox Or TypeOf ctrl Is ListBox Or TypeOf ctrl Is Button Then AddHandler ctrl.GotFocus, AddressOf OnFieldFocus
        Next

        AddHandler GetSecondMenuItem.Popup, AddressOf OnFieldFocus
    End Sub

    Private Sub OnFieldFocus(sender As Object, e As EventArgs)
        ' When the message panel is disposed, the menus are enabled again. When it belongs to this
        ' form and is visible, focus returns to its OK button and the menus stay disabled. In any
        ' other case nothing changes.
        If Not SharedState.MessagePanel.IsDisposed Then
            If SharedState.MessagePanel.Name = Me.Name & "" And SharedState.MessagePanel.Visible Then
                DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                DrillingHelpers.DisableMenuItems(GetFirstMenuItem, GetSecondMenuItem)
            End If
        Else
            DrillingHelpers.EnableMenuItems(GetFirstMenuItem, GetSecondMenuItem)
        End If
    End Sub

    Private Sub AttachTextChangedHandlers()
        AddHandler GetFirstTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler TenthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler GetSecondTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Perc2TextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler GetThirdTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Perc3TextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler GetFourthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Perc4TextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FourthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Perc5TextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler SixthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Perc6TextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler NinthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler EleventhTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler GetFifthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler ThirdTextBox.TextChanged, AddressOf OnFieldTextChanged
        ' GetFifthTextBox has two TextChanged handlers, and they run in the order they were added.
        AddHandler GetFifthTextBox.TextChanged, AddressOf SyncCheckBoxWithText
        AddHandler GetFirstCheckBox.CheckStateChanged, AddressOf ToggleTextBoxFlag
    End Sub

    Private Sub OnFieldTextChanged(sender As Object, e As EventArgs)
        ' The cast expects a TextBox, which holds because only text boxes are wired to this
        ' handler above.
        DrillingHelpers.NormalizeTextInput(CType(sender, TextBox))
    End Sub

End Class

End Namespace

Namespace EvraNo
Partial Public Class frm3fast
    Inherits Form

    ''' <summary>
    ''' Uses the ModeBox text to choose one of several fixed ApplyFilter arguments. Inside the first
    ''' mode the FilterBox text also picks the argument.
    ''' </summary>
    Private Sub HandleNavButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles FilterBox.SelectedIndexChanged
        ' These are independent If statements, not ElseIf, so every comparison runs. If more than
        ' one matches, each ApplyFilter call runs in order and the last one decides the result.
        If ModeBox.Text = Global.Resources.StringDecoder2.Decode(1261223194) Then
            If FilterBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then ApplyFilter(Global.[Shared].StringDecoder2.DecodeString(490695055))
            If FilterBox.Text = Global.[Shared].StringDecoder3.DecodeString(490694878) Then ApplyFilter(Global.Resources.StringDecoder2.Decode(1261223205))
            If FilterBox.Text = Global.Resources.StringDecoder.GetString(1261223212) Then ApplyFilter(Global.Resources.StringDecoder3.GetString(1261223213))
            If FilterBox.Text = Global.[Shared].StringDecoder2.DecodeString(490694857) Then ApplyFilter(Global.[Shared].StringDecoder.Decode(490694880))
            If FilterBox.Text = Global.Resources.StringDecoder2.Decode(1261223204) Then ApplyFilter(Global.Resources.CharTable.Decrypt(1261223184))
            If FilterBox.Text = Global.Resources.StringDecoder3.GetString(1261223212) Then ApplyFilter(Global.[Shared].StringDecryptor.DecodeString(1261223195))
            If FilterBox.Text = Global.[Shared].StringDecoder.Decode(490694883) Then ApplyFilter(Global.[Shared].StringDecoder3.DecodeString(490694873))
            If FilterBox.Text = Global.Resources.CharTable.Decrypt(1261223187) Then ApplyFilter(Global.Resources.StringDecoder.GetString(1261223188))
            If FilterBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261223194) Then ApplyFilter(Global.[Shared].StringDecoder2.DecodeString(490694841))
            If FilterBox.Text = Global.[Shared].StringDecoder3.DecodeString(490694872) Then ApplyFilter(Global.Resources.StringDecoder2.Decode(1261223168))
            If FilterBox.Text = Global.Resources.StringDecoder.GetString(1261223215) Then ApplyFilter(Global.Resources.StringDecoder3.GetString(1261223215))
            If FilterBox.Text = Global.[Shared].StringDecoder2.DecodeString(490694856) Then ApplyFilter(Global.[Shared].StringDecoder.Decode(490694882))
            ' Resets the sort choice to the first entry after filtering, and only when the box has
            ' entries, because setting index 0 on an empty list would be out of range.
            If SortBox.Items.Count > 0 Then SortBox.SelectedIndex = 0
        End If
        If ModeBox.Text = Global.[Shared].StringDecoder3.DecodeString(490694875) Then
            ApplyFilter(Global.Resources.StringDecoder2.Decode(1261223207))
            If SortBox.Items.Count > 0 Then SortBox.SelectedIndex = 0
        End If
        If ModeBox.Text = Global.Resources.CharTable.Decrypt(1261223186) Then
            ApplyFilter(Global.Resources.StringDecoder.GetString(1261223214))
            If SortBox.Items.Count > 0 Then SortBox.SelectedIndex = 0
        End If
        If ModeBox.Text = Global.Resources.StringDecoder3.GetString(1261223214) Then
            ApplyFilter(Global.[Shared].StringDecryptor.DecodeString(1261223205))
            If SortBox.Items.Count > 0 Then SortBox.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Sends the clicked button on to the detail handler for the current ModeBox text. If the text
    ''' matches none of the values, nothing happens. Every comparison is checked, so all matching
    ''' handlers would run.
    ''' </summary>
    Private Sub HandleActionButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles SecondaryButton.Click, DeleteItemButton.Click
        If ModeBox.Text = Global.[Shared].StringDecoder3.DecodeString(490694874) Then OnButtonClick(sender)
        If ModeBox.Text = Global.Resources.CharTable.Decrypt(1261223197) Then OnDrillingButtonClick(sender)
        If ModeBox.Text = Global.Resources.StringDecoder3.GetString(1261223209) Then OnShapeButtonClick(sender)
        If ModeBox.Text = Global.[Shared].StringDecoder2.DecodeString(490694859) Then OnFuelButtonClick(sender)
        If ModeBox.Text = Global.[Shared].StringDecoder3.DecodeString(490694869) Then OnOilpanButtonClick(sender)
        If ModeBox.Text = Global.Resources.CharTable.Decrypt(1261223196) Then OnPidButtonClick(sender)
        If ModeBox.Text = Global.Resources.StringDecoder3.GetString(1261223214) Then OnDeviationButtonClick(sender)
        If ModeBox.Text = Global.[Shared].StringDecoder2.DecodeString(490694858) Then OnAsbestosButtonClick(sender)
        If ModeBox.Text = Global.[Shared].StringDecoder3.DecodeString(490694868) Then OnSampleButtonClick(sender)
        If ModeBox.Text = Global.Resources.CharTable.Decrypt(1261223199) Then OnSealedButtonClick(sender)
        If ModeBox.Text = Global.Resources.StringDecoder3.GetString(1261223208) Then SetDrillingSystem(sender)
        If ModeBox.Text = Global.[Shared].StringDecoder2.DecodeString(490694853) Then SetBounced(sender)
    End Sub

    ''' <summary>
    ''' Sets ModeBox to a fixed decoded text and gives it focus.
    ''' </summary>
    Private Sub ClearSearchAndFocus(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        ModeBox.Text = Global.Resources.StringDecoder3.GetString(1261223211)
        ModeBox.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the summary list before moving focus to ActiveCheckBox.
    ''' </summary>
    Private Sub ResetFormAndFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ActiveCheckBox.CheckedChanged
        PopulateSummaryList()
        ActiveCheckBox.Focus()
    End Sub

    ''' <summary>
    ''' Gets the level named in OptionList and shows its barcode samples.
    ''' </summary>
    Private Sub LoadSelectedLevel(ByVal sender As Object, ByVal e As EventArgs) Handles OptionList.SelectedIndexChanged
        ' The handler does nothing while blnListBoxChanged is False. Other handlers clear this
        ' flag around list changes they make in code.
        If Global.[Shared].SharedState.blnListBoxChanged = True Then
            If OptionList.Text <> Global.[Shared].StringDecoder2.DecodeString(490695055) Then
                ' ParseLabCode turns the list text into a lab code, and FindDrillingLevel then
                ' finds the matching level within _drilling.
                _drillingLevel = Global.[Shared].DrillingHelpers.FindDrillingLevel(Global.[Shared].DrillingHelpers.ParseLabCode(OptionList.Text), _drilling)
                LoadBarcodeSamples(_drillingLevel, Global.[Shared].StringDecoder3.DecodeString(490695052))
                SearchTextBox.Focus()
                UpdateSampleTabTitle()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows in UnitBox the lab recorded for the barcode chosen in ChoiceList.
    ''' </summary>
    Private Sub ShowTransportedToLab(ByVal sender As Object, ByVal e As EventArgs) Handles ChoiceList.SelectedIndexChanged
        If Global.[Shared].SharedState.blnListBoxChanged = True Then
            If ChoiceList.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then
                ' The level comes from OptionList and not ChoiceList, because ChoiceList only
                ' holds the barcodes of the current level.
                _drillingLevel = Global.[Shared].DrillingHelpers.FindDrillingLevel(Global.[Shared].DrillingHelpers.ParseLabCode(OptionList.Text), _drilling)
                For Each sample As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample In _drillingLevel.BarcodeSamples
                    ' Each matching sample overwrites UnitBox, so if barcodes repeat, the last
                    ' match is shown. If nothing matches, UnitBox keeps its old text.
                    If sample.Barcode = ChoiceList.SelectedItem.ToString() Then
                        UnitBox.Text = sample.TransportedToLab
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the entry for the selected level, moves OptionList to the next level and reloads the
    ''' sample view. It warns instead when no level is selected or when no visible input holds a
    ''' value.
    ''' </summary>
    Private Sub SaveAndAdvance(ByVal sender As Object, ByVal e As EventArgs) Handles ApplyButton.Click
        ' The combo flag stays False for the whole save, so handlers gated on it skip the changes
        ' made in code below. It is set True again on every path.
        Global.[Shared].SharedState.blnComboBoxChanged = False
        If OptionList.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            MsgBox(Global.[Shared].StringDecoder.Decode(490694909), MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
        ElseIf SearchTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Then
            ' VB evaluates Not after =, and And before Or. The test is therefore (UnitBox visible
            ' and filled) Or (CodeTextBox visible and filled). For example, a hidden UnitBox with
            ' a filled, visible CodeTextBox passes.
            If UnitBox.Visible And Not UnitBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979) Or
                CodeTextBox.Visible And Not CodeTextBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                _drillingLevel = Global.[Shared].DrillingHelpers.FindDrillingLevel(Global.[Shared].DrillingHelpers.ParseLabCode(OptionList.Text), _drilling)
                ' The UnitBox text is saved even when only CodeTextBox made the test pass.
                SaveBarcodeSample(UnitBox.Text, _drillingLevel)
                SearchTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
                RefreshLevelList()
                ' Moves down one entry unless nothing is selected or the last entry is selected.
                ' With 5 items, index 2 becomes 3, while index 4 stays at 4.
                If OptionList.SelectedIndex > -1 Then
                    If OptionList.SelectedIndex < OptionList.Items.Count - 1 Then
                        OptionList.SelectedIndex += 1
                    End If
                End If
                ' _drillingLevel still holds the level found before the selection moved, so the
                ' samples loaded here belong to the level that was just saved.
                LoadBarcodeSamples(_drillingLevel, Global.Resources.CharTable.Decrypt(1261223198))
                SearchTextBox.Focus()
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Else
                MsgBox(Global.[Shared].StringDecryptor.DecodeString(1261223204), MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
                UnitBox.Focus()
            End If
        End If
        Global.[Shared].SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Works like SaveAndAdvance, but it stores a fixed decoded value instead of UnitBox.Text and
    ''' does not check UnitBox or CodeTextBox.
    ''' </summary>
    Private Sub MoveToNextItem(ByVal sender As Object, ByVal e As EventArgs) Handles KeepSampleButton.Click
        Global.[Shared].SharedState.blnComboBoxChanged = False
        ' Also clearing the list flag stops LoadSelectedLevel and ShowTransportedToLab from acting
        ' on the selection change made in code below.
        Global.[Shared].SharedState.blnListBoxChanged = False
        If OptionList.Text = Global.[Shared].StringDecoder2.DecodeString(490695055) Then
            MsgBox(Global.[Shared].StringDecoder3.DecodeString(490694871), MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
        ElseIf SearchTextBox.Text <> Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            _drillingLevel = Global.[Shared].DrillingHelpers.FindDrillingLevel(Global.[Shared].DrillingHelpers.ParseLabCode(OptionList.Text), _drilling)
            SaveBarcodeSample(Global.[Shared].StringDecoder.Decode(490695054), _drillingLevel)
            SearchTextBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
            RefreshLevelList()
            If OptionList.SelectedIndex > -1 Then
                If OptionList.SelectedIndex < OptionList.Items.Count - 1 Then
                    OptionList.SelectedIndex += 1
                End If
            End If
            _drillingLevel = Global.[Shared].DrillingHelpers.FindDrillingLevel(Global.[Shared].DrillingHelpers.ParseLabCode(OptionList.Text), _drilling)
            LoadBarcodeSamples(_drillingLevel, Global.[Shared].StringDecoder.Decode(490694908))
            SearchTextBox.Focus()
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        End If
        ' Both flags are set True again on every path, including after the warning.
        Global.[Shared].SharedState.blnListBoxChanged = True
        Global.[Shared].SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Clears the DetailList selection with the list flag off, so gated handlers ignore the change,
    ''' then puts back the main menu.
    ''' </summary>
    Private Sub ClearListBoxSelection(ByVal sender As Object, ByVal e As EventArgs) Handles ChoiceList.GotFocus
        Global.[Shared].SharedState.blnListBoxChanged = False
        DetailList.SelectedItem = Nothing
        Global.[Shared].SharedState.blnListBoxChanged = True
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' The guard flag here is blnListBoxChanged, the same one ShowTransportedToLab checks before it
    ''' reads ChoiceList.SelectedItem. It stays False only for the assignment.
    ''' </summary>
    Private Sub ClearComboBoxSelection(ByVal sender As Object, ByVal e As EventArgs) Handles DetailList.GotFocus
        Global.[Shared].SharedState.blnListBoxChanged = False
        ChoiceList.SelectedItem = Nothing
        Global.[Shared].SharedState.blnListBoxChanged = True
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Records the lab in UnitBox as the TransportedToLab value of one barcode sample in the
    ''' current _drillingLevel, then refreshes the views.
    ''' </summary>
    Private Sub SaveBarcodeSample(ByVal sender As Object, ByVal e As EventArgs)
        Dim sampleName As String
        ' A fixed DetailList text is rejected with a warning before any lookup is done.
        If DetailList.Text = Global.[Shared].StringDecoder.Decode(490695054) Then
            MsgBox(Global.Resources.StringDecoder2.Decode(1261223103), MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
            Exit Sub
        End If
        ' A default sample name is used unless DetailList holds text other than the compared
        ' decoded value, in which case that text is the name.
        sampleName = Global.Resources.StringDecoder2.Decode(1261222983)
        If DetailList.Text <> Global.[Shared].StringDecoder3.DecodeString(490695052) Then
            sampleName = DetailList.Text
        End If
        ' The lookup runs before UnitBox is checked, so _barcodeSample changes even when the save
        ' is then refused.
        _barcodeSample = FindBarcodeSample(sampleName, _drillingLevel)
        If UnitBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052) Then
            MsgBox(Global.Resources.StringDecoder.GetString(1261223209), MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
            UnitBox.Focus()
        Else
            _barcodeSample.TransportedToLab = UnitBox.Text
            ' The samples are reloaded first because that rebuilds ChoiceList. The saved barcode
            ' can only be reselected after the rebuild.
            LoadBarcodeSamples(_drillingLevel, Global.Resources.StringDecoder3.GetString(1261222982))
            ChoiceList.SelectedItem = _barcodeSample.Barcode
            ' Index -1 clears DetailList so the next save starts from the default sample name.
            DetailList.SelectedIndex = -1
            RefreshLevelList()
        End If
    End Sub
End Class
End Namespace

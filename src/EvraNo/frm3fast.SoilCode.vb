Imports [Shared]

Namespace EvraNo
Partial Public Class frm3fast
    Inherits System.Windows.Forms.Form

#Region "Form level functions"

    ''' <summary>
    ''' Returns True when the text equals any of the level's three deviation texts; Or does not
    ''' short-circuit, so all three comparisons always run.
    ''' </summary>
    Private Function HasDeviationText(ByVal text As String, ByVal drillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel) As Boolean
        HasDeviationText = False
        If drillingLevel.DeviationDifferent1Text = text Or drillingLevel.DeviationDifferent2Text = text Or drillingLevel.DeviationDifferent3Text = text Then
            HasDeviationText = True
        End If
    End Function

    ''' <summary>
    ''' The drillingLevelID argument is a 1-based position, valid from 1 to the new level count; 0
    ''' would make the shift read index -1. Empty sampler slots are filled from
    ''' SharedState.strMonsternemersArray before the level is placed.
    ''' </summary>
    Private Sub InsertDrillingLevel(ByVal drillingLevelID As Integer, ByVal drillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel, ByVal drilling As B2B6DataProjectSIKB2000Drilling)
        Dim i As Integer
        Dim k As Integer
        Dim objDrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel
        Dim objDrillingLevelNew As B2B6DataProjectSIKB2000DrillingDrillingLevel

        'Start of: Update the other 2 samplers
        If drillingLevel.Sampletaker1 = Global.Resources.StringDecoder2.Decode(1261222983) Then
            ' Row 1 of the shared array supplies name, company and certificates (columns 1 to 3)
            ' for sampler 1.
            drillingLevel.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
            drillingLevel.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
            drillingLevel.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
        End If

        ' Sampler 2 is filled from row 2 only when its own value matches and row 11, column 1 of
        ' the shared array matches as well.
        If drillingLevel.Sampletaker2 = Global.Resources.StringDecoder.GetString(1261222976) And SharedState.strMonsternemersArray(11, 1) = [Shared].StringDecoder3.DecodeString(490695055) Then
            drillingLevel.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
            drillingLevel.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
            drillingLevel.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
        End If

        'End of "Update the other 2 samplers"

        'First insert a row at the end of the array
        objDrillingLevel = New B2B6DataProjectSIKB2000DrillingDrillingLevel
        ' Grows the array by one empty level; that object is only a placeholder and is overwritten
        ' by the shift or the final store.
        _drilling.AddDrillingLevel(objDrillingLevel, True)
        'The insert a row above every row, that has a higher DrillingLevelID:
        For i = UBound(drilling.DrillingLevels) To drillingLevelID Step -1
            ' Walks downward so each slot is copied before it is overwritten. With levels at
            ' indexes 0 to 2 and drillingLevelID 2, UBound becomes 3, so [3]=[2] and [2]=[1], and
            ' index 1 then takes the new level. With drillingLevelID 4 the loop runs zero times
            ' and the new level lands in the placeholder slot.
            drilling.DrillingLevels(i) = drilling.DrillingLevels(i - 1)
        Next
        'And last store the inserted drillingLevel on the DrillingLevelID
        drilling.DrillingLevels(drillingLevelID - 1) = drillingLevel
        'Make sure that the ID is also correct
        k = 1
        For Each objDrillingLevelNew In drilling.DrillingLevels
            ' Renumbers every level 1 to n in array order, so IDs match positions again; in the
            ' example above the new level gets ID 2 and the old levels 2 and 3 become 3 and 4.
            objDrillingLevelNew.ID = k
            k = k + 1
        Next

        'End of Insert DrillingLevel

    End Sub

    Private Sub ToggleGroundCodeClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Both flags are cleared while the panels are set up, so the translation handlers skip the
        ' text and combo changes made here; they are set again at the end.
        SharedState.blnComboBoxChanged = False
        SharedState.blnTextBoxChanged = False
        DrillingHelpers.SyncGroundCodeMenuItem(OptionMenuItem, True)
        ' The combo view is shown when strNen5104GrondCodeAanUit matches the decoded value;
        ' otherwise the free text boxes are shown.
        If SharedState.strNen5104GrondCodeAanUit = [Shared].StringDecoder3.DecodeString(490694939) Then
            ShowSelectionPanel()
        Else
            ResetPanels()
        End If
        SharedState.blnComboBoxChanged = True
        SharedState.blnTextBoxChanged = True
    End Sub

    Private Sub ShowSelectionPanel()
        'Make Special rows Invisible
        GravelLabel.Visible = False
        PeatLabel.Visible = False
        ClayLabel.Visible = False
        LoamLabel.Visible = False
        GravelTextBox.Visible = False
        PeatTextBox.Visible = False
        ClayTextBox.Visible = False
        LoamTextBox.Visible = False
        ' Hidden text boxes get tab indexes from 2001 up so that tabbing reaches the combos first;
        ' LoamTextBox keeps index 10 in both views.
        GravelTextBox.TabIndex = 2001
        PeatTextBox.TabIndex = 2002
        ClayTextBox.TabIndex = 2003
        LoamTextBox.TabIndex = 10

        'Make Normal Rows Visible
        DepthLabel.Visible = True
        ModeComboBox.Visible = True
        LevelComboBox.Visible = True
        TypeComboBox.Visible = True
        ModeComboBox.TabIndex = 7
        LevelComboBox.TabIndex = 8
        TypeComboBox.TabIndex = 9

        Dim arrValues(3) As String
        ' BuildTranslationRows replaces the declared array; only indexes 1 to 3 are read.
        arrValues = DrillingHelpers.BuildTranslationRows(GravelTextBox.Text, PeatTextBox.Text, ClayTextBox.Text, LoamTextBox.Text)
        ' The mode must be set before FillComboItems, because FillComboItems picks the Level and
        ' Type lists from the first character of the mode text.
        ModeComboBox.Text = arrValues(1)
        FillComboItems()
        ' For this mode value the Level and Type lists are left as FillComboItems built them.
        If arrValues(1) = [Shared].StringDecoder2.DecodeString(490695055) Then
            Exit Sub
        End If
        ' Level is set only when the value's first character matches and the second list item's
        ' first character shows that the matching item set is loaded; Items(1) needs at least two
        ' items in the list.
        If Mid(arrValues(2), 1, 1) = Global.Resources.StringDecoder.GetString(1261223046) And Mid(LevelComboBox.Items(1).ToString(), 1, 1) = [Shared].StringDecoder3.DecodeString(490694894) Then
            LevelComboBox.Text = arrValues(2)
        End If
        ' When the second value equals the decoded value, the third value may be placed in the
        ' Level list instead, under the same first-character check.
        If arrValues(2) = [Shared].StringDecryptor.DecodeString(1261222979) Then
            If Mid(arrValues(3), 1, 1) = [Shared].StringDecryptor.DecodeString(1261223211) And Mid(LevelComboBox.Items(1).ToString(), 1, 1) = Global.Resources.CharTable.Decrypt(1261223151) Then
                LevelComboBox.Text = arrValues(3)
            End If
        End If
        ' Type always takes the third value, even when that value also went into Level.
        TypeComboBox.Text = arrValues(3)
    End Sub

    Private Sub ResetPanels()
        'Make Special rows Visible
        GravelLabel.Visible = True
        PeatLabel.Visible = True
        ClayLabel.Visible = True
        LoamLabel.Visible = True
        GravelTextBox.Visible = True
        PeatTextBox.Visible = True
        ClayTextBox.Visible = True
        LoamTextBox.Visible = True
        GravelTextBox.TabIndex = 7
        PeatTextBox.TabIndex = 8
        ClayTextBox.TabIndex = 9
        LoamTextBox.TabIndex = 10

        'Make Normal Rows Invisible
        DepthLabel.Visible = False
        ModeComboBox.Visible = False
        LevelComboBox.Visible = False
        TypeComboBox.Visible = False
        ' Mirrors ShowSelectionPanel: hidden combos get tab indexes from 2000 up, and the text
        ' boxes take 7 to 9.
        ModeComboBox.TabIndex = 2000
        LevelComboBox.TabIndex = 2001
        TypeComboBox.TabIndex = 2002

        'Fill textboxes with values of combobox
        If _isNameChecked Then
            Dim arrValues(4) As String
            ' The three combo texts are joined into a single lookup key; indexes 1 to 4 of the
            ' result are used.
            arrValues = DrillingHelpers.LookupTranslation(ModeComboBox.Text & LevelComboBox.Text & TypeComboBox.Text)

            'Change values:

            'Leg het van de Lists af:
            GravelTextBox.Focus()
            ' Each box gets focus before its text is written, so they are filled in the order
            ' Gravel, Peat, Clay, Loam; focus is moved again below.
            GravelTextBox.Text = arrValues(1)
            PeatTextBox.Focus()
            PeatTextBox.Text = arrValues(2)
            ClayTextBox.Focus()
            ClayTextBox.Text = arrValues(3)
            LoamTextBox.Focus()
            LoamTextBox.Text = arrValues(4)
        End If

        ' The mode is reset and both lists emptied, so the next switch to the combo view rebuilds
        ' them from the text boxes.
        ModeComboBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
        LevelComboBox.Items.Clear()
        TypeComboBox.Items.Clear()
        GravelTextBox.Focus()
        ' Puts the caret after the last character with nothing selected.
        GravelTextBox.Select(Len(GravelTextBox.Text), 0)
        _isNameChecked = False
    End Sub

    ''' <summary>
    ''' The checks run in order, so a later match overrides an earlier one. One mode initial swaps
    ''' in another Level set and empties Type, another keeps the default Level but empties Type, and
    ''' one exact mode value empties both lists.
    ''' </summary>
    Private Sub FillComboItems()
        LevelComboBox.Items.Clear()
        'Add default Items
        LevelComboBox.Items.Add([Shared].StringDecoder.Decode(490695054))
        LevelComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223223))
        LevelComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261223225))
        LevelComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223210))

        TypeComboBox.Items.Clear()
        'Add default Items
        TypeComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695055))
        TypeComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490694889))
        TypeComboBox.Items.Add(Global.Resources.CharTable.Decrypt(1261223206))
        TypeComboBox.Items.Add(Global.Resources.StringDecoder3.GetString(1261223142))
        ' Type is shown by default; the mode checks below may hide it again.
        TypeComboBox.Visible = True

        'Only change ComboBox if something will change
        If Mid(ModeComboBox.Text, 1, 1) = Global.Resources.CharTable.Decrypt(1261223201) Then
            'Remove Combobox and add line on location
            TypeComboBox.Visible = False
            LevelComboBox.Items.Clear()
            TypeComboBox.Items.Clear()

            'Add default Items
            LevelComboBox.Items.Add([Shared].StringDecoder.Decode(490695054))
            LevelComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223222))
            LevelComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261223224))
            LevelComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223153))
        End If

        If Mid(ModeComboBox.Text, 1, 1) = [Shared].StringDecoder.Decode(490694896) Then
            'Remove Combobox and add line on location
            TypeComboBox.Visible = False
            TypeComboBox.Items.Clear()
        End If

        ' only if(me.cbox2.text = [niet gekozen] ,continue:, exit sub)
        If ModeComboBox.Text = [Shared].StringDecoder.Decode(490695054) Then
            LevelComboBox.Items.Clear()
            TypeComboBox.Items.Clear()
        End If
    End Sub

    Private Sub OnModeComboChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModeComboBox.SelectedIndexChanged
        ' Clearing blnComboBoxChanged while the work runs keeps the text changes made here from
        ' running the translation again; both flags end True.
        SharedState.blnTextBoxChanged = False
        'if bolComboBoxChanged then continue, anders Exit sub
        If SharedState.blnComboBoxChanged Then
            SharedState.blnComboBoxChanged = False

            ' Level and Type are shown before FillComboItems, which may hide Type again.
            LevelComboBox.Visible = True
            TypeComboBox.Visible = True
            FillComboItems()

            Dim arrValues(4) As String
            arrValues = DrillingHelpers.LookupTranslation(ModeComboBox.Text & LevelComboBox.Text & TypeComboBox.Text)

            'change values
            'Leg het van de Lists af:
            GravelTextBox.Focus()
            GravelTextBox.Text = arrValues(1)
            PeatTextBox.Focus()
            PeatTextBox.Text = arrValues(2)
            ClayTextBox.Focus()
            ClayTextBox.Text = arrValues(3)
            LoamTextBox.Focus()
            LoamTextBox.Text = arrValues(4)

            ' Runs only after all four text boxes hold the new translation.
            ClearSoilLayers()

            ' Focus ends on ModeComboBox; the Level and Type combo handlers do the same work but
            ' end on Level and Type.
            ModeComboBox.Focus()
            SharedState.blnComboBoxChanged = True
            _isNameChecked = True
        End If
        SharedState.blnTextBoxChanged = True
    End Sub

    ''' <summary>
    ''' Does the same translation as OnModeComboChanged, but without rebuilding the item lists.
    ''' </summary>
    Private Sub OnLevelComboChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LevelComboBox.SelectedIndexChanged
        SharedState.blnTextBoxChanged = False
        'if bolComboBoxChanged then continue, anders Exit sub
        If SharedState.blnComboBoxChanged Then
            SharedState.blnComboBoxChanged = False

            Dim arrValues(4) As String
            arrValues = DrillingHelpers.LookupTranslation(ModeComboBox.Text & LevelComboBox.Text & TypeComboBox.Text)

            'change values
            'Leg het van de Lists af:
            GravelTextBox.Focus()
            GravelTextBox.Text = arrValues(1)
            PeatTextBox.Focus()
            PeatTextBox.Text = arrValues(2)
            ClayTextBox.Focus()
            ClayTextBox.Text = arrValues(3)
            LoamTextBox.Focus()
            LoamTextBox.Text = arrValues(4)

            ClearSoilLayers()

            ' Focus ends on LevelComboBox.
            LevelComboBox.Focus()
            SharedState.blnComboBoxChanged = True
            _isNameChecked = True
        End If
        SharedState.blnTextBoxChanged = True
    End Sub

    ''' <summary>
    ''' Does the same translation as OnLevelComboChanged, with focus ending on TypeComboBox.
    ''' </summary>
    Private Sub OnTypeComboChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TypeComboBox.SelectedIndexChanged
        SharedState.blnTextBoxChanged = False
        'if bolComboBoxChanged then continue, anders Exit sub
        If SharedState.blnComboBoxChanged Then
            SharedState.blnComboBoxChanged = False

            Dim arrValues(4) As String
            arrValues = DrillingHelpers.LookupTranslation(ModeComboBox.Text & LevelComboBox.Text & TypeComboBox.Text)

            'change values
            'Leg het van de Lists af:
            GravelTextBox.Focus()
            GravelTextBox.Text = arrValues(1)
            PeatTextBox.Focus()
            PeatTextBox.Text = arrValues(2)
            ClayTextBox.Focus()
            ClayTextBox.Text = arrValues(3)
            LoamTextBox.Focus()
            LoamTextBox.Text = arrValues(4)

            ClearSoilLayers()
            TypeComboBox.Focus()
            SharedState.blnComboBoxChanged = True
            _isNameChecked = True
        End If
        SharedState.blnTextBoxChanged = True
    End Sub

    Private Sub ShowMedianControls(ByVal sender As Object, ByVal e As System.EventArgs) Handles GravelTextBox.TextChanged
        ' Strictly greater than 30: 31 takes this branch and 30 takes the else branch. Both
        ' branches show the same three controls and differ only in the texts of SoilComboBox and
        ' SummaryLabel.
        If DrillingHelpers.ParseIntegerSafe(GravelTextBox.Text) > 30 Then
            SummaryLabel.Visible = True
            MedianCaptionLabel.Visible = True
            SoilComboBox.Visible = True
            SoilComboBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
            SummaryLabel.Text = [Shared].StringDecryptor.DecodeString(1261223221)
        Else
            SummaryLabel.Visible = True
            MedianCaptionLabel.Visible = True
            SoilComboBox.Visible = True
            SoilComboBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
            SummaryLabel.Text = Global.Resources.StringDecoder2.Decode(1261223043)
        End If
    End Sub

#End Region

End Class
End Namespace

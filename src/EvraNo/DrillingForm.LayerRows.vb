Namespace EvraNo
Partial Public Class DrillingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows one layer's values in its column, building the column first if it does not exist yet.
    ''' The main buttons, menus and choice box are disabled for the whole fill and enabled again at
    ''' the end.
    ''' </summary>
    Private Sub ShowLayer(ByVal levelScreen As B2B6DataProjectSIKB2000DrillingDrillingLevel, ByVal intLevel As Integer)
        Dim i As Integer

        BoringDetailsButton().Enabled = False
        NewLayerButton().Enabled = False
        CommandsMenuItem().Enabled = False
        NextMenuItem().Enabled = False
        ChoiceBox().Enabled = False
        If UBound(_levelButtons) < intLevel Then
            BuildLayerRow(intLevel)
        End If
        ' The six values go into the six consecutive slots of this layer's block, top depth first.
        _textBoxes(intLevel * 6 - 5).Text = levelScreen.DepthTop
        _textBoxes(intLevel * 6 - 4).Text = levelScreen.DepthBottom
        _textBoxes(intLevel * 6 - 3).Text = levelScreen.Shingle
        _textBoxes(intLevel * 6 - 2).Text = levelScreen.Peat
        _textBoxes(intLevel * 6 - 1).Text = levelScreen.Clay
        _textBoxes(intLevel * 6 - 0).Text = levelScreen.Loam
        ' A depth longer than 3 characters switches that box to a 6 pt bold font, and a material
        ' value longer than 2 characters switches to 6 pt regular. Shorter values keep whatever
        ' font the box already had.
        If Len(_textBoxes(intLevel * 6 - 5).Text) > 3 Then
            UseSmallFont(_textBoxes(intLevel * 6 - 5), System.Drawing.FontStyle.Bold)
        End If
        If Len(_textBoxes(intLevel * 6 - 4).Text) > 3 Then
            UseSmallFont(_textBoxes(intLevel * 6 - 4), System.Drawing.FontStyle.Bold)
        End If
        If Len(_textBoxes(intLevel * 6 - 3).Text) > 2 Then
            UseSmallFont(_textBoxes(intLevel * 6 - 3), System.Drawing.FontStyle.Regular)
        End If
        If Len(_textBoxes(intLevel * 6 - 2).Text) > 2 Then
            UseSmallFont(_textBoxes(intLevel * 6 - 2), System.Drawing.FontStyle.Regular)
        End If
        If Len(_textBoxes(intLevel * 6 - 1).Text) > 2 Then
            UseSmallFont(_textBoxes(intLevel * 6 - 1), System.Drawing.FontStyle.Regular)
        End If
        If Len(_textBoxes(intLevel * 6 - 0).Text) > 2 Then
            UseSmallFont(_textBoxes(intLevel * 6 - 0), System.Drawing.FontStyle.Regular)
        End If
        ' Checked only when Bounced differs from the CharTable value and converts to True. AndAlso
        ' skips CBool for that value, but any other text that is not a Boolean makes CBool throw.
        _checkBoxes(intLevel * 1 - 0).Checked = levelScreen.Bounced <> Global.Resources.CharTable.Decrypt(1261222980) AndAlso CBool(levelScreen.Bounced)
        _textBoxes(intLevel * 6 - 5).Visible = True
        _textBoxes(intLevel * 6 - 4).Visible = True
        _checkBoxes(intLevel * 1 - 0).Visible = True
        _checkBoxes(intLevel * 1 - 0).Enabled = True
        _levelButtons(intLevel * 1 - 0).Visible = True
        ' Row visibility is updated before the combos are filled. The combos are filled from the
        ' four material values only under this ground-code setting.
        UpdateRowVisibility(intLevel)
        If Global.[Shared].SharedState.strNen5104GrondCodeAanUit = Global.Resources.StringDecoder3.GetString(1261223135) Then
            FillComboRow(intLevel, levelScreen.Shingle, levelScreen.Peat, levelScreen.Clay, levelScreen.Loam)
        End If
        ' The top depth can never be edited after it is shown.
        _textBoxes(intLevel * 6 - 5).Enabled = False
        If intLevel > 1 Then
            ' The previous layer's bounce box is locked, so only the newest layer's box stays
            ' enabled.
            _checkBoxes((intLevel - 1) * 1 - 0).Enabled = False
        End If
        ' Layers up to 9 keep a 31-unit button scaled by the pixel factor, e.g. 62 px at factor 2.
        ' Showing layer 10 shrinks all ten buttons to 18 units (36 px) so they fit.
        If intLevel <= 9 Then
            _levelButtons(intLevel).Width = 31 * Global.[Shared].SharedState.intPixelFactor
        End If
        If intLevel = 10 Then
            For i = 1 To 10
                _levelButtons(i).Width = 18 * Global.[Shared].SharedState.intPixelFactor
            Next
        End If
        BoringDetailsButton().Enabled = True
        NewLayerButton().Enabled = True
        CommandsMenuItem().Enabled = True
        NextMenuItem().Enabled = True
        ChoiceBox().Enabled = True
    End Sub

    ''' <summary>
    ''' Gives box a 6 pt font of style, unless it already has one, so no new font is made for a box
    ''' that shows it already.
    ''' </summary>
    Private Sub UseSmallFont(ByVal box As TextBox, ByVal style As System.Drawing.FontStyle)
        If Not (box.Font.Size = 6 AndAlso box.Font.Style = style) Then
            box.Font = New System.Drawing.Font(box.Font.Name, 6, style)
        End If
    End Sub

    ''' <summary>
    ''' Creates the controls for one layer column and grows each array by exactly the number of
    ''' controls added, so the slot formulas used by ShowLayer stay aligned.
    ''' </summary>
    Private Sub BuildLayerRow(ByVal intLevel As Integer)
        Dim blnLevelBounced As Boolean
        Dim intButtonWidth As Integer
        Dim sngSpacingLeft As Integer
        Dim i As Integer

        ' For layers beyond 8, focus moves to the previous layer's button first.
        If intLevel > 8 Then
            _levelButtons(intLevel - 1).Focus()
        End If
        ' The same flag is passed to every control in the row. It is False only when
        ' HandheldEditLock equals the StringDecoder3 value.
        If _currentDrilling.HandheldEditLock = Global.Resources.StringDecoder3.GetString(1261223134) Then
            blnLevelBounced = False
        Else
            blnLevelBounced = True
        End If
        intButtonWidth = 31
        ' Column x is (level-1)*21 for layers 1 to 9, so 0 to 168. Layer 10 sits at 189, and every
        ' layer from 11 up sits at 199, on top of each other.
        sngSpacingLeft = (intLevel - 1) * 21
        If intLevel <= 9 Then
            sngSpacingLeft = (intLevel - 1) * 21
        End If
        If intLevel = 10 Then
            sngSpacingLeft = 189
        End If
        If intLevel >= 11 Then
            sngSpacingLeft = 199
        End If
        ' On reaching layer 10, the nine existing buttons shrink to 18 units. The new button gets
        ' the same width through intButtonWidth.
        If intLevel = 10 Then
            For i = 1 To intLevel - 1
                _levelButtons(i).Width = 18 * Global.[Shared].SharedState.intPixelFactor
            Next
        End If
        If intLevel >= 10 Then
            intButtonWidth = 18
        End If
        If UBound(_levelButtons) < intLevel Then
            ' Six text boxes are added at y 1, 27, 62, 92, 122 and 152. Depths are 27 wide and
            ' materials 21 wide; the last argument is the array slot.
            ReDim Preserve _textBoxes(UBound(_textBoxes) + 6)
            AddTextBox(Global.Resources.StringDecoder2.Decode(1261223158) & CStr(intLevel) & Global.[Shared].StringDecoder2.DecodeString(490694951), 27, 19, sngSpacingLeft, 1, blnLevelBounced, 8, Global.Resources.StringDecoder3.GetString(1261223129), 4, intLevel * 6 - 5)
            AddTextBox(Global.Resources.CharTable.Decrypt(1261223136) & CStr(intLevel) & Global.[Shared].StringDecoder.Decode(490694981), 27, 19, sngSpacingLeft, 27, blnLevelBounced, 8, Global.Resources.StringDecoder3.GetString(1261223129), 4, intLevel * 6 - 4)
            AddTextBox(Global.Resources.CharTable.Decrypt(1261223136) & CStr(intLevel) & Global.[Shared].StringDecoder.Decode(490694980), 21, 19, sngSpacingLeft, 62, blnLevelBounced, 8, Global.Resources.StringDecoder3.GetString(1261223128), 3, intLevel * 6 - 3)
            AddTextBox(Global.Resources.CharTable.Decrypt(1261223136) & CStr(intLevel) & Global.[Shared].StringDecoder.Decode(490694983), 21, 19, sngSpacingLeft, 92, blnLevelBounced, 8, Global.Resources.StringDecoder3.GetString(1261223128), 3, intLevel * 6 - 2)
            AddTextBox(Global.Resources.CharTable.Decrypt(1261223136) & CStr(intLevel) & Global.[Shared].StringDecoder.Decode(490694982), 21, 19, sngSpacingLeft, 122, blnLevelBounced, 8, Global.Resources.StringDecoder3.GetString(1261223128), 3, intLevel * 6 - 1)
            AddTextBox(Global.Resources.CharTable.Decrypt(1261223136) & CStr(intLevel) & Global.[Shared].StringDecoder.Decode(490694977), 21, 19, sngSpacingLeft, 152, blnLevelBounced, 8, Global.Resources.StringDecoder2.Decode(1261223153), 3, intLevel * 6)
            ' Three combo boxes are added at y 62, 105 and 142, covering the same band as the
            ' material text boxes.
            ReDim Preserve _comboBoxes(UBound(_comboBoxes) + 3)
            AddComboBox(Global.Resources.StringDecoder2.Decode(1261223152) & CStr(intLevel) & Global.[Shared].StringDecoder2.DecodeString(490694951), 39, 19, sngSpacingLeft, 62, blnLevelBounced, intLevel * 3 - 2)
            AddComboBox(Global.[Shared].StringDecoder3.DecodeString(490694940) & CStr(intLevel) & Global.[Shared].StringDecryptor.DecodeString(1261223147), 34, 19, sngSpacingLeft, 105, blnLevelBounced, intLevel * 3 - 1)
            AddComboBox(Global.[Shared].StringDecoder.Decode(490694976) & CStr(intLevel) & Global.Resources.StringDecoder3.GetString(1261223131), 34, 19, sngSpacingLeft, 142, blnLevelBounced, intLevel * 3 - 0)
            ReDim Preserve _checkBoxes(UBound(_checkBoxes) + 1)
            AddCheckBox(Global.Resources.StringDecoder.GetString(1261223162) & CStr(intLevel) & Global.[Shared].StringDecoder3.DecodeString(490694943), 20, 19, sngSpacingLeft, 183, blnLevelBounced, intLevel * 1)
            ' The layer button shows the layer number as its caption and sits at y 208, below the
            ' check box at 183.
            ReDim Preserve _levelButtons(UBound(_levelButtons) + 1)
            AddButton(Global.Resources.StringDecoder2.Decode(1261223155) & CStr(intLevel) & Global.[Shared].StringDecoder2.DecodeString(490694951), CStr(intLevel), intButtonWidth, 19, sngSpacingLeft, 208, intLevel)
        End If
    End Sub

    ''' <summary>
    ''' Appends the same 25 fixed entries in a fixed order. Nothing is cleared first, so a second
    ''' call on the same box duplicates every entry.
    ''' </summary>
    Private Sub AddMaterialItems(ByVal cboMini As System.Windows.Forms.ComboBox)
        cboMini.Items.Add(Global.Resources.StringDecoder3.GetString(1261222982))
        cboMini.Items.Add(Global.Resources.StringDecoder.GetString(1261223045))
        cboMini.Items.Add(Global.Resources.CharTable.Decrypt(1261223139))
        cboMini.Items.Add(Global.Resources.StringDecoder2.Decode(1261223154))
        cboMini.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694942))
        cboMini.Items.Add(Global.[Shared].StringDecoder.Decode(490694979))
        cboMini.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694950))
        cboMini.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223146))
        cboMini.Items.Add(Global.Resources.StringDecoder3.GetString(1261223130))
        cboMini.Items.Add(Global.Resources.StringDecoder.GetString(1261223044))
        cboMini.Items.Add(Global.Resources.CharTable.Decrypt(1261223138))
        cboMini.Items.Add(Global.Resources.StringDecoder2.Decode(1261223165))
        cboMini.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694937))
        cboMini.Items.Add(Global.[Shared].StringDecoder.Decode(490694978))
        cboMini.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694945))
        cboMini.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223157))
        cboMini.Items.Add(Global.Resources.StringDecoder3.GetString(1261223141))
        cboMini.Items.Add(Global.Resources.StringDecoder.GetString(1261223047))
        cboMini.Items.Add(Global.Resources.CharTable.Decrypt(1261223149))
        cboMini.Items.Add(Global.Resources.StringDecoder2.Decode(1261223164))
        cboMini.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694936))
        cboMini.Items.Add(Global.[Shared].StringDecoder.Decode(490695005))
        cboMini.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694944))
        cboMini.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223156))
        cboMini.Items.Add(Global.Resources.StringDecoder3.GetString(1261223140))
    End Sub

    ''' <summary>
    ''' Rebuilds both secondary lists on every call and makes the second one visible again. The
    ''' first character of the main box's text then decides which lists remain.
    ''' </summary>
    Private Sub PopulateLayerChoices(ByVal cboMain As System.Windows.Forms.ComboBox, ByVal cboMini1 As System.Windows.Forms.ComboBox, ByVal cboMini2 As System.Windows.Forms.ComboBox)
        cboMini1.Items.Clear()
        ' Both default lists start with the same first entry.
        cboMini1.Items.Add(Global.[Shared].StringDecoder.Decode(490695054))
        cboMini1.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694947))
        cboMini1.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223159))
        cboMini1.Items.Add(Global.Resources.StringDecoder3.GetString(1261223143))

        cboMini2.Items.Clear()
        cboMini2.Items.Add(Global.[Shared].StringDecoder.Decode(490695054))
        cboMini2.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694946))
        cboMini2.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223158))
        cboMini2.Items.Add(Global.Resources.StringDecoder3.GetString(1261223142))

        cboMini2.Visible = True
        ' For the first matching prefix, the second list is hidden and emptied, and the first list
        ' gets a different set of four entries.
        If Mid(cboMain.Text, 1, 1) = Global.Resources.StringDecoder3.GetString(1261223137) Then
            cboMini2.Visible = False
            cboMini1.Items.Clear()
            cboMini2.Items.Clear()
            cboMini1.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490695052))
            cboMini1.Items.Add(Global.[Shared].StringDecoder.Decode(490695004))
            cboMini1.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694973))
            cboMini1.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223153))
        End If
        ' For the second matching prefix, the second list is hidden and emptied, and the first
        ' list keeps its defaults.
        If Mid(cboMain.Text, 1, 1) = Global.Resources.StringDecoder3.GetString(1261223136) Then
            cboMini2.Visible = False
            cboMini2.Items.Clear()
        End If
        ' An exact match on the whole text empties both lists. This runs last, so it overrides
        ' either prefix case.
        If cboMain.Text = Global.Resources.StringDecoder.GetString(1261222976) Then
            cboMini1.Items.Clear()
            cboMini2.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes every visible layer after validation. Both change flags are held False during the
    ''' refresh and are always set True afterward, even when ValidateEntries fails and nothing is
    ''' refreshed.
    ''' </summary>
    Private Sub LoadLayers(ByVal sender As Object, ByVal e As System.EventArgs) Handles _groundCodeMenuItem.Click
        Dim x As Integer

        Global.[Shared].SharedState.blnComboBoxChanged = False
        Global.[Shared].SharedState.blnTextBoxChanged = False
        If ValidateEntries() Then
            SyncLevelFields()
            Global.[Shared].DrillingHelpers.SyncGroundCodeMenuItem(_groundCodeMenuItem, True)
            SetPanelVisibility()
            ' Layers are walked from 1 to the highest built one. Hidden layers are skipped, and a
            ' visible layer's combos are refilled from its material text boxes, slots x*6-3 to
            ' x*6.
            For x = 1 To UBound(_levelButtons)
                If _levelButtons(x).Visible Then
                    UpdateRowVisibility(x)
                    If Global.[Shared].SharedState.strNen5104GrondCodeAanUit = Global.Resources.StringDecoder2.Decode(1261223167) Then
                        FillComboRow(x, _textBoxes(x * 6 - 3).Text, _textBoxes(x * 6 - 2).Text, _textBoxes(x * 6 - 1).Text, _textBoxes(x * 6 - 0).Text)
                    End If
                End If
            Next
        End If
        Global.[Shared].SharedState.blnComboBoxChanged = True
        Global.[Shared].SharedState.blnTextBoxChanged = True

        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Compares the ground-code setting against two values. The first shows only GroundCodeLabel,
    ''' and the second shows the four other labels and hides GroundCodeLabel. Any other setting
    ''' leaves all five labels unchanged.
    ''' </summary>
    Private Sub SetPanelVisibility()
        If Global.[Shared].SharedState.strNen5104GrondCodeAanUit = Global.Resources.CharTable.Decrypt(1261223148) Then
            _labelGrind.Visible = False
            _labelVeen.Visible = False
            _labelKlei.Visible = False
            _labelSilt.Visible = False
            _groundCodeLabel.Visible = True
        End If
        If Global.[Shared].SharedState.strNen5104GrondCodeAanUit = Global.[Shared].StringDecryptor.DecodeString(1261223152) Then
            _labelGrind.Visible = True
            _labelVeen.Visible = True
            _labelKlei.Visible = True
            _labelSilt.Visible = True
            _groundCodeLabel.Visible = False
        End If
    End Sub
End Class
End Namespace

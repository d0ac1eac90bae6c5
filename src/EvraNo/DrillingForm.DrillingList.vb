Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingForm
    Inherits System.Windows.Forms.Form

#Region "DrillingLevels"

#Region "Main Routines"
    ''' <summary>
    ''' Deletes the layer whose control has focus in FooterPanel. It validates, works out the layer
    ''' number from the focused control, reports any barcode message and asks for confirmation. On
    ''' yes it removes the layer, renumbers the rest, joins the depths around the gap, forces the
    ''' first top to "0" and redraws. A lone layer is replaced by a fresh layer 1 instead of being
    ''' removed.
    ''' </summary>
    Private Sub SaveLevel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuItemDeleteLayer.Click
        Dim mc As Control
        Dim intCurrentDrillingLevel As Integer
        Dim dblResult As Double
        Dim strReturnMessage As String
        Dim strID As String
        Dim intID As Integer
        Dim c As Char
        Dim i As Integer
        Dim strTest As String

        ' The wait cursor is always set back to default at the end, whether validation fails,
        ' nothing has focus or the user declines.
        Cursor.Current = Cursors.WaitCursor

        If ValidateDrillingLevels() = True Then

            Call SyncLevelFields()

            'get current DrillingLevel
            mc = DrillingHelpers.FindFocusedChild(Me.FooterPanel)
            ' Stays 0 when no control in FooterPanel has focus; then only the message in the Else
            ' branch is shown.
            intCurrentDrillingLevel = 0
            If Not mc Is Nothing Then

                strID = ""

                'textbox
                If TypeOf (mc) Is TextBox Then
                    ' Takes up to three characters from position 7 of the name and stops at the
                    ' first one equal to the decoded delimiter. Substring throws if the name is
                    ' shorter than ten characters.
                    For Each c In mc.Name.Substring(7, 3)
                        If c = Resources.StringDecoder2.Decode(1261223156) Then
                            Exit For
                        End If
                        strID = strID & c
                    Next
                End If

                'checkbox
                If TypeOf (mc) Is CheckBox Then
                    ' Check boxes and combo boxes read their number from position 8 instead of 7,
                    ' with the same three-character window.
                    For Each c In mc.Name.Substring(8, 3)
                        If c = [Shared].StringDecoder3.DecodeString(490694915) Then
                            Exit For
                        End If
                        strID = strID & c
                    Next
                End If

                'button
                If TypeOf (mc) Is Button Then
                    strID = mc.Text
                End If

                'combobox
                If TypeOf (mc) Is ComboBox Then
                    For Each c In mc.Name.Substring(8, 3)
                        If c = [Shared].StringDecoder2.DecodeString(490694948) Then
                            Exit For
                        End If
                        strID = strID & c
                    Next
                End If

                ' CInt throws if strID is empty or not numeric, for example when the focused
                ' control is none of the four handled types.
                intCurrentDrillingLevel = CInt(strID)
                Call SelectDrillingLevel(intCurrentDrillingLevel)
                strReturnMessage = DrillingHelpers.FindDrillingLevelBarcode(_currentLevel, curProject)

                Cursor.Current = Cursors.Default

                ' A non-empty barcode message is only shown; the deletion prompt still follows.
                If strReturnMessage <> "" Then
                    MsgBox("Afronding niet gelukt:" & strReturnMessage & ".", MsgBoxStyle.Information, SharedState.strDialogTitle)
                End If

                dblResult = DrillingHelpers.CloseMessagePanel(Me, Resources.CharTable.Decrypt(1261223137) & CStr(intCurrentDrillingLevel) & [Shared].StringDecoder.Decode(490694984), [Shared].StringDecryptor.DecodeString(1261223017), SharedState.strDialogTitle)

                If dblResult = vbYes Then

                    Cursor.Current = Cursors.WaitCursor

                    ' With more than one layer the focused layer is removed; with exactly one, the
                    ' array is rebuilt from a new layer 1.
                    If _currentDrilling.DrillingLevels.Length <> 1 Then

                        'delete
                        Call SelectDrillingLevel(intCurrentDrillingLevel)
                        Call _currentDrilling.DeleteDrillingLevel(_currentLevel, True)

                        'renumber DrillingLevel.ID
                        intID = 1
                        ' Renumbers in array order so IDs match positions again: deleting layer 2
                        ' of 1,2,3,4 turns the old 3 and 4 into 2 and 3.
                        For Each tvDrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel In _currentDrilling.DrillingLevels
                            tvDrillingLevel.ID = intID
                            intID = intID + 1
                        Next

                        'checks
                        If _currentDrilling.DrillingLevels.Length > 1 And intCurrentDrillingLevel <= _currentDrilling.DrillingLevels.Length Then

                            'determine new DepthTop
                            Call SelectDrillingLevel(intCurrentDrillingLevel)
                            strTest = _currentLevel.DepthTop
                            If intCurrentDrillingLevel - 1 > 0 Then 'not previous drillinglevel = 0 -> new first drillinglevel
                                Call SelectDrillingLevel(intCurrentDrillingLevel - 1)
                                _currentLevel.DepthBottom = strTest
                            Else 'drillinglevel = 0
                                ' Layer 1 was deleted: the new first layer starts at "0" and ends
                                ' where layer 2 starts.
                                _currentLevel.DepthTop = "0"
                                Call SelectDrillingLevel(2)
                                strTest = _currentLevel.DepthTop
                                Call SelectDrillingLevel(1)
                                _currentLevel.DepthBottom = strTest
                            End If

                        End If

                        ' Always reselects layer 1 and forces its top to "0", also after deleting
                        ' the last layer, when the depth block above was skipped.
                        Call SelectDrillingLevel(1)
                        'set Top to 0 for first of the drillinglevels, if top is something else
                        If _currentLevel.DepthTop = "0" Then
                            'no need to do anything
                        Else
                            _currentLevel.DepthTop = "0"
                        End If

                        Call ShowDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))
                        ' Passes the row number one past the last remaining layer.
                        Call HideRowControls(_currentDrilling.DrillingLevels.Length + 1)
                        _checkBoxes(_currentDrilling.DrillingLevels.Length).Enabled = True
                        ' With nine layers or fewer, buttons 1..n are set to 31 times the pixel
                        ' factor.
                        If _currentDrilling.DrillingLevels.Length <= 9 Then
                            For i = 1 To _currentDrilling.DrillingLevels.Length
                                _levelButtons(i).Width = 31 * SharedState.intPixelFactor
                            Next
                        End If

                        ' Focus goes to the layer above the deleted one; after deleting layer 1,
                        ' index 2 is layer 1's box (1 * 6 - 4).
                        If intCurrentDrillingLevel - 1 > 0 Then
                            _textBoxes((intCurrentDrillingLevel - 1) * 6 - 4).Focus()
                            _textBoxes((intCurrentDrillingLevel - 1) * 6 - 4).SelectAll()
                        Else
                            _textBoxes(2).Focus()
                            _textBoxes(2).SelectAll()
                        End If

                        'only one drillinglevel, new DrillingLevel
                    Else

                        _currentLevel = New B2B6DataProjectSIKB2000DrillingDrillingLevel
                        ' The array is emptied before CreateDrillingLevel(1), so the borehole ends
                        ' with a single new layer.
                        _currentDrilling.DrillingLevels = Nothing
                        Call CreateDrillingLevel(1)
                        Call LoadDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))
                        Call ShowDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))
                        _checkBoxes(1).Enabled = True

                    End If
                End If

            Else
                ' Reached when no control in FooterPanel has focus.
                Cursor.Current = Cursors.Default
                MsgBox([Shared].StringDecryptor.DecodeString(1261223144), MsgBoxStyle.Information, SharedState.strDialogTitle)
            End If

        End If

        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Inserts an empty layer at the position of the focused layer and pushes that layer and all
    ''' below it down by one. The new layer starts and ends at the old layer's top depth, so it has
    ''' zero thickness until edited. It gets a creation timestamp and default sample-takers, and
    ''' focus moves to its box.
    ''' </summary>
    Private Sub FillLevelFromControls(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuItemInsertLayer.Click
        Dim mc As Control
        Dim intCurrentDrillingLevel As Integer
        Dim strTopDepth As String
        Dim strID As String
        Dim intID As Integer
        Dim c As Char
        Dim i As Integer
        Dim tvSIKB2000DrillingDrillingLevelTemp As B2B6DataProjectSIKB2000DrillingDrillingLevel
        Dim lMaxID As Integer

        If ValidateDrillingLevels() = True Then

            Cursor.Current = Cursors.WaitCursor
            Call SyncLevelFields()

            'get current DrillingLevel
            mc = DrillingHelpers.FindFocusedChild(Me.FooterPanel)
            intCurrentDrillingLevel = 0
            If Not mc Is Nothing Then

                strID = ""

                'textbox
                If TypeOf (mc) Is TextBox Then
                    For Each c In mc.Name.Substring(7, 3)
                        If c = [Shared].StringDecoder3.DecodeString(490694915) Then
                            Exit For
                        End If
                        strID = strID & c
                    Next
                End If

                'combobox
                If TypeOf (mc) Is ComboBox Then
                    For Each c In mc.Name.Substring(8, 3)
                        If c = [Shared].StringDecoder.Decode(490694987) Then
                            Exit For
                        End If
                        strID = strID & c
                    Next
                End If

                'checkbox
                If TypeOf (mc) Is CheckBox Then
                    For Each c In mc.Name.Substring(8, 3)
                        If c = [Shared].StringDecoder2.DecodeString(490694948) Then
                            Exit For
                        End If
                        strID = strID & c
                    Next
                End If

                'button
                If TypeOf (mc) Is Button Then
                    strID = mc.Text
                End If

                intCurrentDrillingLevel = CInt(strID)
                Call SelectDrillingLevel(intCurrentDrillingLevel)
                ' Kept before the shift because afterwards this position holds the new layer.
                strTopDepth = _currentLevel.DepthTop
                ' LINQ Max throws on an empty array; the new ID is one past the highest code
                ' returned by GetDrillingLevelCode.
                lMaxID = _currentDrilling.DrillingLevels.Max(New Func(Of B2B6DataProjectSIKB2000DrillingDrillingLevel, Integer)(AddressOf GetDrillingLevelCode))
                lMaxID = lMaxID + 1
                Call CreateDrillingLevel(lMaxID)
                Call ShowLayer(_currentLevel, lMaxID)

                'reverse - shift
                For i = UBound(_currentDrilling.DrillingLevels) To intCurrentDrillingLevel Step -1
                    _currentDrilling.DrillingLevels(i) = _currentDrilling.DrillingLevels(i - 1)
                Next

                'create new
                tvSIKB2000DrillingDrillingLevelTemp = New B2B6DataProjectSIKB2000DrillingDrillingLevel
                _currentDrilling.DrillingLevels(intCurrentDrillingLevel - 1) = tvSIKB2000DrillingDrillingLevelTemp

                'renumber DrillingLevel.ID
                intID = 1
                ' Same renumbering as after a delete; the new object becomes layer n and the old
                ' layer n becomes n + 1.
                For Each tvDrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel In _currentDrilling.DrillingLevels
                    tvDrillingLevel.ID = intID
                    intID = intID + 1
                Next

                'show empty
                Call SelectDrillingLevel(intCurrentDrillingLevel)

                'set values
                _currentLevel.DepthTop = strTopDepth
                _currentLevel.DepthBottom = strTopDepth

                _currentLevel.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)

                ' VB's string = treats Nothing as "", so a new layer with no sample-taker set gets
                ' row 1 of the sample-taker table.
                If _currentLevel.Sampletaker1 = "" Then
                    _currentLevel.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                    _currentLevel.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                    _currentLevel.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
                End If

                ' Row 2 is copied only when both the layer's second sample-taker and row 11,
                ' column 1 of the table hold "Select".
                If _currentLevel.Sampletaker2 = "Select" And _
                   SharedState.strMonsternemersArray(11, 1) = "Select" Then

                    _currentLevel.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                    _currentLevel.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                    _currentLevel.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)

                End If

                Call ShowDrilling(DrillingHelpers.ParseLabCode(ChoiceBox.Text))
                ' Focuses the new layer's box: inserting at layer 3 selects index 14.
                _textBoxes(intCurrentDrillingLevel * 6 - 4).Focus()
                _textBoxes(intCurrentDrillingLevel * 6 - 4).SelectAll()

            Else
                ' Reached when no control in FooterPanel has focus; the layers stay unchanged.
                MsgBox(Resources.StringDecoder2.Decode(1261223159), MsgBoxStyle.Information, SharedState.strDialogTitle)
            End If

        End If

        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub

#End Region
#End Region

#Region "Other routines"

    ''' <summary>
    ''' Rebuilds ChoiceBox as "ID Name" entries in SIKB2000Drillings order, then selects position
    ''' lvType. Setting SelectedIndex raises SelectedIndexChanged, and a value outside -1..count-1
    ''' throws.
    ''' </summary>
    Private Sub PopulateDrillingList(ByVal lvType As Integer)
        ChoiceBox.Items.Clear()

        If Not curProject.SIKB2000Drillings Is Nothing Then
            Dim tvSIKB2000Drilling As B2B6DataProjectSIKB2000Drilling
            For Each tvSIKB2000Drilling In curProject.SIKB2000Drillings
                Me.ChoiceBox.Items.Add(CType(tvSIKB2000Drilling.ID, String) & " " & tvSIKB2000Drilling.DrillingName)
            Next
        End If

        ChoiceBox.SelectedIndex = lvType
    End Sub

    ''' <summary>
    ''' Finds the array position of the drilling with ID lvi and selects that ChoiceBox entry. This
    ''' relies on the list being filled in the same order, as PopulateDrillingList does. If no ID
    ''' matches, the selection stays unchanged.
    ''' </summary>
    Private Sub SelectDrillingById(ByVal lvi As Integer)
        Dim i As Integer = 0

        'check if any drillings are available
        If ChoiceBox.Items.Count <= 0 Then
            Exit Sub
        End If

        'check if curproject is available
        If curProject.SIKB2000Drillings Is Nothing Then
            Exit Sub
        End If

        'loop trough drillings
        For Each tvSIKB2000Drilling As B2B6DataProjectSIKB2000Drilling In curProject.SIKB2000Drillings
            If tvSIKB2000Drilling.ID = lvi Then
                'set selected index (detection via eventhandler)
                Me.ChoiceBox.SelectedIndex = i
                Exit For
            End If
            i = i + 1
        Next
    End Sub

    ''' <summary>
    ''' Shows the current borehole's name, then runs ProcessAllLevels before UpdateControlStates.
    ''' </summary>
    Private Sub ShowDrilling(ByVal DrillingLevelId As Integer)
        Me.DrillingNameTextBox.Text = _currentDrilling.DrillingName
        Call ProcessAllLevels()
        Call UpdateControlStates()
    End Sub

    ''' <summary>
    ''' Hides every control in FooterPanel, sets its text boxes to "Select" and unchecks its check
    ''' boxes; controls are not shown again here.
    ''' </summary>
    Private Sub ClearInputs()
        Me.DrillingNameTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052)

        Dim mc As Control
        For Each mc In Me.FooterPanel.Controls
            mc.Visible = False
            If TypeOf (mc) Is TextBox Then
                mc.Text = "Select"
            End If
            If TypeOf (mc) Is CheckBox Then
                DirectCast((mc), CheckBox).Checked = False
            End If
        Next

    End Sub

#End Region

End Class
End Namespace

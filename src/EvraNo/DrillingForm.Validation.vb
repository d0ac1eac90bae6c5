Namespace EvraNo
Partial Public Class DrillingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs three checks in order, each only if the previous one passed; any failure shows a
    ''' message, focuses and selects the name box and returns False.
    ''' </summary>
    Private Function ValidateProjectName() As Boolean

        ValidateProjectName = True

        If DrillingNameTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983) Then
            MsgBox(Global.Resources.StringDecoder.GetString(1261223040), vbExclamation, Global.[Shared].SharedState.strDialogTitle)
            DrillingNameTextBox.Focus()
            DrillingNameTextBox.SelectAll()
            ValidateProjectName = False
        End If

        If ValidateProjectName Then
            If DrillingNameTextBox.Text.Contains(Global.[Shared].StringDecoder.Decode(490695007)) Then
                MsgBox(Global.Resources.StringDecoder.GetString(1261223043), vbExclamation, Global.[Shared].SharedState.strDialogTitle)
                DrillingNameTextBox.Focus()
                DrillingNameTextBox.SelectAll()
                ValidateProjectName = False
            End If
        End If

        If ValidateProjectName Then
            If blnBoringnaamIsValidated = False Then
                ' Uniqueness is decided by IsDrillingNameUnique from the name, the current
                ' drilling and curProject. Success latches blnBoringnaamIsValidated, so later
                ' calls skip this lookup while the flag stays True.
                If Global.[Shared].DrillingHelpers.IsDrillingNameUnique(DrillingNameTextBox.Text, _currentDrilling, curProject) Then
                    blnBoringnaamIsValidated = True
                Else
                    MsgBox(Global.Resources.StringDecoder3.GetString(1261223149) & DrillingNameTextBox.Text & Global.Resources.StringDecoder3.GetString(1261223148), vbExclamation, Global.[Shared].SharedState.strDialogTitle)
                    DrillingNameTextBox.Focus()
                    DrillingNameTextBox.SelectAll()
                    ValidateProjectName = False
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Stops at the first layer that fails, so only one message appears and focus stays on that
    ''' layer's field.
    ''' </summary>
    Private Function ValidateDrillingLevels() As Boolean
        Dim level As B2B6DataProjectSIKB2000DrillingDrillingLevel

        ValidateDrillingLevels = True

        'Loop door alle lagen
        For Each level In _currentDrilling.DrillingLevels
            ' Layer IDs are used directly as the tab index, so the box arithmetic relies on IDs
            ' starting at 1 and matching the box layout; an ID of 0 would give index -5.
            If Not ValidateLevelRow(level.ID) Then
                ValidateDrillingLevels = False
                Exit Function
            End If
        Next level
    End Function

    ''' <summary>
    ''' Checks run in sequence and each is skipped once one has failed; a box that holds neither a
    ''' number nor the marker ends the checks; otherwise the integer parsing in the middle runs
    ''' regardless of earlier failures.
    ''' </summary>
    Private Function ValidateLevelRow(ByVal intTabIndex As Integer) As Boolean
        'Declareer de variabeles:
        Dim intMinDepth As Integer
        Dim intMaxDepth As Integer
        Dim intValue1 As Integer
        Dim intValue2 As Integer
        Dim intValue3 As Integer
        Dim intValue4 As Integer
        Dim intMaxChecks As Integer
        Dim i As Integer

        ValidateLevelRow = True

        ' The empty-minimum check comes first, so the CDbl comparison below never parses a minimum
        ' box that failed here.
        If _textBoxes(intTabIndex * 6 - 5).Text = Global.[Shared].StringDecoder.Decode(490695054) Then
            MsgBox(Global.Resources.StringDecoder2.Decode(1261223160), vbExclamation, Global.[Shared].SharedState.strDialogTitle)
            _textBoxes(intTabIndex * 6 - 5).Focus()
            ValidateLevelRow = False
        End If

        '   Minimale diepte op tabblad n kan niet kleiner zijn dan maximale diepte op tabblad n-1
        If ValidateLevelRow Then
            If intTabIndex >= 2 Then
                ' Compared as numbers. For layer 3, a previous maximum of 120 against a minimum of
                ' 100 fails, while 100 against 120 passes.
                If CDbl(_textBoxes((intTabIndex - 1) * 6 - 4).Text) > CDbl(_textBoxes(intTabIndex * 6 - 5).Text) Then
                    MsgBox(Global.Resources.StringDecoder.GetString(1261223042) & _textBoxes(intTabIndex * 6 - 5).Text & Global.Resources.StringDecoder.GetString(1261223053) & intTabIndex & Global.[Shared].StringDecoder2.DecodeString(490694975) & _textBoxes((intTabIndex - 1) * 6 - 4).Text & Global.Resources.StringDecoder3.GetString(1261223151) & (intTabIndex - 1) & Global.[Shared].StringDecryptor.DecodeString(1261223154), vbExclamation, Global.[Shared].SharedState.strDialogTitle)
                    _textBoxes(intTabIndex * 6 - 5).Focus()
                    _textBoxes(intTabIndex * 6 - 5).SelectAll()
                    ValidateLevelRow = False
                End If
            End If
        End If

        '   Maximale diepte op tabblad n moet gelijk zijn aan minimale diepte op tabblad n+1
        If ValidateLevelRow Then
            'haal het hoogste laagnummer op
            intMaxChecks = _currentDrilling.DrillingLevels.Max(New Func(Of B2B6DataProjectSIKB2000DrillingDrillingLevel, Integer)(AddressOf GetDrillingLevelRef))

            'check of het tab niet het laatste tab is
            If intTabIndex < intMaxChecks Then
                ' Only layers below the highest layer number are compared with their successor.
                ' The comparison is on text, so "50" and "50.0" count as different.
                If _textBoxes(intTabIndex * 6 - 4).Text <> _textBoxes((intTabIndex + 1) * 6 - 5).Text Then
                    MsgBox(Global.[Shared].StringDecoder.Decode(490695006) & _textBoxes(intTabIndex * 6 - 4).Text & Global.[Shared].StringDecoder.Decode(490695001) & intTabIndex & Global.Resources.CharTable.Decrypt(1261223144) & _textBoxes((intTabIndex + 1) * 6 - 5).Text & Global.[Shared].StringDecoder3.DecodeString(490694938) & (intTabIndex + 1) & Global.Resources.StringDecoder2.Decode(1261223163), vbExclamation, Global.[Shared].SharedState.strDialogTitle)
                    _textBoxes(intTabIndex * 6 - 4).Focus()
                    _textBoxes(intTabIndex * 6 - 4).SelectAll()
                    ValidateLevelRow = False
                End If
            End If
        End If

        If ValidateLevelRow Then
            ' Runs after the next-layer check, so an empty maximum on a non-last layer is first
            ' caught there whenever the next minimum is filled in.
            If _textBoxes(intTabIndex * 6 - 4).Text = Global.[Shared].StringDecoder.Decode(490695054) Then
                MsgBox(Global.Resources.StringDecoder2.Decode(1261223162), vbExclamation, Global.[Shared].SharedState.strDialogTitle)
                _textBoxes(intTabIndex * 6 - 4).Focus()
                ValidateLevelRow = False
            End If
        End If

        For i = 0 To 5
            If _textBoxes(intTabIndex * 6 - 5 + i).Text <> Global.[Shared].StringDecoder.Decode(490695054) AndAlso Not IsNumeric(_textBoxes(intTabIndex * 6 - 5 + i).Text) Then
                If ValidateLevelRow Then
                    MsgBox("Laag " & intTabIndex & ": voer een geldig getal in.", vbExclamation, Global.[Shared].SharedState.strDialogTitle)
                    _textBoxes(intTabIndex * 6 - 5 + i).Focus()
                    _textBoxes(intTabIndex * 6 - 5 + i).SelectAll()
                End If
                ValidateLevelRow = False
                Exit Function
            End If
        Next i

        ' A box whose text equals the decoded marker counts as 0. Any other text was checked
        ' above to be a number (or the marker checked there) and goes through CInt.
        intMinDepth = If(_textBoxes(intTabIndex * 6 - 5).Text = Global.[Shared].StringDecoder.Decode(490695054), 0, CInt(_textBoxes(intTabIndex * 6 - 5).Text))
        intMaxDepth = If(_textBoxes(intTabIndex * 6 - 4).Text = Global.[Shared].StringDecoder2.DecodeString(490695055), 0, CInt(_textBoxes(intTabIndex * 6 - 4).Text))
        intValue1 = If(_textBoxes(intTabIndex * 6 - 3).Text = Global.[Shared].StringDecryptor.DecodeString(1261222979), 0, CInt(_textBoxes(intTabIndex * 6 - 3).Text))
        intValue2 = If(_textBoxes(intTabIndex * 6 - 2).Text = Global.Resources.StringDecoder3.GetString(1261222982), 0, CInt(_textBoxes(intTabIndex * 6 - 2).Text))
        intValue3 = If(_textBoxes(intTabIndex * 6 - 1).Text = Global.Resources.StringDecoder.GetString(1261222976), 0, CInt(_textBoxes(intTabIndex * 6 - 1).Text))
        intValue4 = If(_textBoxes(intTabIndex * 6 - 0).Text = Global.Resources.StringDecoder2.Decode(1261222983), 0, CInt(_textBoxes(intTabIndex * 6 - 0).Text))

        '   Maximale diepte mag niet kleiner zijn dan de minimale diepte
        If ValidateLevelRow Then
            ' For example, a maximum of 80 with a minimum of 100 fails, while equal depths pass.
            If intMaxDepth < intMinDepth Then
                MsgBox(Global.[Shared].StringDecoder.Decode(490695000) & intTabIndex & Global.Resources.CharTable.Decrypt(1261223147) & intMaxDepth & Global.[Shared].StringDecryptor.DecodeString(1261223165) & intMinDepth & Global.[Shared].StringDecoder3.DecodeString(490694933), vbExclamation, Global.[Shared].SharedState.strDialogTitle)
                _textBoxes(intTabIndex * 6 - 4).Focus()
                _textBoxes(intTabIndex * 6 - 4).SelectAll()
                ValidateLevelRow = False
            End If
        End If

        If ValidateLevelRow Then
            ' Example: fields of 40, 30, 20 and 20 sum to 110 and fail; empty fields add 0.
            If (intValue1 + intValue2 + intValue3 + intValue4) > 100 Then
                MsgBox(Global.Resources.CharTable.Decrypt(1261223146) & intTabIndex & Global.[Shared].StringDecryptor.DecodeString(1261223164) & (intValue1 + intValue2 + intValue3 + intValue4) & Global.[Shared].StringDecoder3.DecodeString(490694932), vbExclamation, Global.[Shared].SharedState.strDialogTitle)
                ' Focus goes to the first of the four fields that is not the marker text. Such a
                ' field exists because the sum is above 100.
                For i = 0 To 3
                    If _textBoxes(intTabIndex * 6 - 3 + i).Text <> Global.[Shared].StringDecoder2.DecodeString(490695055) Then
                        _textBoxes(intTabIndex * 6 - 3 + i).Focus()
                        _textBoxes(intTabIndex * 6 - 3 + i).SelectAll()
                        ValidateLevelRow = False
                        Exit For
                    End If
                Next i
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns True, after showing a message, when the checkbox of the last shown layer is checked;
    ''' otherwise it returns False.
    ''' </summary>
    Private Function ValidateCheckedLevels() As Boolean
        Dim i As Integer
        Dim intLastTab As Integer

        ValidateCheckedLevels = False

        'selecteer de laatste zichtbare laag
        intLastTab = UBound(_levelButtons)
        For i = 1 To UBound(_levelButtons)
            If _levelButtons(i).Visible = False Then
                ' Example: with buttons 0 to 5 and button 3 the first hidden, the last shown layer
                ' is 2.
                intLastTab = i - 1
                Exit For
            End If
        Next i

        If _checkBoxes(intLastTab * 1 - 0).Checked = True Then
            MsgBox(Global.Resources.StringDecoder3.GetString(1261223150) & intLastTab & Global.Resources.StringDecoder2.Decode(1261223045), vbExclamation, Global.[Shared].SharedState.strDialogTitle)
            ValidateCheckedLevels = True
        End If
    End Function

#Region "Sub-Event Handling"

    ''' <summary>
    ''' When the user has changed text, copies layer i's maximum depth into layer i+1's minimum
    ''' depth, which keeps consecutive layers joined.
    ''' </summary>
    Private Sub OnLevelTextBoxLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer

        If Global.[Shared].SharedState.blnTextBoxChanged Then
            'selecteer het juiste tekstveld
            i = CInt(Mid(CType(sender, TextBox).Name, 8, Len(CType(sender, TextBox).Name) - 9))

            ' (i-1)*6+2 equals 6i-4, layer i's maximum box, and i*6+1 equals 6(i+1)-5, layer i+1's
            ' minimum box. The bounds check stops at the last layer.
            If UBound(_textBoxes) >= i * 6 + 1 Then
                ' Hidden next-layer boxes are left untouched.
                If _textBoxes(i * 6 + 1).Visible Then
                    _textBoxes(i * 6 + 1).Text = _textBoxes((i - 1) * 6 + 2).Text
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' All three scroll handlers collapse the layout in the same way.
    ''' </summary>
    Private Sub OnLevelScrollClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _panelLayers.Click
        Global.[Shared].DrillingHelpers.CollapseSipPanel(Me, MainPanel)
    End Sub

    Private Sub OnLevelScrollUpClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _panelBackground.Click
        Global.[Shared].DrillingHelpers.CollapseSipPanel(Me, MainPanel)
    End Sub

    ''' <summary>
    ''' Disables the on-screen keyboard first and then lays out the panels.
    ''' </summary>
    Private Sub OnDisableAndRefreshClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _textName.GotFocus
        SoftInputPanel.Enabled = False
        Global.[Shared].DrillingHelpers.EnableSipLayout(Me, MainPanel)
    End Sub

    Private Sub OnLevelScrollDownClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comboDrillingId.GotFocus
        Global.[Shared].DrillingHelpers.CollapseSipPanel(Me, MainPanel)
    End Sub

    ''' <summary>
    ''' blnLocalSIPChanged acts as a guard: it is cleared while this handler changes
    ''' SoftInputPanel.Enabled itself and set again afterwards.
    ''' </summary>
    Private Sub OnSipVisibilityChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _inputPanel.EnabledChanged
        Dim selectedControl As Control

        If Global.[Shared].SharedState.blnLocalSIPChanged = True Then
            If SoftInputPanel.Enabled = True Then
                Global.[Shared].SharedState.blnLocalSIPChanged = False
                SoftInputPanel.Enabled = False
                Global.[Shared].DrillingHelpers.EnableSipLayout(Me, MainPanel)
                selectedControl = Global.[Shared].DrillingHelpers.FindFocusedChild(FooterPanel)
                If selectedControl IsNot Nothing Then
                    ' The threshold scales with intPixelFactor; with a factor of 2, only text
                    ' boxes below 220 pixels scroll into view. And evaluates both operands.
                    If TypeOf selectedControl Is TextBox And selectedControl.Location.Y > (110 * Global.[Shared].SharedState.intPixelFactor) Then
                        MainPanel.AutoScrollPosition = New Point(0, selectedControl.Location.Y)
                    End If
                End If
                Global.[Shared].SharedState.blnLocalSIPChanged = True
            ElseIf SoftInputPanel.Enabled = False Then
                Global.[Shared].SharedState.blnLocalSIPChanged = False
                SoftInputPanel.Enabled = False
                Global.[Shared].DrillingHelpers.CollapseSipPanel(Me, MainPanel)
                Global.[Shared].SharedState.blnLocalSIPChanged = True
            End If
        Else
            If SoftInputPanel.Enabled = True Then
                Global.[Shared].DrillingHelpers.EnableSipLayout(Me, MainPanel)
                selectedControl = Global.[Shared].DrillingHelpers.FindFocusedChild(FooterPanel)
                If selectedControl IsNot Nothing Then
                    'scroll op basis van de positie van het geselecteerde tekstveld
                    If selectedControl.Location.Y - CInt(FooterPanel.AutoScrollPosition.Y * -1 / 221 / 100 * 197) > 110 Then
                        MainPanel.AutoScrollPosition = New Point(0, 100)
                    End If
                End If
            Else
                ' With the keyboard disabled, the layout collapses back to normal.
                Global.[Shared].DrillingHelpers.CollapseSipPanel(Me, MainPanel)
            End If
        End If
    End Sub
#End Region

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks, for the category chosen in CategoryComboBox, the pair of text boxes that category
    ''' depends on. Each block below stands alone, so every block whose comparison value matches the
    ''' combo text is checked, and any one of them can clear blnValid.
    ''' </summary>
    Private Function ValidateCategoryFields() As Boolean
        Dim blnValid As Boolean
        blnValid = True
        '
        ' Validate data input fields
        '
        If CategoryComboBox.Text = [Shared].StringDecryptor.DecodeString(1261223292) Then
            ' A pair fails when either box differs from its comparison value. The two inner checks
            ' then set focus, and because the second Focus call runs last, the box checked second
            ' ends up focused when both differ.
            If GroundwaterLevelTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Or GroundwaterLevelDecimalTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) Then
                If GroundwaterLevelDecimalTextBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
                    GroundwaterLevelDecimalTextBox.Focus()
                End If
                If GroundwaterLevelTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                    GroundwaterLevelTextBox.Focus()
                End If
                blnValid = False
            End If
        End If

        If CategoryComboBox.Text = [Shared].StringDecoder3.DecodeString(490694808) Then
            If FilterTopTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Or FilterBottomTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then
                If FilterBottomTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                    FilterBottomTextBox.Focus()
                End If
                If FilterTopTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Then
                    FilterTopTextBox.Focus()
                End If
                blnValid = False
            End If
        End If

        If CategoryComboBox.Text = Global.Resources.StringDecoder.GetString(1261223292) Then
            If TopOfPipeTextBox.Text <> [Shared].StringDecoder.Decode(490695054) Or TopOfPipeDecimalTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976) Then
                If TopOfPipeDecimalTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Then
                    TopOfPipeDecimalTextBox.Focus()
                End If
                If TopOfPipeTextBox.Text <> [Shared].StringDecoder.Decode(490695054) Then
                    TopOfPipeTextBox.Focus()
                End If
                blnValid = False
            End If
        End If

        If CategoryComboBox.Text = [Shared].StringDecoder2.DecodeString(490694785) Then
            If FilterGravelTopTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Or FilterGravelBottomTextBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
                If FilterGravelBottomTextBox.Text <> [Shared].StringDecoder.Decode(490695054) Then
                    FilterGravelBottomTextBox.Focus()
                End If
                If FilterGravelTopTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then
                    FilterGravelTopTextBox.Focus()
                End If
                blnValid = False
            End If
        End If

        If CategoryComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223263) Then
            If BentoniteTopTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) Or BentoniteBottomTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                If BentoniteBottomTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then
                    BentoniteBottomTextBox.Focus()
                End If
                If BentoniteTopTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) Then
                    BentoniteTopTextBox.Focus()
                End If
                blnValid = False
            End If
        End If

        If CategoryComboBox.Text = Global.Resources.StringDecoder3.GetString(1261223266) Then
            If CasingTopTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Or CasingBottomTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Then
                If CasingBottomTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) Then
                    CasingBottomTextBox.Focus()
                End If
                If CasingTopTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then
                    CasingTopTextBox.Focus()
                End If
                blnValid = False
            End If
        End If

        ' Only one message is shown, even when several blocks failed. It places the current
        ' category text between two decoded fragments.
        If blnValid = False Then
            MsgBox([Shared].StringDecoder2.DecodeString(490694807) & CategoryComboBox.Text & [Shared].StringDecoder2.DecodeString(490694806), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        End If
        ' Callers get True only when no block cleared the flag. This includes the case where the
        ' category matched none of the compared values.
        Return blnValid

    End Function
    ''' <summary>
    ''' Switches GroundLevelPlusMinusButton's caption between "Add new" and empty text on each call. Any other
    ''' caption is replaced by "Add new".
    ''' </summary>
    Private Sub ToggleLabelText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroundLevelPlusMinusButton.Click
        If GroundLevelPlusMinusButton.Text = "Add new" Then
            GroundLevelPlusMinusButton.Text = ""
        Else
            GroundLevelPlusMinusButton.Text = "Add new"
        End If
    End Sub
    Private Sub ToggleSecondLabelText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopOfPipePlusMinusButton.Click
        If TopOfPipePlusMinusButton.Text = "Add new" Then
            TopOfPipePlusMinusButton.Text = ""
        Else
            TopOfPipePlusMinusButton.Text = "Add new"
        End If
    End Sub

    ''' <summary>
    ''' Flips the caption like the toggles above and also shows a hint that depends on the
    ''' direction. Clearing "Add new" explains typed entry, and restoring it warns about quote
    ''' characters.
    ''' </summary>
    Private Sub ResetAndNotify(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LatitudeNsButton.Click
        If LatitudeNsButton.Text = "Add new" Then
            LatitudeNsButton.Text = ""
            MsgBox("When adding you don't have to add the field to the list,you just type of the fieldtype and it will generate a field.", MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            LatitudeNsButton.Text = "Add new"
            MsgBox("Do not use a ""', it is a special characters.", MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If
    End Sub
    Private Sub ShowInfoAndReset(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LongitudeEwButton.Click
        If LongitudeEwButton.Text = "Add new" Then
            LongitudeEwButton.Text = ""
            MsgBox("When adding you don't have to add the field to the list,you just type of the Treelist  and it will generate a field.", MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            LongitudeEwButton.Text = "Add new"
            MsgBox("Do not use a ""', it is a special characters.", MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If
    End Sub

    ''' <summary>
    ''' When CategoryComboBox2 holds one particular decoded value, three controls get fixed decoded
    ''' contents and are locked. Any other value unlocks them but keeps the text they already hold.
    ''' </summary>
    Private Sub UpdateDependentFields()
        If CategoryComboBox2.Text = [Shared].StringDecoder3.DecodeString(490694830) Then
            GroundLevelPlusMinusButton.Text = Global.Resources.StringDecoder3.GetString(1261223294)
            GroundLevelTextBox.Text = Global.Resources.StringDecoder.GetString(1261223003)
            GroundLevelDecimalTextBox.Text = Global.Resources.CharTable.Decrypt(1261222986)
            GroundLevelPlusMinusButton.Enabled = False
            GroundLevelTextBox.Enabled = False
            GroundLevelDecimalTextBox.Enabled = False
        Else
            GroundLevelPlusMinusButton.Enabled = True
            GroundLevelTextBox.Enabled = True
            GroundLevelDecimalTextBox.Enabled = True
        End If
    End Sub

    Private Sub OnNavigateClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
    End Sub

    Private Sub HandleSipChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputPanel.EnabledChanged
        ' SharedState.blnLocalSIPChanged chooses between a path that forces the input panel off
        ' and a path that only follows the panel's current Enabled state.
        Select Case SharedState.blnLocalSIPChanged
            Case True
                If InputPanel.Enabled Then
                    ' The flag is cleared around the change to InputPanel.Enabled and set again
                    ' afterwards, so it reads False while that change is made.
                    SharedState.blnLocalSIPChanged = False
                    InputPanel.Enabled = False
                    DrillingHelpers.EnableSipLayout(Me, ContentPanel)
                    SharedState.blnLocalSIPChanged = True
                ElseIf InputPanel.Enabled = False Then
                    SharedState.blnLocalSIPChanged = False
                    InputPanel.Enabled = False
                    DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
                    SharedState.blnLocalSIPChanged = True
                End If
            ' Without the flag, the panel is left untouched and the layout follows it: expanded
            ' when enabled, collapsed when not.
            Case False
                If InputPanel.Enabled Then
                    DrillingHelpers.EnableSipLayout(Me, ContentPanel)
                Else
                    DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Form-level KeyDown handler. It passes the four arrow keys to a new Navigate object acting on
    ''' ContentPanel and ignores all other keys.
    ''' </summary>
    Private Sub HandleArrowKeys(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Down Or e.KeyCode = System.Windows.Forms.Keys.Right Or e.KeyCode = System.Windows.Forms.Keys.Left Then
            Dim MoveCursor As New Navigate

            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Down
                    ' The Boolean each Navigate call returns becomes e.Handled, so the key is
                    ' marked handled only when that call returns True.
                    e.Handled = MoveCursor.Down(ContentPanel)
                Case System.Windows.Forms.Keys.Up
                    e.Handled = MoveCursor.Up(ContentPanel)
                Case System.Windows.Forms.Keys.Left
                    e.Handled = MoveCursor.Left(ContentPanel)
                Case System.Windows.Forms.Keys.Right
                    e.Handled = MoveCursor.Right(ContentPanel)

            End Select

        End If
    End Sub


    Private Sub HandleReferenceComboChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryComboBox2.SelectedIndexChanged
        ' Does nothing while SharedState.blnComboBoxChanged is False. ResetComboBoxSelection
        ' clears it while rewriting the combo, so those changes are not treated as user picks.
        If SharedState.blnComboBoxChanged Then
            ' Choosing "Add new" swaps the combo for EmailTextBox so a new value can be typed. Any
            ' other choice is stored directly as strReferentieNiveau.
            If CategoryComboBox2.Text = "Add new" Then
                '
                ' Setting the strReferentieNiveau in case of new data
                ' 
                CategoryComboBox2.Visible = False
                EmailTextBox.Visible = True
                ' The text box takes over the combo's tab position and the combo is parked at
                ' 1001, which keeps the tab order. For example, a combo at TabIndex 5 gives the
                ' box 5.
                EmailTextBox.TabIndex = CategoryComboBox2.TabIndex
                CategoryComboBox2.TabIndex = 1001
                EmailTextBox.Focus()

                DrillingHelpers.EnableSipLayout(Me, ContentPanel)
            Else

                SharedState.strReferentieNiveau = CategoryComboBox2.Text
            End If

            ' Runs in both branches, so the dependent fields are checked again even while "Add
            ' new" is showing.
            UpdateDependentFields()
        End If

    End Sub

    ''' <summary>
    ''' Uses the same swap as the reference combo, with NameTextBox and StatusComboBox parked at
    ''' 1002, and stores strMaaiveldType. It does not call UpdateDependentFields.
    ''' </summary>
    Private Sub HandleMaaiveldComboChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusComboBox.SelectedIndexChanged
        If SharedState.blnComboBoxChanged = True Then
            If StatusComboBox.Text = "Add new" Then
                '
                ' Setting the strMaaiveldType in case of new data
                ' 
                StatusComboBox.Visible = False
                NameTextBox.Visible = True
                NameTextBox.TabIndex = StatusComboBox.TabIndex
                StatusComboBox.TabIndex = 1002
                NameTextBox.Focus()

                DrillingHelpers.EnableSipLayout(Me, ContentPanel)
            Else
                SharedState.strMaaiveldType = StatusComboBox.Text

            End If

        End If

    End Sub

    ''' <summary>
    ''' Finishes an entry started in HandleReferenceComboChanged by keeping the typed value and
    ''' swapping the text box back out for the combo.
    ''' </summary>
    Private Sub ResetComboBoxSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailTextBox.LostFocus
        ' The flag stays False until the last line, so the guarded handler ignores the Text and
        ' SelectedIndex changes made here.
        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        If EmailTextBox.Text <> "Add new" AndAlso EmailTextBox.Text <> "Enter maaiveld type" Then
            ' Index 1 places the new value right after the first item. Running this again with the
            ' same text adds that text a second time.
            CategoryComboBox2.Items.Insert(1, EmailTextBox.Text)
            SharedState.strReferentieNiveau = EmailTextBox.Text
            CategoryComboBox2.Text = EmailTextBox.Text
        End If
        ' If the combo still reads "Add new", the selection falls back to item 0.
        If CategoryComboBox2.Text = "Add new" Then
            CategoryComboBox2.SelectedIndex = 0
        End If

        ' The box is refilled with placeholder text before it is hidden, so it does not reopen
        ' showing the last typed value.
        EmailTextBox.Text = "Enter maaiveld type"
        EmailTextBox.Visible = False
        CategoryComboBox2.Visible = True
        ' Reverses the tab swap: the combo returns to the box's slot and the box goes back to
        ' 1001.
        CategoryComboBox2.TabIndex = EmailTextBox.TabIndex
        EmailTextBox.TabIndex = 1001
        ' Setting the flag last re-enables the combo handlers only after the combo is fully
        ' restored.
        SharedState.blnComboBoxChanged = True
    End Sub

End Class
End Namespace

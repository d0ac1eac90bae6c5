Namespace EvraNo
Partial Public Class SmartFieldForm6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the shared blnTextBoxChanged flag around the write. If SyncCheckBoxWithText runs
    ''' during this programmatic text change, it returns at its first line and does not re-check the
    ''' box.
    ''' </summary>
    Private Sub ToggleTextBoxFlag(ByVal sender As Object, ByVal e As System.EventArgs)
        [Shared].SharedState.blnTextBoxChanged = False

        ' The fifth text box is reset to a decoded default only while the first checkbox is
        ' unchecked.
        If GetFirstCheckBox().Checked = False Then
            GetFifthTextBox().Text = Resources.StringDecoder.GetString(1261222976)
        End If

        ' Restoring the flag lets later user edits reach SyncCheckBoxWithText again.
        [Shared].SharedState.blnTextBoxChanged = True
    End Sub

    ''' <summary>
    ''' Checks the first checkbox whenever the fifth text box holds anything other than the decoded
    ''' value from key 1261222983. It never unchecks it, and it does nothing at all while
    ''' blnTextBoxChanged is False.
    ''' </summary>
    Private Sub SyncCheckBoxWithText(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not [Shared].SharedState.blnTextBoxChanged Then Return
        If GetFifthTextBox().Text <> Resources.StringDecoder2.Decode(1261222983) Then
            GetFirstCheckBox().Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Makes the same CollapseSipPanel call as ReapplyPrimaryLayout, so either handler gives the
    ''' same collapsed layout of this form and its panel.
    ''' </summary>
    Private Sub ApplyPrimaryLayout(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetPanel.Click
        [Shared].DrillingHelpers.CollapseSipPanel(Me, GetPanel())
    End Sub

    ''' <summary>
    ''' The counterpart of the two collapse handlers: it lays out the form and panel for an enabled
    ''' input panel.
    ''' </summary>
    Private Sub ApplySecondaryLayout(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondTextBox.GotFocus, GetSixthTextBox.GotFocus, FifthTextBox.GotFocus, SeventhTextBox.GotFocus, EighthTextBox.GotFocus
        [Shared].DrillingHelpers.EnableSipLayout(Me, GetPanel())
    End Sub

    Private Sub ReapplyPrimaryLayout(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetFirstComboBox.GotFocus, GetSecondComboBox.GotFocus, FirstComboBox.GotFocus, SecondComboBox.GotFocus, ThirdComboBox.GotFocus
        [Shared].DrillingHelpers.CollapseSipPanel(Me, GetPanel())
    End Sub

    ''' <summary>
    ''' When blnLocalSIPChanged is True, the flag is dropped to False around each change, so a
    ''' nested call of this handler takes the Else branch and only re-applies layout. An enabled
    ''' panel gets the input-panel layout, a disabled one the collapsed layout.
    ''' </summary>
    Private Sub ToggleLocalSip(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetInputPanel.EnabledChanged
        If [Shared].SharedState.blnLocalSIPChanged Then
            If GetInputPanel().Enabled Then
                [Shared].SharedState.blnLocalSIPChanged = False
                GetInputPanel().Enabled = False
                [Shared].DrillingHelpers.EnableSipLayout(Me, GetPanel())
                [Shared].SharedState.blnLocalSIPChanged = True
            ElseIf Not GetInputPanel().Enabled Then
                [Shared].SharedState.blnLocalSIPChanged = False
                GetInputPanel().Enabled = False
                [Shared].DrillingHelpers.CollapseSipPanel(Me, GetPanel())
                [Shared].SharedState.blnLocalSIPChanged = True
            End If
        Else
            ' The Else branch never changes Enabled. It only matches the layout to the panel's
            ' current state.
            If GetInputPanel().Enabled Then
                [Shared].DrillingHelpers.EnableSipLayout(Me, GetPanel())
            Else
                [Shared].DrillingHelpers.CollapseSipPanel(Me, GetPanel())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arrow keys and Enter move focus among the panel's children through Navigate. Other keys pass
    ''' through untouched, and e.Handled takes whatever Boolean Navigate returns.
    ''' </summary>
    Private Sub OnKeyDownNavigate(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Left Or _
           e.KeyCode = Keys.Up Or _
           e.KeyCode = Keys.Right Or _
           e.KeyCode = Keys.Down Or _
           e.KeyCode = Keys.Enter Then
            ' A fresh Navigate is created on each key press, so this handler keeps no state
            ' between presses.
            Dim MoveToNextControl As New Navigate
            If e.KeyCode = Keys.Up Then
                e.Handled = MoveToNextControl.Up(GetPanel())
            ElseIf e.KeyCode = Keys.Down Then
                e.Handled = MoveToNextControl.Down(GetPanel())
            ElseIf e.KeyCode = Keys.Right Then
                e.Handled = MoveToNextControl.Right(GetPanel())
            ElseIf e.KeyCode = Keys.Left Then
                e.Handled = MoveToNextControl.Left(GetPanel())
            ElseIf e.KeyCode = Keys.Enter And Not TypeOf [Shared].DrillingHelpers.FindFocusedChild(GetPanel()) Is ComboBox Then
                Dim FocusedControl As Control = [Shared].DrillingHelpers.FindFocusedChild(GetPanel())
                ' On a focused CheckBox, Enter flips the check state before advancing. On any
                ' other non-combo control, Enter moves focus exactly like the Right arrow.
                If TypeOf FocusedControl Is CheckBox Then
                    DirectCast(FocusedControl, CheckBox).Checked = Not DirectCast(FocusedControl, CheckBox).Checked
                End If
                e.Handled = MoveToNextControl.Right(GetPanel())
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the first combo box shows the decoded entry from key 1261223109, the combo is swapped
    ''' for SecondTextBox so a value can be typed. The text box takes over the combo's TabIndex, and
    ''' the hidden combo is parked at 1000, so the visible control keeps the same place in tab
    ''' order. CommitComboBoxEntry swaps them back.
    ''' </summary>
    Private Sub SwitchToComboBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetFirstComboBox.SelectedIndexChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' blnComboBoxChanged is False while a commit handler rewrites a combo box. If this runs
        ' during one, it only restores the cursor and menu and leaves.
        If Not [Shared].SharedState.blnComboBoxChanged Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Menu = _mainMenu
            Exit Sub
        End If

        If GetFirstComboBox().Text = [Shared].StringDecryptor.DecodeString(1261223109) Then
            SecondTextBox().Text = Resources.StringDecoder2.Decode(1261222983)
            GetFirstComboBox().Visible = False
            SecondTextBox().TabIndex = GetFirstComboBox().TabIndex
            GetFirstComboBox().TabIndex = 1000
            SecondTextBox().Visible = True
        End If

        ' This decoded value only pre-fills the text box and does not swap the controls.
        If GetFirstComboBox().Text = [Shared].StringDecoder3.DecodeString(490695052) Then
            SecondTextBox().Text = Resources.StringDecoder3.GetString(1261222982)
        End If

        ' Focus goes to the panel first, then to the control meant for input: the text box when
        ' the combo text matches the key-1261223109 comparison, otherwise the combo itself.
        GetPanel().Focus()
        If GetFirstComboBox().Text = Resources.CharTable.Decrypt(1261223109) Then
            SecondTextBox().Focus()
        Else
            GetFirstComboBox().Focus()
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Ends free-text entry for the first pair. Clearing blnComboBoxChanged first keeps the switch
    ''' handlers from reacting to the item and selection changes made below.
    ''' </summary>
    Private Sub CommitComboBoxEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondTextBox.LostFocus
        [Shared].SharedState.blnComboBoxChanged = False
        [Shared].DrillingHelpers.CollapseSipPanel(Me, GetPanel())

        Dim bln As Boolean = False
        ' Exact, case-sensitive match on ToString. There is no early exit, so every item is
        ' compared; an empty list leaves bln False.
        For Each item As Object In GetFirstComboBox().Items
            If item.ToString = SecondTextBox().Text Then bln = True
        Next

        SecondTextBox().Visible = False
        GetFirstComboBox().Visible = True
        ' New text is added only if it is not already listed and is not the decoded value from key
        ' 490695052. For example, with items "A", "B" and a trailing decoded entry, typing "C"
        ' removes one decoded item, appends "C", then appends a decoded item and selects "C".
        ' Typing "A" adds nothing and leaves the current selection.
        If Not bln And Not (SecondTextBox().Text = [Shared].StringDecoder3.DecodeString(490695052)) Then
            GetFirstComboBox().Items.Remove(Resources.StringDecoder2.Decode(1261223113))
            GetFirstComboBox().Items.Add(SecondTextBox().Text)
            GetFirstComboBox().Items.Add([Shared].StringDecoder.Decode(490695074))
            GetFirstComboBox().SelectedItem = SecondTextBox().Text
        End If

        ' The combo takes back the tab slot the text box held. The text box is parked at 1001, and
        ' each pair parks at its own value from 1001 to 1004.
        GetFirstComboBox().TabIndex = SecondTextBox().TabIndex
        SecondTextBox().TabIndex = 1001

        ' Resets the text box to a decoded value, so the next swap does not show the previous
        ' entry.
        SecondTextBox().Text = [Shared].StringDecoder2.DecodeString(490695055)
        ' If the combo still shows the decoded entry from key 490695142, its text is replaced with
        ' the decoded value from key 1261222982.
        If GetFirstComboBox().Text = [Shared].StringDecoder3.DecodeString(490695142) Then GetFirstComboBox().Text = Resources.StringDecoder3.GetString(1261222982)

        ' Re-enables the switch handlers now that the list and selection are settled.
        [Shared].SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Runs the same swap as SwitchToComboBox, for the second combo box and the sixth text box.
    ''' CommitSecondComboBoxEntry reverses it.
    ''' </summary>
    Private Sub ResetComboBoxView(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetSecondComboBox.SelectedIndexChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If Not [Shared].SharedState.blnComboBoxChanged Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Menu = _mainMenu
            Exit Sub
        End If

        If GetSecondComboBox().Text = Resources.StringDecoder.GetString(1261223135) Then
            GetSixthTextBox().Text = [Shared].StringDecoder.Decode(490695054)
            GetSecondComboBox().Visible = False
            GetSixthTextBox().TabIndex = GetSecondComboBox().TabIndex
            GetSecondComboBox().TabIndex = 1000
            GetSixthTextBox().Visible = True
        End If

        If GetSecondComboBox().Text = [Shared].StringDecoder2.DecodeString(490695055) Then
            GetSixthTextBox().Text = Resources.CharTable.Decrypt(1261222980)
        End If

        GetPanel().Focus()
        If GetSecondComboBox().Text = [Shared].StringDecoder3.DecodeString(490695142) Then
            GetSixthTextBox().Focus()
        Else
            GetSecondComboBox().Focus()
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Commit for the second-combo and sixth-text-box pair. It follows the same duplicate check,
    ''' item rewrite and tab restore as CommitComboBoxEntry, with the text box parked at 1002.
    ''' </summary>
    Private Sub CommitSecondComboBoxEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetSixthTextBox.LostFocus
        [Shared].SharedState.blnComboBoxChanged = False
        [Shared].DrillingHelpers.CollapseSipPanel(Me, GetPanel())

        Dim bln As Boolean = False
        For Each item As Object In GetSecondComboBox().Items
            If item.ToString = GetSixthTextBox().Text Then bln = True
        Next

        GetSixthTextBox().Visible = False
        GetSecondComboBox().Visible = True
        If Not bln And Not (GetSixthTextBox().Text = [Shared].StringDecoder2.DecodeString(490695055)) Then
            GetSecondComboBox().Items.Remove([Shared].StringDecoder.Decode(490695074))
            GetSecondComboBox().Items.Add(GetSixthTextBox().Text)
            GetSecondComboBox().Items.Add([Shared].StringDecryptor.DecodeString(1261223109))
            GetSecondComboBox().SelectedItem = GetSixthTextBox().Text
        End If

        GetSecondComboBox().TabIndex = GetSixthTextBox().TabIndex
        GetSixthTextBox().TabIndex = 1002

        GetSixthTextBox().Text = Resources.StringDecoder3.GetString(1261222982)
        If GetSecondComboBox().Text = [Shared].StringDecoder2.DecodeString(490694915) Then GetSecondComboBox().Text = Resources.CharTable.Decrypt(1261222980)

        [Shared].SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Runs the swap for FirstComboBox and FifthTextBox. Unlike the two handlers above, it leaves
    ''' the form's Menu unchanged on both exit paths.
    ''' </summary>
    Private Sub SwitchToSecondComboBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstComboBox.SelectedIndexChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If Not [Shared].SharedState.blnComboBoxChanged Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        If FirstComboBox().Text = Resources.StringDecoder2.Decode(1261223113) Then
            FifthTextBox().Text = [Shared].StringDecryptor.DecodeString(1261222979)
            FirstComboBox().Visible = False
            FifthTextBox().TabIndex = FirstComboBox().TabIndex
            FirstComboBox().TabIndex = 1000
            FifthTextBox().Visible = True
        End If

        If FirstComboBox().Text = Resources.StringDecoder3.GetString(1261222982) Then
            FifthTextBox().Text = [Shared].StringDecoder3.DecodeString(490695052)
        End If

        GetPanel().Focus()
        If FirstComboBox().Text = [Shared].StringDecoder2.DecodeString(490694915) Then
            FifthTextBox().Focus()
        Else
            FirstComboBox().Focus()
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reverses SwitchToSecondComboBox with the same duplicate check and item rewrite. It does not
    ''' call CollapseSipPanel, so the layout stays as it was, and FifthTextBox is parked at 1003.
    ''' </summary>
    Private Sub CommitThirdComboBoxEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles FifthTextBox.LostFocus
        [Shared].SharedState.blnComboBoxChanged = False

        Dim bln As Boolean = False
        For Each item As Object In FirstComboBox().Items
            If item.ToString = FifthTextBox().Text Then bln = True
        Next

        FifthTextBox().Visible = False
        FirstComboBox().Visible = True
        If Not bln And Not (FifthTextBox().Text = Resources.StringDecoder2.Decode(1261222983)) Then
            FirstComboBox().Items.Remove(Resources.CharTable.Decrypt(1261223109))
            FirstComboBox().Items.Add(FifthTextBox().Text)
            FirstComboBox().Items.Add([Shared].StringDecoder3.DecodeString(490695142))
            FirstComboBox().SelectedItem = FifthTextBox().Text
        End If

        FirstComboBox().TabIndex = FifthTextBox().TabIndex
        FifthTextBox().TabIndex = 1003

        FifthTextBox().Text = [Shared].StringDecoder.Decode(490695054)
        If FirstComboBox().Text = Resources.StringDecoder2.Decode(1261223113) Then FirstComboBox().Text = [Shared].StringDecryptor.DecodeString(1261222979)

        [Shared].SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Runs the swap for SecondComboBox and SeventhTextBox. CommitFourthComboBoxEntry reverses it.
    ''' </summary>
    Private Sub ResetThirdComboBoxView(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondComboBox.SelectedIndexChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If Not [Shared].SharedState.blnComboBoxChanged Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        If SecondComboBox().Text = [Shared].StringDecoder.Decode(490695074) Then
            SeventhTextBox().Text = Resources.StringDecoder.GetString(1261222976)
            SecondComboBox().Visible = False
            SeventhTextBox().TabIndex = SecondComboBox().TabIndex
            SecondComboBox().TabIndex = 1000
            SeventhTextBox().Visible = True
        End If

        If SecondComboBox().Text = Resources.CharTable.Decrypt(1261222980) Then
            SeventhTextBox().Text = [Shared].StringDecoder2.DecodeString(490695055)
        End If

        GetPanel().Focus()
        If SecondComboBox().Text = Resources.StringDecoder3.GetString(1261223005) Then
            SeventhTextBox().Focus()
        Else
            SecondComboBox().Focus()
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Commit for the SecondComboBox and SeventhTextBox pair. The layout is left unchanged, and the
    ''' text box is parked at 1004.
    ''' </summary>
    Private Sub CommitFourthComboBoxEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeventhTextBox.LostFocus
        [Shared].SharedState.blnComboBoxChanged = False

        Dim bln As Boolean = False
        For Each item As Object In SecondComboBox().Items
            If item.ToString = SeventhTextBox().Text Then bln = True
        Next

        SeventhTextBox().Visible = False
        SecondComboBox().Visible = True
        ' Skips adding when the typed text is already listed or equals the decoded value from key
        ' 490695054.
        If Not bln And Not (SeventhTextBox().Text = [Shared].StringDecoder.Decode(490695054)) Then
            SecondComboBox().Items.Remove([Shared].StringDecoder3.DecodeString(490695142))
            SecondComboBox().Items.Add(SeventhTextBox().Text)
            SecondComboBox().Items.Add([Shared].StringDecoder2.DecodeString(490694915))
            SecondComboBox().SelectedItem = SeventhTextBox().Text
        End If

        SecondComboBox().TabIndex = SeventhTextBox().TabIndex
        SeventhTextBox().TabIndex = 1004

        SeventhTextBox().Text = [Shared].StringDecryptor.DecodeString(1261222979)
        If SecondComboBox().Text = [Shared].StringDecoder.Decode(490695074) Then SecondComboBox().Text = Resources.StringDecoder.GetString(1261222976)

        [Shared].SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Runs the swap for ThirdComboBox and EighthTextBox. Focus goes to EighthTextBox only when the
    ''' combo text matches the key-1261223109 comparison.
    ''' </summary>
    Private Sub ResetFourthComboBoxView(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThirdComboBox.SelectedIndexChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If Not [Shared].SharedState.blnComboBoxChanged Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        If ThirdComboBox().Text = [Shared].StringDecryptor.DecodeString(1261223109) Then
            EighthTextBox().Text = Resources.StringDecoder2.Decode(1261222983)
            ThirdComboBox().Visible = False
            EighthTextBox().TabIndex = ThirdComboBox().TabIndex
            ThirdComboBox().TabIndex = 1000
            EighthTextBox().Visible = True
        End If

        If ThirdComboBox().Text = [Shared].StringDecoder3.DecodeString(490695052) Then
            EighthTextBox().Text = Resources.StringDecoder3.GetString(1261222982)
        End If

        GetPanel().Focus()
        If ThirdComboBox().Text = Resources.CharTable.Decrypt(1261223109) Then
            EighthTextBox().Focus()
        Else
            ThirdComboBox().Focus()
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

End Class
End Namespace

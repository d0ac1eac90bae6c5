Imports [Shared]

Namespace EvraNo
Partial Public Class BatchDefinitionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Swaps InspectorComboBox for NumberTextBox when the combo shows a particular decoded entry,
    ''' then places focus; the body runs only while the shared blnComboBoxChanged flag is set, and
    ''' the wait cursor is shown just for its duration.
    ''' </summary>
    Private Sub ShowFieldOneEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles InspectorComboBox.SelectedIndexChanged
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The Commit methods clear this flag while they rewrite their lists, and the cancel path
        ' in ValidateBatchSelection clears it around its index restore, so a call landing during
        ' those moments only resets cursor and menu.
        If SharedState.blnComboBoxChanged Then
            ' Only this decoded entry hides the combo and shows the editor; the text box is seeded
            ' with a decoded starting value before it appears.
            If InspectorComboBox.Text = StringDecoder2.DecodeString(490694915) Then
                NumberTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
                InspectorComboBox.Visible = False
                ' The text box inherits the combo's tab slot and the hidden combo is parked at
                ' 1000, so tabbing reaches the editor where the list used to be.
                NumberTextBox.TabIndex = InspectorComboBox.TabIndex
                InspectorComboBox.TabIndex = 1000
                NumberTextBox.Visible = True
            End If
            ' A second decoded selection only reseeds the text box and leaves the combo visible.
            If InspectorComboBox.Text = Global.Resources.StringDecoder2.Decode(1261222983) Then
                NumberTextBox.Text = StringDecryptor.DecodeString(1261222979)
            End If
            ' Focus goes to MainPanel first, then to the text box only when the combo text matches
            ' the decoded value tested below, otherwise back to the combo.
            MainPanel.Focus()
            If InspectorComboBox.Text = Global.Resources.StringDecoder.GetString(1261223135) Then
                NumberTextBox.Focus()
            Else
                InspectorComboBox.Focus()
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Ends free-text entry for InspectorComboBox: hides NumberTextBox, shows the list again and
    ''' adds the typed value as a new item unless it is already listed or equals a decoded excluded
    ''' value.
    ''' </summary>
    Private Sub CommitFieldOneEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumberTextBox.LostFocus
        ' Cleared first and set again only at the very end, so the Show and validate handlers skip
        ' their bodies while Items and SelectedItem change below.
        SharedState.blnComboBoxChanged = False
        Call DrillingHelpers.CollapseSipPanel(Me, MainPanel)
        Dim bDefined As Boolean = False
        ' Exact, case-sensitive comparison against every item's ToString; typing "B" into a list
        ' that already holds "B" skips the insert below and leaves the list unchanged.
        For Each item As Object In Me.InspectorComboBox.Items
            If item.ToString = Me.NumberTextBox.Text Then bDefined = True
        Next
        Me.NumberTextBox.Visible = False
        Me.InspectorComboBox.Visible = True

        ' The typed item goes in between removing one decoded entry and appending another, which
        ' keeps that entry last when both decode the same; e.g. items A, B, X with typed C become
        ' A, B, C, X, and C is selected.
        If Not bDefined And Not (Me.NumberTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)) Then
            Me.InspectorComboBox.Items.Remove(Global.Resources.CharTable.Decrypt(1261223109))
            Me.InspectorComboBox.Items.Add(Me.NumberTextBox.Text)
            Me.InspectorComboBox.Items.Add(StringDecoder3.DecodeString(490695142))
            Me.InspectorComboBox.SelectedItem = Me.NumberTextBox.Text
        End If
        Me.InspectorComboBox.TabIndex = Me.NumberTextBox.TabIndex
        Me.NumberTextBox.TabIndex = 1001
        Me.NumberTextBox.Text = StringDecoder.Decode(490695054)
        ' After the text box is reset, a combo still showing one decoded value has its text
        ' replaced by another decoded value.
        If Me.InspectorComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223113) Then Me.InspectorComboBox.Text = StringDecryptor.DecodeString(1261222979)
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Same swap as ShowFieldOneEditor, applied to FirstComboBox and HeightTextBox with their own
    ''' decoded comparison values.
    ''' </summary>
    Private Sub ShowFieldTwoEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstComboBox.SelectedIndexChanged
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If SharedState.blnComboBoxChanged Then
            If FirstComboBox.Text = Global.Resources.StringDecoder3.GetString(1261223005) Then
                HeightTextBox.Text = StringDecoder3.DecodeString(490695052)
                FirstComboBox.Visible = False
                HeightTextBox.TabIndex = FirstComboBox.TabIndex
                FirstComboBox.TabIndex = 1000
                HeightTextBox.Visible = True
            End If
            If FirstComboBox.Text = StringDecoder.Decode(490695054) Then
                HeightTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
            End If
            MainPanel.Focus()
            If FirstComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223113) Then
                HeightTextBox.Focus()
            Else
                FirstComboBox.Focus()
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Commits HeightTextBox back into FirstComboBox using the same duplicate check,
    ''' insert-and-select steps and flag handling as CommitFieldOneEdit.
    ''' </summary>
    Private Sub CommitFieldTwoEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles HeightTextBox.LostFocus
        SharedState.blnComboBoxChanged = False
        Call DrillingHelpers.CollapseSipPanel(Me, MainPanel)
        Dim bDefined As Boolean = False
        For Each item As Object In Me.FirstComboBox.Items
            If item.ToString = Me.HeightTextBox.Text Then bDefined = True
        Next
        Me.HeightTextBox.Visible = False
        Me.FirstComboBox.Visible = True

        If Not bDefined And Not (Me.HeightTextBox.Text = StringDecoder.Decode(490695054)) Then
            Me.FirstComboBox.Items.Remove(StringDecoder3.DecodeString(490695142))
            Me.FirstComboBox.Items.Add(Me.HeightTextBox.Text)
            Me.FirstComboBox.Items.Add(StringDecoder2.DecodeString(490694915))
            Me.FirstComboBox.SelectedItem = Me.HeightTextBox.Text
        End If
        Me.FirstComboBox.TabIndex = Me.HeightTextBox.TabIndex
        Me.HeightTextBox.TabIndex = 1001
        Me.HeightTextBox.Text = StringDecryptor.DecodeString(1261222979)
        If Me.FirstComboBox.Text = StringDecoder.Decode(490695074) Then Me.FirstComboBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Swap for SecondComboBox and WidthTextBox, following the same flag-guarded steps as the other
    ''' Show handlers.
    ''' </summary>
    Private Sub ShowFieldThreeEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondComboBox.SelectedIndexChanged
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If SharedState.blnComboBoxChanged Then
            If SecondComboBox.Text = Global.Resources.CharTable.Decrypt(1261223109) Then
                WidthTextBox.Text = StringDecoder2.DecodeString(490695055)
                SecondComboBox.Visible = False
                WidthTextBox.TabIndex = SecondComboBox.TabIndex
                SecondComboBox.TabIndex = 1000
                WidthTextBox.Visible = True
            End If
            If SecondComboBox.Text = StringDecryptor.DecodeString(1261222979) Then
                WidthTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
            End If
            MainPanel.Focus()
            If SecondComboBox.Text = StringDecoder.Decode(490695074) Then
                WidthTextBox.Focus()
            Else
                SecondComboBox.Focus()
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Commits WidthTextBox into SecondComboBox; a value matching an existing item is not added
    ''' again, so each text appears only once in the list.
    ''' </summary>
    Private Sub CommitFieldThreeEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles WidthTextBox.LostFocus
        SharedState.blnComboBoxChanged = False
        Call DrillingHelpers.CollapseSipPanel(Me, MainPanel)
        Dim bDefined As Boolean = False
        For Each item As Object In Me.SecondComboBox.Items
            If item.ToString = Me.WidthTextBox.Text Then bDefined = True
        Next
        Me.WidthTextBox.Visible = False
        Me.SecondComboBox.Visible = True

        If Not bDefined And Not (Me.WidthTextBox.Text = StringDecryptor.DecodeString(1261222979)) Then
            Me.SecondComboBox.Items.Remove(StringDecoder2.DecodeString(490694915))
            Me.SecondComboBox.Items.Add(Me.WidthTextBox.Text)
            Me.SecondComboBox.Items.Add(Global.Resources.StringDecoder3.GetString(1261223005))
            Me.SecondComboBox.SelectedItem = Me.WidthTextBox.Text
        End If
        Me.SecondComboBox.TabIndex = Me.WidthTextBox.TabIndex
        Me.WidthTextBox.TabIndex = 1002
        Me.WidthTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
        If Me.SecondComboBox.Text = StringDecryptor.DecodeString(1261223109) Then Me.SecondComboBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Swap for ThirdComboBox and LengthTextBox; unlike the other editors it ends by showing an
    ''' information message box every time the flag is set.
    ''' </summary>
    Private Sub ShowFieldFourEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThirdComboBox.SelectedIndexChanged
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If SharedState.blnComboBoxChanged Then
            If ThirdComboBox.Text = StringDecoder3.DecodeString(490695142) Then
                LengthTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
                ThirdComboBox.Visible = False
                LengthTextBox.TabIndex = ThirdComboBox.TabIndex
                ThirdComboBox.TabIndex = 1000
                LengthTextBox.Visible = True
            End If
            If ThirdComboBox.Text = Global.Resources.StringDecoder.GetString(1261222976) Then
                LengthTextBox.Text = StringDecoder.Decode(490695054)
            End If
            MainPanel.Focus()
            If ThirdComboBox.Text = StringDecryptor.DecodeString(1261223109) Then
                LengthTextBox.Focus()
            Else
                ThirdComboBox.Focus()
            End If
            ' Placed inside the flag check but outside the entry tests, so any selection handled
            ' here raises the message, not only the switch to free text.
            MsgBox(Global.Resources.StringDecoder3.GetString(1261223528), MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton1, SharedState.strDialogTitle)
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Commits LengthTextBox into ThirdComboBox with the same duplicate check and flag handling as
    ''' the other commit methods.
    ''' </summary>
    Private Sub CommitFieldFourEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles LengthTextBox.LostFocus
        SharedState.blnComboBoxChanged = False
        Call DrillingHelpers.CollapseSipPanel(Me, MainPanel)
        Dim bDefined As Boolean = False
        For Each item As Object In Me.ThirdComboBox.Items
            If item.ToString = Me.LengthTextBox.Text Then bDefined = True
        Next
        Me.LengthTextBox.Visible = False
        Me.ThirdComboBox.Visible = True

        If Not bDefined And Not (Me.LengthTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)) Then
            Me.ThirdComboBox.Items.Remove(Global.Resources.StringDecoder3.GetString(1261223005))
            Me.ThirdComboBox.Items.Add(Me.LengthTextBox.Text)
            Me.ThirdComboBox.Items.Add(Global.Resources.CharTable.Decrypt(1261223109))
            Me.ThirdComboBox.SelectedItem = Me.LengthTextBox.Text
        End If
        Me.ThirdComboBox.TabIndex = Me.LengthTextBox.TabIndex
        Me.LengthTextBox.TabIndex = 1003
        Me.LengthTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        If Me.ThirdComboBox.Text = Global.Resources.StringDecoder.GetString(1261223135) Then Me.ThirdComboBox.Text = StringDecoder.Decode(490695054)
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Swap for FourthComboBox and QuantityTextBox; it also records the index that
    ''' ValidateBatchSelection falls back to.
    ''' </summary>
    Private Sub ShowFieldFiveEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles FourthComboBox.SelectedIndexChanged
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If SharedState.blnComboBoxChanged Then
            If FourthComboBox.Text = StringDecoder2.DecodeString(490694915) Then
                QuantityTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
                FourthComboBox.Visible = False
                QuantityTextBox.TabIndex = FourthComboBox.TabIndex
                FourthComboBox.TabIndex = 1000
                QuantityTextBox.Visible = True
            End If
            If FourthComboBox.Text = Global.Resources.StringDecoder2.Decode(1261222983) Then
                QuantityTextBox.Text = StringDecryptor.DecodeString(1261222979)
            End If
            MainPanel.Focus()
            If FourthComboBox.Text = Global.Resources.StringDecoder.GetString(1261223135) Then
                QuantityTextBox.Focus()
            Else
                FourthComboBox.Focus()
            End If
        End If

        ' Recorded outside the flag check, so it runs on every call; with nothing selected
        ' SelectedIndex is -1, and that is what a later cancel restores.
        _savedComboIndex = FourthComboBox.SelectedIndex
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Guards a FourthComboBox change: the question is asked only when the flag is set,
    ''' DrillingHelpers.IsSupportedUnit accepts the new text and the parent batch already holds
    ''' sub-sections. It handles SelectedValueChanged, which the combo raises before
    ''' SelectedIndexChanged, so it runs before ShowFieldFiveEditor records the new index.
    ''' </summary>
    Private Sub ValidateBatchSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles FourthComboBox.SelectedValueChanged
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If SharedState.blnComboBoxChanged Then
            If DrillingHelpers.IsSupportedUnit(FourthComboBox.Text) Then
                ' With no sub-sections there is nothing to lose, so no question is asked and the
                ' new choice stands.
                If curPartijkeuringForm.BatchSubSections IsNot Nothing Then
                    ' Cursor reset before the prompt so the wait cursor is not shown while the
                    ' user decides.
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Dim answer As Double = DrillingHelpers.CloseMessagePanel(Me, StringDecoder.Decode(490695628), Global.Resources.CharTable.Decrypt(1261223143), SharedState.strDialogTitle)
                    ' 6, 2 and 7 are the MsgBoxResult values for Yes, Cancel and No; any other
                    ' result leaves both the sub-sections and the selection untouched.
                    If answer = 6 Then
                        curPartijkeuringForm.BatchSubSections = Nothing
                        MsgBox(StringDecoder3.DecodeString(490695606), MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton1, SharedState.strDialogTitle)
                    End If
                    If answer = 2 Or answer = 7 Then
                        ' The flag is saved and cleared around the index restore so handlers
                        ' raised by setting SelectedIndex skip their bodies; it is then put back,
                        ' which means True, since this branch only runs while it was set.
                        Dim blnComboBoxChangedTemp As Boolean = SharedState.blnComboBoxChanged
                        SharedState.blnComboBoxChanged = False
                        FourthComboBox.SelectedIndex = _savedComboIndex
                        SharedState.blnComboBoxChanged = blnComboBoxChangedTemp
                    End If
                End If
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Commits QuantityTextBox into FourthComboBox; if the resulting selection change reaches
    ''' ValidateBatchSelection, it finds the flag cleared and asks nothing.
    ''' </summary>
    Private Sub CommitFieldSixEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuantityTextBox.LostFocus
        SharedState.blnComboBoxChanged = False
        Call DrillingHelpers.CollapseSipPanel(Me, MainPanel)
        Dim bDefined As Boolean = False
        For Each item As Object In Me.FourthComboBox.Items
            If item.ToString = Me.QuantityTextBox.Text Then bDefined = True
        Next
        Me.QuantityTextBox.Visible = False
        Me.FourthComboBox.Visible = True

        If Not bDefined And Not (Me.QuantityTextBox.Text = StringDecoder3.DecodeString(490695052)) Then
            Me.FourthComboBox.Items.Remove(Global.Resources.StringDecoder2.Decode(1261223113))
            Me.FourthComboBox.Items.Add(Me.QuantityTextBox.Text)
            Me.FourthComboBox.Items.Add(StringDecoder.Decode(490695074))
            Me.FourthComboBox.SelectedItem = Me.QuantityTextBox.Text
        End If
        Me.FourthComboBox.TabIndex = Me.QuantityTextBox.TabIndex
        Me.QuantityTextBox.TabIndex = 1004
        Me.QuantityTextBox.Text = StringDecoder2.DecodeString(490695055)
        If Me.FourthComboBox.Text = StringDecoder3.DecodeString(490695142) Then Me.FourthComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' When one of the five free-text editors has focus, focus moves to FirstTextBox; otherwise it
    ''' is left where it is.
    ''' </summary>
    Private Sub FocusDefaultControl()
        If NumberTextBox.Focused Or HeightTextBox.Focused Or WidthTextBox.Focused Or LengthTextBox.Focused Or QuantityTextBox.Focused Then
            FirstTextBox.Focus()
        End If
    End Sub

End Class
End Namespace

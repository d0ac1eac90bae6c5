Namespace EvraNo
Partial Class BatchPlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form and this panel are passed together to CollapseSipPanel. The panel also takes focus
    ''' briefly before a change handler focuses a combo or its text box.
    ''' </summary>
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each combo is paired with a text box that stands in for it while a new value is typed:
    ''' MaterialCombo with SecondHiddenTextBox, LayingCombo with FirstHiddenTextBox, ProtocolCombo with FourthTextBox,
    ''' SelectionComboBox with ThirdHiddenTextBox, PlanCombo with CountText and MachineCombo with
    ''' MachineText. The handlers always show one control of a pair and hide the other.
    ''' </summary>
    Friend WithEvents MaterialCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SecondTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LayingCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FirstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProtocolCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FourthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SelectionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ThirdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MachineCombo As System.Windows.Forms.ComboBox
    Friend WithEvents MachineText As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Puts MaterialCombo back in place of SecondHiddenTextBox and, when needed, turns the typed text into a
    ''' new list item. For example, with items A, B, X and typed text C, the list becomes A, B, C
    ''' plus the re-added entry, and C is selected.
    ''' </summary>
    Private Sub CommitMaterialEntry(sender As Object, e As EventArgs) Handles SecondHiddenTextBox.LostFocus
        ' Clearing the shared flag makes any handler that tests it, such as the combo handlers
        ' here, ignore the item and selection changes made below. The flag is set again at the
        ' end.
        [Shared].SharedState.blnComboBoxChanged = False
        [Shared].DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        Dim found As Boolean = False
        ' Compares every item's ToString with the typed text. Because of this, a value already in
        ' the list is only selected and never added a second time. With an empty list, found stays
        ' False.
        For Each item As Object In MaterialCombo.Items
            If item.ToString() = SecondHiddenTextBox.Text Then found = True
        Next
        SecondHiddenTextBox.Visible = False
        MaterialCombo.Visible = True
        ' Adds nothing when the text matches an existing item or equals the decoded value. Both
        ' sides of And are always evaluated.
        If Not found And SecondHiddenTextBox.Text <> Resources.StringDecoder2.Decode(1261222983) Then
            ' The removal comes before the Add calls so that the entry added back on the next line
            ' but one follows the new value. If the removed and added texts match, that entry ends
            ' up last.
            MaterialCombo.Items.Remove(Resources.CharTable.Decrypt(1261223109))
            MaterialCombo.Items.Add(SecondHiddenTextBox.Text)
            MaterialCombo.Items.Add([Shared].StringDecoder3.DecodeString(490695142))
            MaterialCombo.SelectedItem = SecondHiddenTextBox.Text
        End If
        ' The combo takes back the text box's tab slot and the hidden text box is parked at 1001.
        ' For example, if SecondHiddenTextBox held 5, MaterialCombo returns to 5.
        MaterialCombo.TabIndex = SecondHiddenTextBox.TabIndex
        SecondHiddenTextBox.TabIndex = 1001
        ' Resets the text box so the next time it is shown it does not carry the previous typed
        ' value.
        SecondHiddenTextBox.Text = [Shared].StringDecoder.Decode(490695054)
        If MaterialCombo.Text = Resources.StringDecoder2.Decode(1261223113) Then MaterialCombo.Text = [Shared].StringDecryptor.DecodeString(1261222979)
        [Shared].SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' When LayingCombo's text equals one decoded value, hides the combo and shows FirstHiddenTextBox in
    ''' its tab slot so a new value can be typed. It then focuses the text box or the combo,
    ''' depending on the text.
    ''' </summary>
    Private Sub ShowLayingEntry(sender As Object, e As EventArgs) Handles LayingCombo.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        ' Skipped while the flag is False, which is the case while a fold-back handler is
        ' rewriting the combo's items.
        If [Shared].SharedState.blnComboBoxChanged Then
            If LayingCombo.Text = Resources.StringDecoder3.GetString(1261223005) Then
                FirstHiddenTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052)
                LayingCombo.Visible = False
                ' Tab order swap. If LayingCombo held 5, FirstHiddenTextBox gets 5 and the hidden combo
                ' is parked at 1000. CommitLayingEntry later reverses this.
                FirstHiddenTextBox.TabIndex = LayingCombo.TabIndex
                LayingCombo.TabIndex = 1000
                FirstHiddenTextBox.Visible = True
            End If
            If LayingCombo.Text = [Shared].StringDecoder.Decode(490695054) Then
                FirstHiddenTextBox.Text = Resources.StringDecoder.GetString(1261222976)
            End If
            ' Focus passes through the panel before it lands on one of the pair. The target is
            ' chosen by a separate comparison of the combo's text.
            ContentPanel.Focus()
            If LayingCombo.Text = Resources.StringDecoder2.Decode(1261223113) Then
                FirstHiddenTextBox.Focus()
            Else
                LayingCombo.Focus()
            End If
        End If
        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Fold-back for LayingCombo and FirstHiddenTextBox, following the same steps as CommitMaterialEntry.
    ''' The text box is parked at tab index 1002.
    ''' </summary>
    Private Sub CommitLayingEntry(sender As Object, e As EventArgs) Handles FirstHiddenTextBox.LostFocus
        [Shared].SharedState.blnComboBoxChanged = False
        [Shared].DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        Dim found As Boolean = False
        For Each item As Object In LayingCombo.Items
            If item.ToString() = FirstHiddenTextBox.Text Then found = True
        Next
        FirstHiddenTextBox.Visible = False
        LayingCombo.Visible = True
        If Not found And FirstHiddenTextBox.Text <> [Shared].StringDecoder.Decode(490695054) Then
            LayingCombo.Items.Remove([Shared].StringDecoder3.DecodeString(490695142))
            LayingCombo.Items.Add(FirstHiddenTextBox.Text)
            LayingCombo.Items.Add([Shared].StringDecoder2.DecodeString(490694915))
            LayingCombo.SelectedItem = FirstHiddenTextBox.Text
        End If
        LayingCombo.TabIndex = FirstHiddenTextBox.TabIndex
        FirstHiddenTextBox.TabIndex = 1002
        FirstHiddenTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)
        If LayingCombo.Text = [Shared].StringDecoder.Decode(490695074) Then LayingCombo.Text = Resources.StringDecoder.GetString(1261222976)
        [Shared].SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Show-text-box handler for ProtocolCombo and FourthTextBox. Unlike its siblings, it also calls
    ''' UpdateControlVisibility on every change, whatever the state of the flag.
    ''' </summary>
    Private Sub ShowProtocolEntry(sender As Object, e As EventArgs) Handles ProtocolCombo.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        If [Shared].SharedState.blnComboBoxChanged Then
            If ProtocolCombo.Text = Resources.CharTable.Decrypt(1261223109) Then
                FourthTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
                ProtocolCombo.Visible = False
                FourthTextBox.TabIndex = ProtocolCombo.TabIndex
                ProtocolCombo.TabIndex = 1000
                FourthTextBox.Visible = True
            End If
            If ProtocolCombo.Text = [Shared].StringDecryptor.DecodeString(1261222979) Then
                FourthTextBox.Text = Resources.StringDecoder2.Decode(1261222983)
            End If
            ContentPanel.Focus()
            If ProtocolCombo.Text = [Shared].StringDecoder.Decode(490695074) Then
                FourthTextBox.Focus()
            Else
                ProtocolCombo.Focus()
            End If
        End If
        ' Runs outside the flag test, so it still happens while a fold-back handler has the flag
        ' cleared.
        UpdateControlVisibility()
        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Fold-back for ProtocolCombo and FourthTextBox. The text box is parked at tab index 1003.
    ''' </summary>
    Private Sub CommitProtocolEntry(sender As Object, e As EventArgs) Handles FourthTextBox.LostFocus
        [Shared].SharedState.blnComboBoxChanged = False
        [Shared].DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        Dim found As Boolean = False
        For Each item As Object In ProtocolCombo.Items
            If item.ToString() = FourthTextBox.Text Then found = True
        Next
        FourthTextBox.Visible = False
        ProtocolCombo.Visible = True
        If Not found And FourthTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) Then
            ProtocolCombo.Items.Remove([Shared].StringDecoder2.DecodeString(490694915))
            ProtocolCombo.Items.Add(FourthTextBox.Text)
            ProtocolCombo.Items.Add(Resources.StringDecoder3.GetString(1261223005))
            ProtocolCombo.SelectedItem = FourthTextBox.Text
        End If
        ProtocolCombo.TabIndex = FourthTextBox.TabIndex
        FourthTextBox.TabIndex = 1003
        FourthTextBox.Text = Resources.StringDecoder.GetString(1261222976)
        If ProtocolCombo.Text = [Shared].StringDecryptor.DecodeString(1261223109) Then ProtocolCombo.Text = Resources.StringDecoder2.Decode(1261222983)
        [Shared].SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Show-text-box handler for SelectionComboBox and ThirdHiddenTextBox. ClearSubSectionsForMethod reads the
    ''' text this combo ends up with.
    ''' </summary>
    Private Sub ShowMethodEntry(sender As Object, e As EventArgs) Handles SelectionComboBox.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        If [Shared].SharedState.blnComboBoxChanged Then
            If SelectionComboBox.Text = [Shared].StringDecoder3.DecodeString(490695142) Then
                ThirdHiddenTextBox.Text = Resources.StringDecoder3.GetString(1261222982)
                SelectionComboBox.Visible = False
                ThirdHiddenTextBox.TabIndex = SelectionComboBox.TabIndex
                SelectionComboBox.TabIndex = 1000
                ThirdHiddenTextBox.Visible = True
            End If
            If SelectionComboBox.Text = Resources.StringDecoder.GetString(1261222976) Then
                ThirdHiddenTextBox.Text = [Shared].StringDecoder.Decode(490695054)
            End If
            ContentPanel.Focus()
            If SelectionComboBox.Text = [Shared].StringDecryptor.DecodeString(1261223109) Then
                ThirdHiddenTextBox.Focus()
            Else
                SelectionComboBox.Focus()
            End If
        End If
        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Clears the batch's sub-sections when the flag is set, the selected unit passes
    ''' IsSupportedUnit and, if a definition exists, its Method equals the decoded value. Any failed
    ''' check leaves the sub-sections untouched.
    ''' </summary>
    Private Sub ClearSubSectionsForMethod(sender As Object, e As EventArgs) Handles SelectionComboBox.SelectedIndexChanged
        Dim isValid As Boolean
        ' Does nothing while a fold-back handler is rewriting a combo, so a selection changed by
        ' code cannot clear the sub-sections.
        If [Shared].SharedState.blnComboBoxChanged Then
            isValid = True
            If Not [Shared].DrillingHelpers.IsSupportedUnit(SelectionComboBox.Text) Then
                isValid = False
            End If
            If isValid Then
                ' With no definition, only the unit check decides the result.
                If _batchFormDefinition IsNot Nothing Then
                    If _batchFormDefinition.Method <> [Shared].StringDecoder.Decode(490695054) Then
                        isValid = False
                    End If
                End If
            End If
            If isValid Then
                ' The result is the same whether or not the sub-sections were already Nothing. The
                ' test only avoids a needless assignment.
                If _batchForm.BatchSubSections IsNot Nothing Then
                    _batchForm.BatchSubSections = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fold-back for SelectionComboBox and ThirdHiddenTextBox. The text box is parked at tab index 1004.
    ''' </summary>
    Private Sub CommitMethodEntry(sender As Object, e As EventArgs) Handles ThirdHiddenTextBox.LostFocus
        [Shared].SharedState.blnComboBoxChanged = False
        [Shared].DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        Dim found As Boolean = False
        For Each item As Object In SelectionComboBox.Items
            If item.ToString() = ThirdHiddenTextBox.Text Then found = True
        Next
        ThirdHiddenTextBox.Visible = False
        SelectionComboBox.Visible = True
        If Not found And ThirdHiddenTextBox.Text <> Resources.CharTable.Decrypt(1261222980) Then
            SelectionComboBox.Items.Remove(Resources.StringDecoder.GetString(1261223135))
            SelectionComboBox.Items.Add(ThirdHiddenTextBox.Text)
            SelectionComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223113))
            SelectionComboBox.SelectedItem = ThirdHiddenTextBox.Text
        End If
        SelectionComboBox.TabIndex = ThirdHiddenTextBox.TabIndex
        ' The parked indexes differ from pair to pair here (1001 to 1004), while hidden combos are
        ' all parked at 1000.
        ThirdHiddenTextBox.TabIndex = 1004
        ThirdHiddenTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052)
        If SelectionComboBox.Text = Resources.CharTable.Decrypt(1261223109) Then SelectionComboBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
        [Shared].SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Show-text-box handler for PlanCombo and CountText, with the same steps as
    ''' ShowLayingEntry. It restores the cursor and menu even when the flag makes it skip.
    ''' </summary>
    Private Sub ShowClientTypeEntry(sender As Object, e As EventArgs) Handles PlanCombo.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        If [Shared].SharedState.blnComboBoxChanged Then
            If PlanCombo.Text = [Shared].StringDecryptor.DecodeString(1261223109) Then
                CountText.Text = Resources.StringDecoder2.Decode(1261222983)
                PlanCombo.Visible = False
                CountText.TabIndex = PlanCombo.TabIndex
                PlanCombo.TabIndex = 1000
                CountText.Visible = True
            End If
            If PlanCombo.Text = [Shared].StringDecoder3.DecodeString(490695052) Then
                CountText.Text = Resources.StringDecoder3.GetString(1261222982)
            End If
            ContentPanel.Focus()
            If PlanCombo.Text = Resources.CharTable.Decrypt(1261223109) Then
                CountText.Focus()
            Else
                PlanCombo.Focus()
            End If
        End If
        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Fold-back for PlanCombo and CountText.
    ''' </summary>
    Private Sub CommitClientTypeEntry(sender As Object, e As EventArgs) Handles CountText.LostFocus
        [Shared].SharedState.blnComboBoxChanged = False
        [Shared].DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        Dim found As Boolean = False
        For Each item As Object In PlanCombo.Items
            If item.ToString() = CountText.Text Then found = True
        Next
        CountText.Visible = False
        PlanCombo.Visible = True
        If Not found And CountText.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then
            PlanCombo.Items.Remove(Resources.StringDecoder2.Decode(1261223113))
            PlanCombo.Items.Add(CountText.Text)
            PlanCombo.Items.Add([Shared].StringDecoder.Decode(490695074))
            PlanCombo.SelectedItem = CountText.Text
        End If
        PlanCombo.TabIndex = CountText.TabIndex
        ' Parked at 1001, the same slot that CommitMaterialEntry uses for SecondHiddenTextBox.
        CountText.TabIndex = 1001
        CountText.Text = [Shared].StringDecoder2.DecodeString(490695055)
        If PlanCombo.Text = [Shared].StringDecoder3.DecodeString(490695142) Then PlanCombo.Text = Resources.StringDecoder3.GetString(1261222982)
        [Shared].SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Show-text-box handler for MachineCombo and MachineText. MachineText takes the combo's tab
    ''' slot and the combo is parked at 1000.
    ''' </summary>
    Private Sub ShowMachineEntry(sender As Object, e As EventArgs) Handles MachineCombo.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        If [Shared].SharedState.blnComboBoxChanged Then
            If MachineCombo.Text = Resources.StringDecoder.GetString(1261223135) Then
                MachineText.Text = [Shared].StringDecoder.Decode(490695054)
                MachineCombo.Visible = False
                MachineText.TabIndex = MachineCombo.TabIndex
                MachineCombo.TabIndex = 1000
                MachineText.Visible = True
            End If
            If MachineCombo.Text = [Shared].StringDecoder2.DecodeString(490695055) Then
                MachineText.Text = Resources.CharTable.Decrypt(1261222980)
            End If
            ContentPanel.Focus()
            If MachineCombo.Text = [Shared].StringDecoder3.DecodeString(490695142) Then
                MachineText.Focus()
            Else
                MachineCombo.Focus()
            End If
        End If
        Cursor.Current = Cursors.Default
        ' Runs on every call, so the form's menu is set again after each selection change of this
        ' combo.
        Me.Menu = _mainMenu
    End Sub
End Class
End Namespace

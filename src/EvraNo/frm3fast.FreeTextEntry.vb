Imports [Shared]

Namespace EvraNo
    Partial Public Class frm3fast
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Runs only when blnLocalSIPChanged is set. The flag is cleared while InputPanel.Enabled
        ''' is changed and the three panels are relaid, then restored. Any handler gated on the same
        ''' flag therefore ignores the panel changes made here.
        ''' </summary>
        Private Sub SyncSipState(sender As Object, e As System.EventArgs) Handles InputPanel.EnabledChanged
            If SharedState.blnLocalSIPChanged Then
                ' While the input panel is on, it is switched off and EnableSipLayout is applied
                ' to the second, third and fourth panels.
                If Me.InputPanel.Enabled Then
                    SharedState.blnLocalSIPChanged = False
                    Me.InputPanel.Enabled = False
                    DrillingHelpers.EnableSipLayout(Me, Me.SecondPanel)
                    DrillingHelpers.EnableSipLayout(Me, Me.ThirdPanel)
                    DrillingHelpers.EnableSipLayout(Me, Me.FourthPanel)
                    SharedState.blnLocalSIPChanged = True
                ElseIf Not Me.InputPanel.Enabled Then
                    SharedState.blnLocalSIPChanged = False
                    Me.InputPanel.Enabled = False
                    DrillingHelpers.CollapseSipPanel(Me, Me.SecondPanel)
                    DrillingHelpers.CollapseSipPanel(Me, Me.ThirdPanel)
                    DrillingHelpers.CollapseSipPanel(Me, Me.FourthPanel)
                    SharedState.blnLocalSIPChanged = True
                End If
            End If
        End Sub

        ''' <summary>
        ''' This form-level Enter handling is active only while RefreshTimer is enabled, which
        ''' EnableInputBox and DisableInputBox toggle. Otherwise keys pass through untouched.
        ''' </summary>
        Private Sub OnEntryKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
            If Me.RefreshTimer.Enabled Then
                If Me.SearchTextBox.Focused Then
                    ' HandleChecksumKeyPress receives the key event before the Enter check runs.
                    DrillingHelpers.HandleChecksumKeyPress(Me.SearchTextBox, e)
                    ' Asc 13 is carriage return, the Enter key. Enter moves focus to ApplyButton
                    ' only when SearchTextBox is not empty; on an empty box focus stays put. VB
                    ' And evaluates both sides.
                    If Asc(e.KeyChar) = 13 And Not Me.SearchTextBox.Text = "" Then
                        Me.ApplyButton.Focus()
                    End If
                Else
                    ' Enter on ApplyButton returns focus to SearchTextBox, so Enter alternates
                    ' focus between the two controls.
                    If Asc(e.KeyChar) = 13 And Me.ApplyButton.Focused Then
                        Me.SearchTextBox.Focus()
                    End If
                End If
            End If
        End Sub

        Private Sub EnableInputBox(sender As Object, e As System.EventArgs) Handles SearchTextBox.GotFocus
            Me.RefreshTimer.Enabled = True
        End Sub

        Private Sub DisableInputBox(sender As Object, e As System.EventArgs) Handles SearchTextBox.LostFocus
            Me.RefreshTimer.Enabled = False
        End Sub

        ''' <summary>
        ''' Lab combo handler. blnComboBoxChanged is false while BeginComboEdit rewrites UnitBox, so
        ''' those programmatic changes skip everything except the menu reset.
        ''' </summary>
        Private Sub ConfirmLabelEdit(sender As Object, e As System.EventArgs) Handles UnitBox.SelectedIndexChanged
            If SharedState.blnComboBoxChanged Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' "..." is the entry for typing a new lab. UnitBox is hidden and CodeTextBox takes
                ' its place.
                If Me.UnitBox.Text = "..." Then
                    Me.CodeTextBox.Text = "Andere..."
                    Me.UnitBox.Visible = False
                    ' The text box takes over the combo's tab slot. The hidden combo is parked at
                    ' 1000 so it falls to the end of the tab order. BeginComboEdit swaps the two
                    ' back.
                    Me.CodeTextBox.TabIndex = Me.UnitBox.TabIndex
                    Me.UnitBox.TabIndex = 1000
                    Me.CodeTextBox.Visible = True
                    Me.CodeTextBox.Enabled = True
                    ' Focus goes to FirstPanel first, then lands on the text box.
                    Me.FirstPanel.Focus()
                    Me.CodeTextBox.Focus()
                Else
                    ' A real lab was chosen. It is kept in strLab and written to the registry, and
                    ' focus stays on the combo.
                    SharedState.strLab = Me.UnitBox.Text
                    DrillingHelpers.SaveLabToRegistry(Me.UnitBox.Text)
                    Me.UnitBox.Focus()
                End If
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
            Me.Menu = Me._mainMenu
        End Sub

        ''' <summary>
        ''' Ends free-text lab entry. When the text box still holds "Andere...", nothing was typed
        ''' and nothing is stored. The flag stays false until every control change here is done.
        ''' </summary>
        Private Sub BeginComboEdit(sender As Object, e As System.EventArgs) Handles CodeTextBox.LostFocus
            SharedState.blnComboBoxChanged = False
            If Not Me.CodeTextBox.Text = "Andere..." Then
                Me.CodeTextBox.Text = Me.CodeTextBox.Text.Trim()
                ' Must run while CodeTextBox is still visible, because AddLabelIfMissing does
                ' nothing once it is hidden.
                AddLabelIfMissing()
                DrillingHelpers.SaveLabToRegistry(Me.CodeTextBox.Text)
            End If
            DrillingHelpers.CollapseSipPanel(Me, Me.FirstPanel)
            Me.CodeTextBox.Visible = False
            Me.CodeTextBox.Enabled = False
            Me.UnitBox.Visible = True
            Me.UnitBox.TabIndex = Me.CodeTextBox.TabIndex
            Me.CodeTextBox.TabIndex = 1000
            ' UnitBox is rebound to strLabArray so a lab just added appears in the list.
            Me.UnitBox.DataSource = SharedState.strLabArray
            ' The combo shows the typed lab. When nothing was typed, it shows "Andere..." instead.
            Me.UnitBox.Text = Me.CodeTextBox.Text
            ' The text box is reset so the next "..." selection starts from the same state.
            Me.CodeTextBox.Text = "Andere..."
            SharedState.blnComboBoxChanged = True
            Me.Menu = Me._mainMenu
        End Sub

        ''' <summary>
        ''' Adds the typed lab to both shared lab arrays when no UnitBox item matches it exactly.
        ''' The match uses case-sensitive string equality and scans the whole list.
        ''' </summary>
        Private Sub AddLabelIfMissing()
            If Me.CodeTextBox.Visible And Not Me.CodeTextBox.Text = "Andere..." Then
                Dim found As Boolean = False
                For Each item As Object In Me.UnitBox.Items
                    If item.ToString() = Me.CodeTextBox.Text Then
                        found = True
                    End If
                Next
                If found = False Then
                    ' The first extra lab creates a one-slot array. Later extra labs grow it by
                    ' one, keeping the existing entries.
                    If SharedState.strAdditionalLabsArray Is Nothing Then
                        ReDim SharedState.strAdditionalLabsArray(0)
                    Else
                        ReDim Preserve SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray) + 1)
                    End If
                    SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray)) = Me.CodeTextBox.Text
                    ' myB2B6Data.AdditionalLabs is pointed at the updated extra-labs array.
                    SharedState.myB2B6Data.AdditionalLabs = SharedState.strAdditionalLabsArray

                    ' strLabArray must already exist and end with "...". It grows by one, and the
                    ' new lab takes the old last slot while "..." moves to the new end. Example:
                    ' {"A","B","..."} with UBound 2 becomes {"A","B","Lab X","..."} with UBound 3.
                    ReDim Preserve SharedState.strLabArray(UBound(SharedState.strLabArray) + 1)
                    SharedState.strLabArray(UBound(SharedState.strLabArray) - 1) = Me.CodeTextBox.Text
                    SharedState.strLabArray(UBound(SharedState.strLabArray)) = "..."
                End If
            End If
        End Sub

        ''' <summary>
        ''' Drilling-system combo. Same pattern as ConfirmLabelEdit, but only the "..." case does
        ''' anything: a normal selection is not stored.
        ''' </summary>
        Private Sub ConfirmSystemEdit(sender As Object, e As System.EventArgs) Handles CategoryBox.SelectedIndexChanged
            If SharedState.blnComboBoxChanged Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                If Me.CategoryBox.Text = "..." Then
                    Me.NameTextBox.Text = "Andere..."
                    Me.CategoryBox.Visible = False
                    Me.NameTextBox.TabIndex = Me.CategoryBox.TabIndex
                    Me.CategoryBox.TabIndex = 1000
                    Me.NameTextBox.Visible = True
                    Me.NameTextBox.Enabled = True
                    Me.FirstPanel.Focus()
                    Me.NameTextBox.Focus()
                End If
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
            Me.Menu = Me._mainMenu
        End Sub

        ''' <summary>
        ''' Ends free-text entry for CategoryBox. A new value is added only if ComboContainsItem
        ''' reports it absent. ModeBox text chooses which shared array receives it.
        ''' </summary>
        Private Sub RefreshListItems(sender As Object, e As System.EventArgs) Handles NameTextBox.Validated
            Dim layerIndex As Integer
            Dim systemIndex As Integer
            SharedState.blnComboBoxChanged = False
            If Not Me.NameTextBox.Text = "Andere..." Then
                If Not DrillingHelpers.ComboContainsItem(Me.CategoryBox, Me.NameTextBox.Text, False) Then
                    If Me.ModeBox.Text = "Afwijkingen bij geur..." Then
                        ' The array returned by PrependToArray replaces the shared one, and
                        ' CategoryBox is refilled from it in array order.
                        SharedState.strBijzondereLagenArr = DrillingHelpers.PrependToArray(Me.NameTextBox.Text, SharedState.strBijzondereLagenArr)
                        Me.CategoryBox.Items.Clear()
                        For layerIndex = 0 To UBound(SharedState.strBijzondereLagenArr)
                            Me.CategoryBox.Items.Add(SharedState.strBijzondereLagenArr(layerIndex))
                        Next
                        Me.CategoryBox.SelectedText = Me.NameTextBox.Text
                    End If
                    ' When ModeBox matches neither text, no array or list changes, but the swap
                    ' back below still runs.
                    If Me.ModeBox.Text = "Afwijkingen standaard..." Then
                        SharedState.strBoorsystemenArr = DrillingHelpers.PrependToArray(Me.NameTextBox.Text, SharedState.strBoorsystemenArr)
                        Me.CategoryBox.Items.Clear()
                        For systemIndex = 0 To UBound(SharedState.strBoorsystemenArr)
                            Me.CategoryBox.Items.Add(SharedState.strBoorsystemenArr(systemIndex))
                        Next
                        Me.CategoryBox.SelectedText = Me.NameTextBox.Text
                    End If
                End If
            End If
            DrillingHelpers.CollapseSipPanel(Me, Me.FirstPanel)
            Me.NameTextBox.Visible = False
            Me.NameTextBox.Enabled = False
            Me.CategoryBox.Visible = True
            Me.CategoryBox.TabIndex = Me.NameTextBox.TabIndex
            Me.NameTextBox.TabIndex = 1000
            ' CategoryBox shows the typed text whether or not it was added.
            Me.CategoryBox.Text = Me.NameTextBox.Text
            Me.NameTextBox.Text = "..."
            SharedState.blnComboBoxChanged = True
            Me.Menu = Me._mainMenu
        End Sub

        ''' <summary>
        ''' Same "..." swap as ConfirmSystemEdit, applied to FilterBox and NotesTextBox.
        ''' </summary>
        Private Sub ToggleEditMode(sender As Object, e As System.EventArgs) Handles FilterBox.SelectedIndexChanged
            If SharedState.blnComboBoxChanged Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                If Me.FilterBox.Text = "..." Then
                    Me.NotesTextBox.Text = "Andere..."
                    Me.FilterBox.Visible = False
                    Me.NotesTextBox.TabIndex = Me.FilterBox.TabIndex
                    Me.FilterBox.TabIndex = 1000
                    Me.NotesTextBox.Visible = True
                    Me.NotesTextBox.Enabled = True
                    Me.FirstPanel.Focus()
                    Me.NotesTextBox.Focus()
                End If
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
            Me.Menu = Me._mainMenu
        End Sub

        ''' <summary>
        ''' Ends free-text entry for FilterBox. The typed value is skipped when it is "Andere..." or
        ''' already listed. Otherwise the three ModeBox options each store it differently.
        ''' </summary>
        Private Sub RefreshDeviationItems(sender As Object, e As System.EventArgs) Handles NotesTextBox.LostFocus
            Dim odourIndex As Integer
            Dim standardIndex As Integer
            Dim otherIndex As Integer
            SharedState.blnComboBoxChanged = False
            If Not Me.NotesTextBox.Text = "Andere..." Then
                If Not DrillingHelpers.ComboContainsItem(Me.FilterBox, Me.NotesTextBox.Text, False) Then
                    If Me.ModeBox.Text = "Optie 1..." Then
                        ' Option 1 updates strGeurArr and rebuilds FilterBox from it alone.
                        SharedState.strGeurArr = DrillingHelpers.PrependToArray(Me.NotesTextBox.Text, SharedState.strGeurArr)
                        Me.FilterBox.Items.Clear()
                        For odourIndex = 0 To UBound(SharedState.strGeurArr)
                            Me.FilterBox.Items.Add(SharedState.strGeurArr(odourIndex))
                        Next
                        Me.FilterBox.SelectedText = Me.NotesTextBox.Text
                    End If
                    If Me.ModeBox.Text = "Optie 2..." Then
                        ' Option 2 stores the value in strAfwijkingenAndersArr. The list is then
                        ' rebuilt as "Andere..." first, then every standard entry, then the
                        ' other-entries array from index 1 on. Any "Andere..." entries in that
                        ' array are skipped so the option appears once.
                        SharedState.strAfwijkingenAndersArr = DrillingHelpers.PrependToArray(Me.NotesTextBox.Text, SharedState.strAfwijkingenAndersArr)
                        Me.FilterBox.Items.Clear()
                        Me.FilterBox.Items.Add("Andere...")
                        For standardIndex = 0 To UBound(SharedState.strAfwijkingenStandaardArr)
                            Me.FilterBox.Items.Add(SharedState.strAfwijkingenStandaardArr(standardIndex))
                        Next
                        For otherIndex = 1 To UBound(SharedState.strAfwijkingenAndersArr)
                            If Not SharedState.strAfwijkingenAndersArr(otherIndex) = "Andere..." Then
                                Me.FilterBox.Items.Add(SharedState.strAfwijkingenAndersArr(otherIndex))
                            End If
                        Next
                        Me.FilterBox.SelectedText = Me.NotesTextBox.Text
                    End If
                    If Me.ModeBox.Text = "Optie 3..." Then
                        ' Option 3 adds the value to the list items only. No shared array is
                        ' updated, so the value is not kept in a shared array.
                        Me.FilterBox.Items.Add(Me.NotesTextBox.Text)
                        Me.FilterBox.SelectedText = Me.NotesTextBox.Text
                    End If
                End If
            End If
            DrillingHelpers.CollapseSipPanel(Me, Me.FirstPanel)
            Me.NotesTextBox.Visible = False
            Me.NotesTextBox.Enabled = False
            Me.FilterBox.Visible = True
            Me.FilterBox.TabIndex = Me.NotesTextBox.TabIndex
            Me.NotesTextBox.TabIndex = 1000
            ' FilterBox shows the typed text, and NotesTextBox goes back to "...".
            ' blnComboBoxChanged is set again only after these changes.
            Me.FilterBox.Text = Me.NotesTextBox.Text
            Me.NotesTextBox.Text = "..."
            SharedState.blnComboBoxChanged = True
            Me.Menu = Me._mainMenu
        End Sub

        ''' <summary>
        ''' Deviation combo. The same "..." swap applies to SortBox and CommentTextBox.
        ''' </summary>
        Private Sub ConfirmDeviationEdit(sender As Object, e As System.EventArgs) Handles SortBox.SelectedIndexChanged
            If SharedState.blnComboBoxChanged Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                If Me.SortBox.Text = "..." Then
                    Me.CommentTextBox.Text = "Andere..."
                    Me.SortBox.Visible = False
                    Me.CommentTextBox.TabIndex = Me.SortBox.TabIndex
                    Me.SortBox.TabIndex = 1000
                    Me.CommentTextBox.Visible = True
                    Me.CommentTextBox.Enabled = True
                    Me.FirstPanel.Focus()
                    Me.CommentTextBox.Focus()
                End If
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
            Me.Menu = Me._mainMenu
        End Sub

    End Class
End Namespace

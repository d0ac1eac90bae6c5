Namespace EvraNo
Partial Public Class SmartFieldForm6
    Inherits Form

    Private Sub OnComboTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EighthTextBox.LostFocus
        ' The flag stays False while the list and controls are rewritten below and becomes True
        ' again at the end.
        [Shared].SharedState.blnComboBoxChanged = False
        Dim blnMatch As Boolean = False

        For Each item As Object In ThirdComboBox.Items
            If item.ToString = EighthTextBox.Text Then
                blnMatch = True
            End If
        Next

        EighthTextBox.Visible = False
        ThirdComboBox.Visible = True

        ' Only an unmatched value other than "SPECIFY" is added, so "SPECIFY" stays last: typing
        ' "OAK" into a list of PINE, SPECIFY gives PINE, OAK, SPECIFY with OAK selected.
        If blnMatch = False And EighthTextBox.Text <> "SPECIFY" Then
            ThirdComboBox.Items.Remove("SPECIFY")
            ThirdComboBox.Items.Add(EighthTextBox.Text)
            ThirdComboBox.Items.Add("SPECIFY")
            ThirdComboBox.SelectedItem = EighthTextBox.Text
        End If

        ' The combo box takes over the text box's tab position, and the text box moves to 1005.
        ThirdComboBox.TabIndex = EighthTextBox.TabIndex
        EighthTextBox.TabIndex = 1005
        EighthTextBox.Text = "SELECT"
        If ThirdComboBox.Text = "SPECIFY" Then
            ThirdComboBox.Text = "SELECT"
        End If
        [Shared].SharedState.blnComboBoxChanged = True

    End Sub

    Private Sub ManageFocusRedirect()

        ' Focus moves only when one of these five fields has it.
        If SecondTextBox.Focused = True _
        Or GetSixthTextBox.Focused = True _
        Or FifthTextBox.Focused = True _
        Or SeventhTextBox.Focused = True _
        Or EighthTextBox.Focused = True Then
            GetFifthTextBox.Focus()
        End If

    End Sub

End Class
End Namespace

Namespace EvraNo
Partial Public Class SmartFieldForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Commits the custom deviation typed into OtherDeviation2Text into all three combos, then
    ''' swaps the text box back out for OtherDeviation2Combo.
    ''' </summary>
    Private Sub OnDeviationChanged(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles OtherDeviation2Text.LostFocus

        ' blnComboBoxChanged stays False while the controls are being changed and is set True
        ' again only after the combo is visible.
        Global.[Shared].SharedState.blnComboBoxChanged = False
        Call Global.[Shared].DrillingHelpers.CollapseSipPanel(Me, Me.ContentPanel)
        ' Text equal to the decoded value is neither added nor selected, but the box is still
        ' reset and hidden.
        If Me.OtherDeviation2Text.Text <> Global.[Shared].StringDecoder.Decode(490695054) Then
            Call AddDeviationItem(Me.OtherDeviation2Text.Text)
            Me.OtherDeviation2Combo.Text = Me.OtherDeviation2Text.Text
        End If

        Me.OtherDeviation2Text.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        Me.OtherDeviation2Text.Visible = False
        Me.OtherDeviation2Combo.Visible = True
        Global.[Shared].SharedState.blnComboBoxChanged = True

    End Sub

    ''' <summary>
    ''' Same steps as OnDeviationChanged, but for OtherDeviation3Text and
    ''' OtherDeviation3Combo.
    ''' </summary>
    Private Sub OnAltDeviationChanged(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles OtherDeviation3Text.LostFocus

        Global.[Shared].SharedState.blnComboBoxChanged = False
        Call Global.[Shared].DrillingHelpers.CollapseSipPanel(Me, Me.ContentPanel)
        If Me.OtherDeviation3Text.Text <> Global.[Shared].StringDecoder2.DecodeString(490695055) Then
            Call AddDeviationItem(Me.OtherDeviation3Text.Text)
            Me.OtherDeviation3Combo.Text = Me.OtherDeviation3Text.Text
        End If

        Me.OtherDeviation3Text.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
        Me.OtherDeviation3Text.Visible = False
        Me.OtherDeviation3Combo.Visible = True
        Global.[Shared].SharedState.blnComboBoxChanged = True

    End Sub

    ''' <summary>
    ''' Duplicates are not checked, so the same text can be inserted more than once.
    ''' </summary>
    Private Sub AddDeviationItem(ByVal s As String)

        ' A layer with no deviation text yet (Nothing) has nothing to add; the desktop ComboBox
        ' refuses a Nothing item.
        If s Is Nothing Then Exit Sub

        ' Inserting at index 1 keeps the existing first entry at index 0 in each combo.
        Me.OtherDeviation1Combo.Items.Insert(1, s)
        Me.OtherDeviation2Combo.Items.Insert(1, s)
        Me.OtherDeviation3Combo.Items.Insert(1, s)
        ' Rebuilt from OtherDeviation1Combo only; with 3 items before the insert, Count becomes
        ' 4, and an upper bound of 3 gives four elements.
        Global.[Shared].SharedState.strAfwijkingenAndersArr = New String(Me.OtherDeviation1Combo.Items.Count - 1) {}
        For i As Integer = 0 To Me.OtherDeviation1Combo.Items.Count - 1
            Global.[Shared].SharedState.strAfwijkingenAndersArr(i) = Me.OtherDeviation1Combo.Items(i).ToString()
        Next

    End Sub

End Class
End Namespace

Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Toggles the list between a tall layout (edit and remove buttons hidden) and a short one (buttons
    ''' shown), then steers the scroll position. The list box scrolls to keep the selected row
    ''' visible, so the method selects a far row first and steps back toward the current one,
    ''' leaving nearby rows in view.
    ''' </summary>
    Private Sub NavigateItemList(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionMenuItem.Click
        Dim intCurIndex As Integer
        ' Saved first because the resize branch below is followed by clearing the selection.
        intCurIndex = ItemsListBox.SelectedIndex
        ' The menu caption holds the toggle state: each branch writes the other caption, so the
        ' next call takes the other branch.
        Select Case ActionMenuItem.Text
            Case Is = Global.Resources.CharTable.Decrypt(1261223251)
                ItemsListBox.Top = 20
                ActionMenuItem.Text = Global.[Shared].StringDecoder3.DecodeString(490694804)
                ' Height is scaled by the shared pixel factor while Top is not; with a factor of 2
                ' the list becomes 506 pixels tall.
                ItemsListBox.Height = 253 * Global.[Shared].SharedState.intPixelFactor
                EditDetailItemButton.Visible = False
                RemoveDetailItemButton.Visible = False
            Case Else
                ActionMenuItem.Text = Global.Resources.StringDecoder.GetString(1261223259)
                ItemsListBox.Top = 169
                ItemsListBox.Height = 72 * Global.[Shared].SharedState.intPixelFactor
                EditDetailItemButton.Visible = True
                RemoveDetailItemButton.Visible = True
        End Select
        ' Clearing here makes every assignment below a real change of selection, so each one can
        ' move the scroll position.
        ItemsListBox.SelectedIndex = -1
        ' With no row selected there is nothing to keep in view, so only the resize takes effect.
        If intCurIndex = -1 Then Exit Sub

        ' Rows matching this marker keep up to four following rows in view. Each step is skipped
        ' if it runs past the end. With 10 items and index 7, +4 and +3 are skipped, 9 and then 8
        ' are selected, and the final assignment returns to 7.
        If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder3.GetString(1261223271), ItemsListBox.Items.Item(intCurIndex).ToString) Then
            If ItemsListBox.Items.Count - 1 >= intCurIndex + 4 Then ItemsListBox.SelectedIndex = intCurIndex + 4
            If ItemsListBox.Items.Count - 1 >= intCurIndex + 3 Then ItemsListBox.SelectedIndex = intCurIndex + 3
            If ItemsListBox.Items.Count - 1 >= intCurIndex + 2 Then ItemsListBox.SelectedIndex = intCurIndex + 2
            If ItemsListBox.Items.Count - 1 >= intCurIndex + 1 Then ItemsListBox.SelectedIndex = intCurIndex + 1
        End If

        ' This marker keeps up to three rows below and one above in view. The last step selects
        ' the row above. For index 0 that is -1, which only clears the selection before the final
        ' assignment restores it.
        If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.[Shared].StringDecoder2.DecodeString(490694784), ItemsListBox.Items.Item(intCurIndex).ToString) Then
            If ItemsListBox.Items.Count - 1 >= intCurIndex + 3 Then ItemsListBox.SelectedIndex = intCurIndex + 3
            If ItemsListBox.Items.Count - 1 >= intCurIndex + 2 Then ItemsListBox.SelectedIndex = intCurIndex + 2
            If ItemsListBox.Items.Count - 1 >= intCurIndex + 1 Then ItemsListBox.SelectedIndex = intCurIndex + 1
            If ItemsListBox.Items.Count - 1 >= intCurIndex + 0 Then ItemsListBox.SelectedIndex = intCurIndex
            If ItemsListBox.Items.Count - 1 >= intCurIndex - 1 Then ItemsListBox.SelectedIndex = intCurIndex - 1
        End If

        ' This marker centres the row: two below are selected first, then the row itself, then one
        ' and two above, so the view ends scrolled to show rows on both sides.
        If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder3.GetString(1261223277), ItemsListBox.Items.Item(intCurIndex).ToString) Then
            If ItemsListBox.Items.Count - 1 >= intCurIndex + 2 Then ItemsListBox.SelectedIndex = intCurIndex + 2
            If ItemsListBox.Items.Count - 1 >= intCurIndex + 1 Then ItemsListBox.SelectedIndex = intCurIndex + 1
            If ItemsListBox.Items.Count - 1 >= intCurIndex + 0 Then ItemsListBox.SelectedIndex = intCurIndex
            If ItemsListBox.Items.Count - 1 >= intCurIndex - 1 Then ItemsListBox.SelectedIndex = intCurIndex - 1
            If intCurIndex - 2 >= 0 Then ItemsListBox.SelectedIndex = intCurIndex - 2
        End If

        ' The user's own row ends selected. The assignments above only changed where the list is
        ' scrolled.
        ItemsListBox.SelectedIndex = intCurIndex
    End Sub

    ''' <summary>
    ''' When GroundLevelTextBox holds the one value tested here, the label shows fixed text. Otherwise it
    ''' shows a prefix followed by the current StatusComboBox text, so the label follows the chosen
    ''' status.
    ''' </summary>
    Private Sub UpdateCaption(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusComboBox.SelectedIndexChanged, GroundLevelTextBox.TextChanged
        If GroundLevelTextBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            AgeLabel.Text = Global.Resources.StringDecoder2.Decode(1261223258)
        Else
            AgeLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223268) & StatusComboBox.Text
        End If
    End Sub

    ''' <summary>
    ''' Returns every entry field and button caption to its starting text. This also empties
    ''' StatusComboBox's item list, which stays empty until PopulateLists adds the shared array's
    ''' entries again.
    ''' </summary>
    Private Sub ResetControlTexts()
        RegionLabel.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        WebsiteLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
        GroundLevelTextBox.Text = Global.[Shared].StringDecoder.Decode(490695054)
        GroundLevelDecimalTextBox.Text = Global.[Shared].StringDecoder2.DecodeString(490695055)
        GroundLevelPlusMinusButton.Text = Global.[Shared].StringDecryptor.DecodeString(1261223271)
        TopOfPipeTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
        GroundLevelDecimalTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
        TopOfPipePlusMinusButton.Text = Global.Resources.CharTable.Decrypt(1261223250)
        FilterTopTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        FilterBottomTextBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
        BentoniteTopTextBox.Text = Global.[Shared].StringDecoder.Decode(490695054)
        BentoniteBottomTextBox.Text = Global.[Shared].StringDecoder2.DecodeString(490695055)
        CasingTopTextBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979)
        CasingBottomTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
        FilterGravelTopTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
        FilterGravelBottomTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
        StatusComboBox.Items.Clear()
        StatusComboBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
        ' Focus goes to GroundLevelTextBox last, so entry restarts at that field once the texts are reset.
        GroundLevelTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Fills the choice lists by appending without clearing, so it expects the combo boxes to start
    ''' empty. A second call would duplicate the fixed entries.
    ''' </summary>
    Private Sub PopulateLists()

        Dim intLoop As Integer

        CategoryComboBox2.Items.Add(Global.Resources.StringDecoder.GetString(1261223282))
        CategoryComboBox2.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223270))
        CategoryComboBox2.Items.Add(Global.[Shared].StringDecoder.Decode(490694836))
        CategoryComboBox2.Items.Add(Global.Resources.StringDecoder2.Decode(1261223269))
        CategoryComboBox2.Items.Add(Global.Resources.StringDecoder.GetString(1261223293))
        CategoryComboBox2.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223265))
        CategoryComboBox2.Items.Add(Global.[Shared].StringDecoder.Decode(490695074))
        CategoryComboBox2.Text = Global.[Shared].StringDecoder2.DecodeString(490695055)

        'In order to avoid missing data in twin projects, the current reference surface is added to the list if it is missing
        Dim blnTypeExist As Boolean = False
        ' Only a surface that is set is checked. Nothing leaves the seven fixed entries unchanged.
        If Not curDrilling.ReferenceSurface Is Nothing Then
            Dim strType As String
            ' Each item is read as a String, which holds because only strings are added to this
            ' list above.
            For Each strType In CategoryComboBox2.Items
                If strType = curDrilling.ReferenceSurface Then blnTypeExist = True
            Next
            ' A surface missing from the list is inserted at index 1, right after the first fixed
            ' entry. For example, an unknown surface turns seven entries into eight, with it
            ' second, so the stored value can still be shown and kept.
            If blnTypeExist = False Then CategoryComboBox2.Items.Insert(1, curDrilling.ReferenceSurface)
        End If

        ' UBound gives the last index, so every element of the shared array is added. An empty
        ' array (UBound -1) adds nothing.
        For intLoop = 0 To UBound(Global.[Shared].SharedState.strMaaiveldTypenArr)
            StatusComboBox.Items.Add(Global.[Shared].SharedState.strMaaiveldTypenArr(intLoop))
        Next

        ' Hidden from the start. Nothing in this class shows it again.
        NameTextBox.Visible = False

        CategoryComboBox.Items.Add(Global.[Shared].StringDecoder.Decode(490694837))
        CategoryComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223268))
        CategoryComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261223292))
        CategoryComboBox.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223256))
        CategoryComboBox.Items.Add(Global.[Shared].StringDecoder.Decode(490694842))
        CategoryComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223271))
        CategoryComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261223272))
        ' Sets the initial text without selecting an item, so SelectedIndex stays as the list had
        ' it.
        CategoryComboBox.Text = Global.Resources.CharTable.Decrypt(1261223261)

        DetailItemLabel.Text = Global.Resources.StringDecoder2.Decode(1261223270)

    End Sub

    ''' <summary>
    ''' First resets the text of every mode-dependent input, then adjusts visibility for the given
    ''' mode. The other modes' branches only switch controls on, never off, so the visible set
    ''' builds up across calls until the first mode's branch hides everything again. An unmatched
    ''' mode leaves visibility unchanged.
    ''' </summary>
    Private Sub ApplyModeVisibility(ByVal strMode As String)

        TopOfPipeTextBox.Text = Global.[Shared].StringDecoder.Decode(490695054)
        TopOfPipeDecimalTextBox.Text = Global.[Shared].StringDecoder2.DecodeString(490695055)
        TopOfPipePlusMinusButton.Text = Global.[Shared].StringDecryptor.DecodeString(1261223271)
        CasingTopTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
        CasingBottomTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
        FilterTopTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
        FilterBottomTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        FilterGravelTopTextBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
        FilterGravelBottomTextBox.Text = Global.[Shared].StringDecoder.Decode(490695054)
        BentoniteTopTextBox.Text = Global.[Shared].StringDecoder2.DecodeString(490695055)
        BentoniteBottomTextBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979)
        GroundwaterLevelTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
        GroundwaterLevelDecimalTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)

        ' This mode hides every mode-dependent input and label and blanks the caption, returning
        ' the form to its bare layout.
        If strMode = Global.[Shared].StringDecoder.Decode(490694839) Then
            DetailItemLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
            TopOfPipePlusMinusButton.Visible = False
            TopOfPipeTextBox.Visible = False
            TaxLabel.Visible = False
            TopOfPipeDecimalTextBox.Visible = False
            TotalLabel.Visible = False
            CommentLabel.Visible = False
            AddressLabel.Visible = False
            CasingTopTextBox.Visible = False
            CasingBottomTextBox.Visible = False
            FilterTopTextBox.Visible = False
            FilterBottomTextBox.Visible = False
            FilterGravelTopTextBox.Visible = False
            FilterGravelBottomTextBox.Visible = False
            BentoniteTopTextBox.Visible = False
            BentoniteBottomTextBox.Visible = False
            GroundwaterLevelTextBox.Visible = False
            GroundwaterLevelDecimalTextBox.Visible = False
        End If

        ' Caption is the mode text plus a suffix. This mode shows TopOfPipePlusMinusButton, TopOfPipeTextBox,
        ' TopOfPipeDecimalTextBox and their labels, and focuses the first input so typing can start at
        ' once.
        If strMode = Global.[Shared].StringDecoder2.DecodeString(490694784) Then
            DetailItemLabel.Text = strMode & Global.Resources.StringDecoder2.Decode(1261223265)
            TopOfPipePlusMinusButton.Visible = True
            TopOfPipeTextBox.Visible = True
            TaxLabel.Visible = True
            TopOfPipeDecimalTextBox.Visible = True
            TotalLabel.Visible = True
            TopOfPipeTextBox.Focus()
        End If

        ' Shows CasingTopTextBox and CasingBottomTextBox with CommentLabel and AddressLabel. Those two
        ' labels are shared with the next three modes.
        If strMode = Global.Resources.CharTable.Decrypt(1261223260) Then
            DetailItemLabel.Text = strMode & Global.[Shared].StringDecryptor.DecodeString(1261223264)
            CasingTopTextBox.Visible = True
            CommentLabel.Visible = True
            CasingBottomTextBox.Visible = True
            AddressLabel.Visible = True
            CasingTopTextBox.Focus()
        End If

        ' Shows FilterTopTextBox and FilterBottomTextBox with the shared labels and focuses FilterTopTextBox.
        If strMode = Global.Resources.StringDecoder.GetString(1261223275) Then
            DetailItemLabel.Text = strMode & Global.[Shared].StringDecoder2.DecodeString(490694813)
            FilterTopTextBox.Visible = True
            CommentLabel.Visible = True
            FilterBottomTextBox.Visible = True
            AddressLabel.Visible = True
            FilterTopTextBox.Focus()
        End If

        ' Shows FilterGravelTopTextBox and FilterGravelBottomTextBox with the shared labels and focuses
        ' FilterGravelTopTextBox.
        If strMode = Global.Resources.StringDecoder3.GetString(1261223267) Then
            DetailItemLabel.Text = strMode & Global.[Shared].StringDecoder.Decode(490694838)
            FilterGravelTopTextBox.Visible = True
            CommentLabel.Visible = True
            FilterGravelBottomTextBox.Visible = True
            AddressLabel.Visible = True
            FilterGravelTopTextBox.Focus()
        End If

        ' Shows BentoniteTopTextBox and BentoniteBottomTextBox with the shared labels and focuses
        ' BentoniteTopTextBox.
        If strMode = Global.[Shared].StringDecryptor.DecodeString(1261223267) Then
            DetailItemLabel.Text = strMode & Global.[Shared].StringDecoder3.DecodeString(490695165)
            BentoniteTopTextBox.Visible = True
            CommentLabel.Visible = True
            BentoniteBottomTextBox.Visible = True
            AddressLabel.Visible = True
            BentoniteTopTextBox.Focus()
        End If

        ' Uses the same caption suffix as the second mode and shares TaxLabel with it. Shows
        ' GroundwaterLevelTextBox and GroundwaterLevelDecimalTextBox and focuses GroundwaterLevelTextBox.
        If strMode = Global.[Shared].StringDecoder2.DecodeString(490694812) Then
            DetailItemLabel.Text = strMode & Global.Resources.StringDecoder2.Decode(1261223265)
            GroundwaterLevelTextBox.Visible = True
            TaxLabel.Visible = True
            GroundwaterLevelDecimalTextBox.Visible = True
            AddressLabel.Visible = True
            GroundwaterLevelTextBox.Focus()
        End If

    End Sub

End Class
End Namespace

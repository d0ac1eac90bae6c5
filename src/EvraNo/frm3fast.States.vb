Namespace EvraNo
Partial Public Class frm3fast
    Inherits Form

#Region "EPS"

    ''' <summary>
    ''' Like every state method here, this starts from ResetControlLayout and then turns on only the
    ''' controls this state needs. The two If blocks are independent and run in order, so when both
    ''' conditions hold, the caption from the second one wins.
    ''' </summary>
    Private Sub UpdateOilpanState()
        ResetControlLayout()
        FilterBox.Visible = True
        SortBox.Visible = True
        StatusLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694671)
        SecondaryButton.Visible = True
        If _drillingLevel.Oilpan = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            SecondaryButton.Text = Global.Resources.StringDecoder2.Decode(1261223373)
        End If
        If _drillingLevel.Oilpan <> Global.Resources.StringDecoder.GetString(1261222976) Then
            SecondaryButton.Text = Global.[Shared].StringDecoder.Decode(490694678)
            DeleteItemButton.Visible = True
        End If
    End Sub

    Private Sub UpdatePidState()
        ResetControlLayout()
        FilterBox.Visible = True
        ' Offsets and widths are multiplied by SharedState.intPixelFactor. With a factor of 2,
        ' FilterBox and NotesTextBox land at x = 174 and SortBox is 148 wide. SortBox.Left is the
        ' exception and stays at 161 whatever the factor.
        FilterBox.Left = 87 * Global.[Shared].SharedState.intPixelFactor
        NotesTextBox.Left = 87 * Global.[Shared].SharedState.intPixelFactor
        SortBox.Visible = True
        SortBox.Left = 161
        SortBox.Width = 74 * Global.[Shared].SharedState.intPixelFactor
        StatusLabel.Text = Global.Resources.CharTable.Decrypt(1261223363)
        SecondaryButton.Visible = True
        If _drillingLevel.PID = Global.[Shared].StringDecoder.Decode(490695054) Then
            SecondaryButton.Text = Global.Resources.StringDecoder.GetString(1261223368)
        End If
        ' This is tested after the equality check above, so when PID matches neither value, this
        ' caption replaces the earlier one and DeleteItemButton is shown.
        If _drillingLevel.PID <> Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            SecondaryButton.Text = Global.Resources.StringDecoder2.Decode(1261223372)
            DeleteItemButton.Visible = True
        End If
    End Sub

    Private Sub UpdateStatusLabels()
        ResetControlLayout()
        FilterBox.Visible = True
        StatusLabel.Text = Global.Resources.StringDecoder.GetString(1261223371)
        SortBox.Visible = True
        SecondaryButton.Visible = True
        SecondaryButton.Text = Global.[Shared].StringDecoder3.DecodeString(490694670)
        ' DeleteItemButton is shown only when DescribeSolids, given the current level, returns
        ' something other than the compared value. The caption here is fixed and does not depend
        ' on the level.
        If Global.[Shared].DrillingHelpers.DescribeSolids(_drillingLevel) <> Global.Resources.CharTable.Decrypt(1261222980) Then
            DeleteItemButton.Visible = True
        End If
    End Sub

    Private Sub UpdateAsbestosState()
        ResetControlLayout()
        EnableCheckBox.Visible = True
        StatusLabel.Text = Global.Resources.CharTable.Decrypt(1261223362)

        SecondaryButton.Visible = True
        ' Because Or evaluates both comparisons, either stored Asbestos value gives the same
        ' caption.
        If _drillingLevel.Asbestos = Global.[Shared].StringDecoder.Decode(490695054) Or _drillingLevel.Asbestos = Global.[Shared].StringDecoder2.DecodeString(490694881) Then
            SecondaryButton.Text = Global.[Shared].StringDecoder.Decode(490694889)
        End If
        ' Only this branch ticks EnableCheckBox, so the box shows checked just when Asbestos holds
        ' this one value. This method never clears it.
        If _drillingLevel.Asbestos = Global.Resources.StringDecoder2.Decode(1261222982) Then
            SecondaryButton.Text = Global.[Shared].StringDecryptor.DecodeString(1261223224)
            DeleteItemButton.Visible = True
            EnableCheckBox.Checked = True
        End If
    End Sub

    Private Sub ShowDefaultLayout()
        ResetControlLayout()
        FilterBox.Visible = True
        StatusLabel.Text = Global.Resources.StringDecoder2.Decode(1261223375)
        SecondaryButton.Visible = True
        SecondaryButton.Text = Global.Resources.StringDecoder.GetString(1261223268)
    End Sub

    Private Sub UpdateSealedState()

        ResetControlLayout()
        StatusLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223227)
        EnableCheckBox.Visible = True
        SecondaryButton.Visible = True
        ' The Sealed state follows the same pattern as Asbestos. Two values share one caption, and
        ' a third shows DeleteItemButton and ticks the checkbox.
        If _drillingLevel.Sealed = Global.[Shared].StringDecryptor.DecodeString(1261222979) Or _drillingLevel.Sealed = Global.Resources.StringDecoder3.GetString(1261223378) Then
            SecondaryButton.Text = Global.[Shared].StringDecryptor.DecodeString(1261223226)
        End If
        If _drillingLevel.Sealed = Global.[Shared].StringDecoder.Decode(490695049) Then
            SecondaryButton.Text = Global.Resources.StringDecoder.GetString(1261223268)
            DeleteItemButton.Visible = True
            EnableCheckBox.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Bounced follows the same pattern, reading the Bounced property. Only the final equality
    ''' branch shows DeleteItemButton and ticks EnableCheckBox.
    ''' </summary>
    Private Sub UpdateBouncedState()
        ResetControlLayout()
        StatusLabel.Text = Global.Resources.StringDecoder3.GetString(1261223389)
        EnableCheckBox.Visible = True

        SecondaryButton.Visible = True
        If _drillingLevel.Bounced = Global.Resources.StringDecoder3.GetString(1261222982) Or _drillingLevel.Bounced = Global.Resources.StringDecoder.GetString(1261223029) Then
            SecondaryButton.Text = Global.Resources.StringDecoder3.GetString(1261223379)
        End If
        If _drillingLevel.Bounced = Global.[Shared].StringDecoder2.DecodeString(490695054) Then
            SecondaryButton.Text = Global.Resources.CharTable.Decrypt(1261223255)
            DeleteItemButton.Visible = True
            EnableCheckBox.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' SecondaryButton is made visible only inside these branches. If neither condition holds, it
    ''' keeps whatever state ResetControlLayout gave it. The inequality branch runs second, so it
    ''' overrides the first one's caption and its hidden DeleteItemButton.
    ''' </summary>
    Private Sub UpdateDrillingSystemState()
        ResetControlLayout()
        CategoryBox.Visible = True
        StatusLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694880)
        If _drillingLevel.DrillingSystem = Global.[Shared].StringDecoder3.DecodeString(490695052) Then
            SecondaryButton.Visible = True
            SecondaryButton.Text = Global.[Shared].StringDecoder.Decode(490694889)
            DeleteItemButton.Visible = False
        End If
        If _drillingLevel.DrillingSystem <> Global.Resources.StringDecoder.GetString(1261222976) Then
            SecondaryButton.Visible = True
            SecondaryButton.Text = Global.Resources.CharTable.Decrypt(1261223255)
            DeleteItemButton.Visible = True
        End If
    End Sub

    Private Sub UpdateShapeShingleState()
        ResetControlLayout()
        CategoryBox.Visible = True
        StatusLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223365)
        ' This is the same two-branch scheme as DrillingSystem, applied to ShapeShingle.
        If _drillingLevel.ShapeShingle = Global.[Shared].StringDecoder.Decode(490695054) Then
            SecondaryButton.Visible = True
            SecondaryButton.Text = Global.[Shared].StringDecoder2.DecodeString(490694883)
            DeleteItemButton.Visible = False
        End If
        If _drillingLevel.ShapeShingle <> Global.Resources.CharTable.Decrypt(1261222980) Then
            SecondaryButton.Visible = True
            SecondaryButton.Text = Global.Resources.StringDecoder2.Decode(1261223372)
            DeleteItemButton.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' This final step makes no button visible here. It only sets the label and shows NameTextBox
    ''' for text entry.
    ''' </summary>
    Private Sub ShowFinalStatus()
        ResetControlLayout()
        StatusLabel.Text = Global.Resources.StringDecoder2.Decode(1261223374)

        NameTextBox.Visible = True


    End Sub

#End Region

#Region "VB"
    ''' <summary>
    ''' This selects the first entry when the list has any. On an empty list it sets SelectedIndex
    ''' to -1 so nothing is selected, and moves focus to ModeBox.
    ''' </summary>
    Private Sub SelectFirstItem()
        If ItemList.Items.Count > 0 Then
            ItemList.SelectedIndex = 0
        Else
            ItemList.SelectedIndex = -1
            ModeBox.Focus()
        End If
    End Sub

#End Region
    ''' <summary>
    ''' The action is chosen by comparing the clicked button's caption, so the captions set by the
    ''' Update methods decide what a click does. The sender must be a Button, or CType throws
    ''' InvalidCastException.
    ''' </summary>
    Private Sub OnButtonClick(ByVal sender As Object)

        If CType(sender, Button).Text = Global.Resources.StringDecoder2.Decode(1261223373) Or CType(sender, Button).Text = Global.[Shared].StringDecoder3.DecodeString(490694805) Then
            ' The CategoryBox text is stored only if it is not the excluded value and differs from
            ' the current material. MarkDataChanged therefore fires only on a real change, so
            ' clicking again with the same choice does not flag the record.
            If CategoryBox.Text <> Global.Resources.StringDecoder3.GetString(1261223005) And _drillingLevel.ParticularLayerMaterial <> CategoryBox.Text Then
                _drillingLevel.ParticularLayerMaterial = CategoryBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If
        If CType(sender, Button).Text = Global.[Shared].StringDecryptor.DecodeString(1261223364) Then
            ' This writes a fixed value unless the material already equals the compared value. The
            ' data is marked changed only when that write happens.
            If _drillingLevel.ParticularLayerMaterial <> Global.Resources.StringDecoder3.GetString(1261222982) Then
                _drillingLevel.ParticularLayerMaterial = Global.[Shared].StringDecoder3.DecodeString(490695052)
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If
        ' The special layers are repopulated after every click, even when no branch matched or
        ' nothing changed.
        PopulateSpecialLayers()
    End Sub

End Class
End Namespace

Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each section runs when a decoded marker occurs in ItemsListBox.Text, and several can run in
    ''' one click if the text holds several markers; each validates its boxes, writes only values
    ''' that differ, then resets its boxes to decoded defaults.
    ''' </summary>
    Private Sub SaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditDetailItemButton.Click
        ' Only a failing validation in a matching section sets this to False, so a click that
        ' matches no section still repopulates the list.
        Dim allValid As Boolean = True

        ' When this check fails, no section runs and the list is not rebuilt, but the edit button
        ' text, cursor and menu below are still reset.
        If ValidateEntryFields() Then
            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.[Shared].StringDecoder.Decode(490694841), ItemsListBox.Text) Then
                _statusMessage = Global.Resources.StringDecoder3.GetString(1261223269)

                If ValidateDepthEntries2() Then
                    ' Comparing before assigning means MarkDataChanged is called only for a real
                    ' change; saving an unchanged value leaves the change flag as it was.
                    If curDrilling.DepthCasingTop <> CasingTopTextBox.Text Then
                        curDrilling.DepthCasingTop = CasingTopTextBox.Text
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If curDrilling.DepthCasingBottom <> CasingBottomTextBox.Text Then
                        curDrilling.DepthCasingBottom = CasingBottomTextBox.Text
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    ' Resetting the boxes after the save means the next item selected starts from
                    ' the decoded defaults rather than this item's values.
                    CasingTopTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
                    CasingBottomTextBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
                Else
                    allValid = False
                End If
            End If

            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.[Shared].StringDecoder2.DecodeString(490694785), ItemsListBox.Text) Then
                If ValidateShingleLayers() Then
                    Dim FSL As B2B6DataProjectSIKB2000DrillingFilterShingleLayer

                    ' The layer number is parsed from the list text by ParseLabCode and looked up
                    ' among curDrilling's filter gravel layers; FSL is then used directly.
                    FSL = Global.[Shared].DrillingHelpers.FindFilterShingleLayer(Global.[Shared].DrillingHelpers.ParseLabCode(ItemsListBox.Text), curDrilling)

                    _statusMessage = Global.Resources.StringDecoder3.GetString(1261223268) & FSL.ID.ToString

                    If FSL.DepthTop <> FilterGravelTopTextBox.Text Then
                        FSL.DepthTop = FilterGravelTopTextBox.Text
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If FSL.DepthBottom <> FilterGravelBottomTextBox.Text Then
                        FSL.DepthBottom = FilterGravelBottomTextBox.Text
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    FilterGravelTopTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
                    FilterGravelBottomTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
                Else
                    allValid = False
                End If
            End If

            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder2.Decode(1261223263), ItemsListBox.Text) Then
                If ValidateBentonietLayers2() Then
                    Dim BL As B2B6DataProjectSIKB2000DrillingBentonietLayer

                    ' Same lookup as for filter gravel, but searched among curDrilling's bentonite
                    ' layers.
                    BL = Global.[Shared].DrillingHelpers.FindBentonietLayer(Global.[Shared].DrillingHelpers.ParseLabCode(ItemsListBox.Text), curDrilling)

                    _statusMessage = Global.[Shared].StringDecoder.Decode(490694847) & BL.ID.ToString

                    If BL.DepthTop <> BentoniteTopTextBox.Text Then
                        BL.DepthTop = BentoniteTopTextBox.Text
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If BL.DepthBottom <> BentoniteBottomTextBox.Text Then
                        BL.DepthBottom = BentoniteBottomTextBox.Text
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    BentoniteTopTextBox.Text = Global.[Shared].StringDecoder.Decode(490695054)
                    BentoniteBottomTextBox.Text = Global.[Shared].StringDecoder2.DecodeString(490695055)
                Else
                    allValid = False
                End If
            End If

            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder3.GetString(1261223271), ItemsListBox.Text) Then
                If IsValidStatus() Then
                    Dim GT As B2B6DataProjectSIKB2000DrillingGaugeTube

                    ' Unlike the layer sections, the gauge tube is found from the list's
                    ' SelectedIndex through FindItemIndex, so it depends on the list order that
                    ' PopulateItems produces.
                    GT = Global.[Shared].DrillingHelpers.FindGaugeTube(FindItemIndex(ItemsListBox.SelectedIndex), curDrilling)

                    _statusMessage = Global.Resources.StringDecoder2.Decode(1261223262) & GT.ID.ToString

                    If GT.DepthFilterTop <> FilterTopTextBox.Text Then
                        GT.DepthFilterTop = FilterTopTextBox.Text
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    If GT.DepthFilterBottom <> FilterBottomTextBox.Text Then
                        GT.DepthFilterBottom = FilterBottomTextBox.Text
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    FilterTopTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
                    FilterBottomTextBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
                Else
                    allValid = False
                End If
            End If

            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.[Shared].StringDecoder2.DecodeString(490694784), ItemsListBox.Text) Then
                If ValidateLayerSelection() Then
                    Dim GT As B2B6DataProjectSIKB2000DrillingGaugeTube

                    GT = Global.[Shared].DrillingHelpers.FindGaugeTube(FindItemIndex(ItemsListBox.SelectedIndex), curDrilling)

                    _statusMessage = Global.Resources.CharTable.Decrypt(1261223243) & GT.ID.ToString & Global.[Shared].StringDecryptor.DecodeString(1261223259)

                    ' The stored text is built as an optional decoded prefix (only when the first
                    ' character of TopOfPipePlusMinusButton.Text matches a decoded character), then
                    ' TopOfPipeTextBox, then a decoded separator only when TopOfPipeDecimalTextBox differs
                    ' from its decoded default, then TopOfPipeDecimalTextBox; the compared value and the
                    ' assigned value are built from separate decoded pieces, so any change to one
                    ' must be made to both.
                    If GT.GaugeTubeTopRelatedToSurfaceLevel <> IIf(Mid(TopOfPipePlusMinusButton.Text, 1, 1) = Global.[Shared].StringDecryptor.DecodeString(1261223247), Global.[Shared].StringDecoder.Decode(490694987) & TopOfPipeTextBox.Text & IIf(TopOfPipeDecimalTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982), Global.Resources.StringDecoder.GetString(1261223273), Global.[Shared].StringDecoder2.DecodeString(490695055)).ToString & TopOfPipeDecimalTextBox.Text, TopOfPipeTextBox.Text & IIf(TopOfPipeDecimalTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983), Global.[Shared].StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976)).ToString & TopOfPipeDecimalTextBox.Text).ToString Then
                        GT.GaugeTubeTopRelatedToSurfaceLevel = IIf(Mid(TopOfPipePlusMinusButton.Text, 1, 1) = Global.Resources.CharTable.Decrypt(1261223052), Global.Resources.StringDecoder3.GetString(1261223261) & TopOfPipeTextBox.Text & IIf(TopOfPipeDecimalTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983), Global.[Shared].StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976)).ToString & TopOfPipeDecimalTextBox.Text, TopOfPipeTextBox.Text & IIf(TopOfPipeDecimalTextBox.Text <> Global.[Shared].StringDecoder2.DecodeString(490695055), Global.[Shared].StringDecryptor.DecodeString(1261223154), Global.[Shared].StringDecoder3.DecodeString(490695052)).ToString & TopOfPipeDecimalTextBox.Text).ToString
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    TopOfPipeTextBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979)
                    TopOfPipeDecimalTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
                Else
                    allValid = False
                End If
            End If

            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.CharTable.Decrypt(1261223252), ItemsListBox.Text) Then
                If ValidateSelection() Then
                    Dim GT As B2B6DataProjectSIKB2000DrillingGaugeTube

                    ' The wait cursor stays on while the modal dialog is open and is only reset
                    ' near the end of SaveClick.
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ' Runs before the dialog opens, so what it writes includes the edits already
                    ' applied by the earlier sections of this same click.
                    SaveDrillingData()

                    GT = Global.[Shared].DrillingHelpers.FindGaugeTube(FindItemIndex(ItemsListBox.SelectedIndex), curDrilling)
                    ' Mid is 1-based, so characters 7 to 11 of the list text are parsed; for
                    ' example, if those characters are "00012", ParseLabCode receives "00012".
                    Dim GW_id As Integer = Global.[Shared].DrillingHelpers.ParseLabCode(Mid(ItemsListBox.Text, 7, 5))

                    _statusMessage = Global.Resources.StringDecoder.GetString(1261223274) & GT.ID.ToString & Global.[Shared].StringDecoder2.DecodeString(490694787) & GW_id.ToString

                    ' ShowDialog blocks until EntryForm2 closes, and Using then disposes it; the
                    ' four fields must be set before ShowDialog because the dialog works from
                    ' them.
                    Using form1 As New EntryForm2
                        form1.curProject = curProject
                        form1.curDrilling = curDrilling
                        form1.curGaugetube = GT
                        form1.intcurGWMID = GW_id
                        form1.ShowDialog()
                    End Using
                Else
                    allValid = False
                End If
            End If

            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder.GetString(1261223285), ItemsListBox.Text) Then
                ' This section sets its status text before validating, so the message changes even
                ' when validation fails.
                _statusMessage = Global.[Shared].StringDecoder3.DecodeString(490694812)
                If ValidateNumericRange() Then
                    ' The level is GroundwaterLevelTextBox, then a decoded separator only when GroundwaterLevelDecimalTextBox
                    ' differs from its decoded default, then GroundwaterLevelDecimalTextBox; the compare and assign
                    ' expressions again use separately decoded pieces that must stay in step.
                    If curDrilling.DepthGroundWaterLevel <> (GroundwaterLevelTextBox.Text & IIf(GroundwaterLevelDecimalTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980), Global.Resources.StringDecoder2.Decode(1261223163), Global.Resources.StringDecoder3.GetString(1261222982)).ToString & GroundwaterLevelDecimalTextBox.Text) Then
                        curDrilling.DepthGroundWaterLevel = GroundwaterLevelTextBox.Text & IIf(GroundwaterLevelDecimalTextBox.Text <> Global.[Shared].StringDecoder3.DecodeString(490695052), Global.[Shared].StringDecoder.Decode(490694846), Global.Resources.CharTable.Decrypt(1261222980)).ToString & GroundwaterLevelDecimalTextBox.Text
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If

                    GroundwaterLevelTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
                    GroundwaterLevelDecimalTextBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
                Else
                    allValid = False
                End If
            End If

            ' The list is rebuilt and the matching item reselected only when every matched section
            ' validated; otherwise the list stays as it is so the user can correct the failed
            ' entries.
            If allValid Then
                PopulateItems()

                SelectMatchingItem()
            End If
        End If

        ' This tests the list text after any repopulation and reselection, so the edit button
        ' reflects the item that is selected now.
        If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder.GetString(1261223284), ItemsListBox.Text) Then
            EditDetailItemButton.Text = Global.[Shared].StringDecoder2.DecodeString(490694786)
        Else
            EditDetailItemButton.Text = Global.Resources.CharTable.Decrypt(1261223255)
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default

        MyBase.Menu = _mainMenu

    End Sub


End Class
End Namespace

Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits Form

    ''' <summary>
    ''' The branches are separate Ifs rather than an ElseIf chain, so their order matters: a later
    ''' branch sees any changes an earlier one made, but it still reads the same ItemsListBox.Text.
    ''' </summary>
    Private Sub OnLayerActionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveDetailItemButton.Click
        ' All edits and the list refresh depend on a valid selection, but the caption, cursor and
        ' menu reset at the end run either way.
        If ValidateSelectedItem() Then

            ' Both Contains calls are evaluated because And does not short-circuit; this branch
            ' only warns and changes no data.
            If (ItemsListBox.Text.Contains(Global.[Shared].StringDecryptor.DecodeString(1261223127)) And ItemsListBox.Text.Contains(Global.[Shared].StringDecoder3.DecodeString(490694815))) Then
                MsgBox(Global.Resources.StringDecoder.GetString(1261223287), MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
            End If

            ' Answering yes here does not delete anything; it writes default values to both casing
            ' depth fields of curDrilling.
            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.[Shared].StringDecoder3.DecodeString(490694814), ItemsListBox.Text) Then
                Dim dResult As Double = Global.[Shared].DrillingHelpers.CloseMessagePanel(Me, Global.[Shared].StringDecoder3.DecodeString(490694809), Global.Resources.StringDecoder.GetString(1261223163), Global.[Shared].SharedState.strDialogTitle)
                ' CloseMessagePanel returns a Double, which is compared with the vbYes constant;
                ' any other answer leaves the data unchanged.
                If dResult = vbYes Then
                    'ADD
                    curDrilling.DepthCasingTop = Global.Resources.StringDecoder3.GetString(1261222982)
                    curDrilling.DepthCasingBottom = Global.Resources.StringDecoder.GetString(1261222976)
                End If
            End If

            ' Deletes one filter gravel layer, found by the lab code parsed from the entry text.
            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.[Shared].StringDecoder2.DecodeString(490694785), ItemsListBox.Text) Then
                Dim dResult As Double = Global.[Shared].DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder.GetString(1261223286), Global.[Shared].StringDecoder2.DecodeString(490695103), Global.[Shared].SharedState.strDialogTitle)
                If dResult = vbYes Then
                    ' The layer is looked up by its parsed code rather than by list position, so
                    ' the ID must still match the entry text shown.
                    Dim selectedLayerOBJ As B2B6DataProjectSIKB2000DrillingFilterShingleLayer = Global.[Shared].DrillingHelpers.FindFilterShingleLayer(Global.[Shared].DrillingHelpers.ParseLabCode(ItemsListBox.Text), curDrilling)
                    curDrilling.DeleteFilterShingleLayer(selectedLayerOBJ, True)

                    ' If no layers remain after the delete, there is nothing to renumber, so the
                    ' empty branch is left on purpose.
                    If curDrilling.FilterShingleLayers Is Nothing Then

                    Else
                        'reindexing holds for everyone
                        'fast'n'easy: a 5-liner
                        Dim referenceCounterer As Integer = 0
                        ' Renumbering gives IDs 1..n in collection order; for example, deleting ID
                        ' 2 from layers 1, 2, 3 leaves IDs 1 and 2, so parsed codes keep matching
                        ' the refreshed list.
                        Dim selectedLayerItem2 As B2B6DataProjectSIKB2000DrillingFilterShingleLayer
                        For Each selectedLayerItem2 In curDrilling.FilterShingleLayers
                            referenceCounterer = referenceCounterer + 1
                            selectedLayerItem2.ID = referenceCounterer
                        Next
                    End If
                End If
            End If

            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder3.GetString(1261223270), ItemsListBox.Text) Then
                Dim dResult As Double = Global.[Shared].DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder2.Decode(1261223257), Global.Resources.StringDecoder3.GetString(1261223012), Global.[Shared].SharedState.strDialogTitle)
                If dResult = vbYes Then
                    ' Sealing-layer deletion follows the same find, delete and renumber pattern as
                    ' the filter gravel branch above.
                    Dim selectedLayerOBJ As B2B6DataProjectSIKB2000DrillingBentonietLayer = Global.[Shared].DrillingHelpers.FindBentonietLayer(Global.[Shared].DrillingHelpers.ParseLabCode(ItemsListBox.Text), curDrilling)
                    curDrilling.DeleteBentonietLayer(selectedLayerOBJ, True)

                    ' Same empty-collection guard: the loop below only runs when layers remain.
                    If curDrilling.BentonietLayers Is Nothing Then

                    Else
                        'reindexing holds for everyone
                        'fast'n'easy: a 5-liner
                        Dim referenceCounterer As Integer = 0
                        Dim selectedLayerItem2 As B2B6DataProjectSIKB2000DrillingBentonietLayer
                        For Each selectedLayerItem2 In curDrilling.BentonietLayers
                            referenceCounterer = referenceCounterer + 1
                            selectedLayerItem2.ID = referenceCounterer
                        Next
                    End If
                End If
            End If

            ' The gauge tube is found by FindItemIndex on the list position, unlike layers, which
            ' are found by the code in their text.
            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.[Shared].StringDecoder3.DecodeString(490694808), ItemsListBox.Text) Then
                ' selectedGaugeTubeOBJ is not checked for Nothing before its ID is read on the
                ' next lines.
                Dim selectedGaugeTubeOBJ As B2B6DataProjectSIKB2000DrillingGaugeTube = Global.[Shared].DrillingHelpers.FindGaugeTube(FindItemIndex(ItemsListBox.SelectedIndex), curDrilling)

                'is there a gauging of the selected gauge tube?
                Dim gaugingNames As String = Global.[Shared].DrillingHelpers.FindLevelListNamesForMeasuring(curDrilling.ID, selectedGaugeTubeOBJ.ID, curProject)
                ' When the helper returns a gauging list, the user is told which gaugings use this
                ' tube; the OkOnly box does not cancel the delete that follows.
                If gaugingNames <> Global.[Shared].StringDecoder.Decode(490695054) Then
                    MsgBox(Global.Resources.StringDecoder2.Decode(1261223256) & _
                           gaugingNames & _
                           Global.Resources.CharTable.Decrypt(1261223140), MsgBoxStyle.OkOnly)
                End If

                ' The delete only happens after this second, separate confirmation.
                Dim dResult As Double = Global.[Shared].DrillingHelpers.CloseMessagePanel(Me, Global.[Shared].StringDecoder.Decode(490694840), Global.Resources.CharTable.Decrypt(1261223143), Global.[Shared].SharedState.strDialogTitle)
                If dResult = vbYes Then
                    ' Measurements are unlinked before the tube is deleted, while its ID still
                    ' refers to the tube held in curDrilling.
                    Global.[Shared].DrillingHelpers.UnlinkMeasurementsFromGaugeTube(curDrilling, selectedGaugeTubeOBJ.ID, curProject)
                    ' The tube object stays referenced after deletion, so its old ID is still
                    ' readable for the AssignGaugeTubes call below.
                    curDrilling.DeleteGaugeTube(selectedGaugeTubeOBJ, True)

                    'reindexing holds for everyone
                    Global.[Shared].DrillingHelpers.AssignSampleIds(curDrilling)

                    ' Passes the deleted tube's old ID so the project's gauge tube links can be
                    ' reassigned after renumbering.
                    Global.[Shared].DrillingHelpers.AssignGaugeTubes(curDrilling.ID, selectedGaugeTubeOBJ.ID, curProject)
                End If
            End If

            ' Resets one value of the selected gauge tube instead of deleting anything; the tube
            ' is looked up only after the user confirms.
            If (Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.[Shared].StringDecoder3.DecodeString(490694811), ItemsListBox.Text) And ItemsListBox.Text.Contains(Global.[Shared].StringDecoder3.DecodeString(490694795))) Then
                Dim dResult As Double = Global.[Shared].DrillingHelpers.CloseMessagePanel(Me, Global.Resources.CharTable.Decrypt(1261223254), Global.[Shared].StringDecryptor.DecodeString(1261223017), Global.[Shared].SharedState.strDialogTitle)
                If dResult = vbYes Then
                    Dim selectedGaugeTubeOBJ As B2B6DataProjectSIKB2000DrillingGaugeTube = Global.[Shared].DrillingHelpers.FindGaugeTube(FindItemIndex(ItemsListBox.SelectedIndex), curDrilling)

                    ' GaugeTubeTopRelatedToSurfaceLevel is set to the same text that the sample
                    ' branch uses as its empty-barcode comparison value.
                    selectedGaugeTubeOBJ.GaugeTubeTopRelatedToSurfaceLevel = Global.[Shared].StringDecoder3.DecodeString(490695052)
                End If
            End If

            ' This branch is warning-only and has no confirmation and no edit.
            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder.GetString(1261223281), ItemsListBox.Text) Then
                MsgBox(Global.Resources.StringDecoder3.GetString(1261223265), MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
            End If

            ' Groundwater-sample deletion: the tube is chosen by list position, and the sample
            ' inside it by a code taken from the entry text.
            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder2.Decode(1261223259), ItemsListBox.Text) Then
                Dim selectedGaugeTubeOBJ As B2B6DataProjectSIKB2000DrillingGaugeTube = Global.[Shared].DrillingHelpers.FindGaugeTube(FindItemIndex(ItemsListBox.SelectedIndex), curDrilling)

                ' Mid(text, 7, 5) takes characters 7 to 11; for example, "ABCDEF12345XY" gives
                ' "12345", which ParseLabCode then turns into the sample code.
                Dim selectedSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample = Global.[Shared].DrillingHelpers.FindGroundWaterSample(Global.[Shared].DrillingHelpers.ParseLabCode(Mid(ItemsListBox.Text, 7, 5)), selectedGaugeTubeOBJ)
                ' Looks up where the sample's barcode is used in the project, so the user can be
                ' told before it is removed.
                Dim tempWhereAbouts As String = Global.[Shared].DrillingHelpers.FindGroundWaterSampleBarcode(selectedSample, Me.curProject)
                ' An informational notice only; the delete still depends on the confirmation
                ' below.
                If tempWhereAbouts <> Global.[Shared].StringDecoder3.DecodeString(490695052) Then
                    MsgBox(Global.Resources.CharTable.Decrypt(1261223249) & _
                           tempWhereAbouts & _
                           Global.Resources.StringDecoder.GetString(1261223273), _
                           MsgBoxStyle.Information, _
                           Global.[Shared].SharedState.strDialogTitle)
                End If

                Dim dResult As Double = Global.[Shared].DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder.GetString(1261223280), Global.[Shared].StringDecoder2.DecodeString(490695103), Global.[Shared].SharedState.strDialogTitle)
                If dResult = vbYes Then
                    ' Only the sample is deleted; the tube and its other data remain, and the
                    ' remaining samples are renumbered 1..n below.
                    selectedGaugeTubeOBJ.DeleteGroundwaterSample(selectedSample, True)

                    ' If the tube has no samples left, no renumbering is needed.
                    If selectedGaugeTubeOBJ.GroundWaterSamples Is Nothing Then

                    Else
                        'reindexing holds for everyone
                        'fast'n'easy: a 5-liner
                        Dim referenceCounterer As Integer = 0
                        Dim selectedSample2 As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample
                        For Each selectedSample2 In selectedGaugeTubeOBJ.GroundWaterSamples
                            referenceCounterer = referenceCounterer + 1
                            selectedSample2.ID = referenceCounterer
                        Next
                    End If
                End If
            End If

            ' Answering yes clears the drilling's groundwater level to the same default text used
            ' for DepthCasingBottom.
            If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder.GetString(1261223285), ItemsListBox.Text) Then
                Dim dResult As Double = Global.[Shared].DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder.GetString(1261223283), Global.[Shared].StringDecoder2.DecodeString(490695103), Global.[Shared].SharedState.strDialogTitle)
                If dResult = vbYes Then
                    'ADD
                    curDrilling.DepthGroundWaterLevel = Global.Resources.StringDecoder.GetString(1261222976)
                End If
            End If

            ' Rebuilds the list from the edited data so that captions, IDs and the next selection
            ' match what remains.
            PopulateItems()
        End If

        ' These three resets run even when ValidateSelectedItem fails, returning the form to its
        ' normal state after the action.
        RemoveDetailItemButton.Text = Global.[Shared].StringDecoder3.DecodeString(490694810)
        Cursor.Current = Cursors.Default
        ' Puts back the menu held in _mainMenu, which is presumably replaced while the action is
        ' pending.
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Each matching check overwrites CategoryComboBox.Text, so when several markers are in the
    ''' entry text, the last matching check decides the caption.
    ''' </summary>
    Private Sub UpdateCaptions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemsListBox.SelectedIndexChanged
        If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.CharTable.Decrypt(1261223240), ItemsListBox.Text) Then
            CategoryComboBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261223262)
        End If

        If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.CharTable.Decrypt(1261223248), ItemsListBox.Text) Then
            CategoryComboBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261223258)
        End If

        ' This is the only check with an Else, so EditDetailItemButton.Text is set on every call: one
        ' caption when the marker is present and the default caption otherwise.
        If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.CharTable.Decrypt(1261223252), ItemsListBox.Text) Then
            EditDetailItemButton.Text = Global.[Shared].StringDecryptor.DecodeString(1261223269)
            CategoryComboBox.Text = Global.Resources.StringDecoder3.GetString(1261223264)
        Else
            EditDetailItemButton.Text = Global.[Shared].StringDecoder3.DecodeString(490694805)
        End If

        If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder3.GetString(1261223267), ItemsListBox.Text) Then
            CategoryComboBox.Text = Global.[Shared].StringDecoder.Decode(490694843)
        End If

        If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder3.GetString(1261223270), ItemsListBox.Text) Then
            CategoryComboBox.Text = Global.[Shared].StringDecoder.Decode(490694842)
        End If

        If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder3.GetString(1261223266), ItemsListBox.Text) Then
            CategoryComboBox.Text = Global.[Shared].StringDecoder.Decode(490694841)
        End If

        ' The last check, so its caption wins over any earlier match.
        If Global.[Shared].DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder3.GetString(1261223256), ItemsListBox.Text) Then
            CategoryComboBox.Text = Global.[Shared].StringDecoder.Decode(490694837)
        End If
    End Sub

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fails with a critical message when DepthGroundWaterLevel holds any text, and otherwise
    ''' returns the result of ValidateGaugeTubeDepth, which is reached only when the first test
    ''' passes.
    ''' </summary>
    Private Function ValidateGroundWaterLevel() As Boolean

        If curDrilling.DepthGroundWaterLevel <> "" Then
            MsgBox("Ground water level not filled in", MsgBoxStyle.Critical, SharedState.strDialogTitle)
            Return False
        End If

        If ValidateGaugeTubeDepth() = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns exactly what ValidateInputs returns.
    ''' </summary>
    Private Function ValidateDepthEntries2() As Boolean

        If ValidateInputs() = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' ValidateBentoniteLayers must pass before any layer is compared. The entered range is then
    ''' checked against each stored filter-shingle layer, taking the top depth from FilterGravelTopTextBox
    ''' and the bottom depth from FilterGravelBottomTextBox, and the first overlap ends the check.
    ''' </summary>
    Private Function ValidateShingleLayers() As Boolean

        If ValidateBentoniteLayers() = False Then
            Return False
        End If

        ' A record with no filter-shingle list has nothing to overlap, so the check passes.
        If curDrilling.FilterShingleLayers IsNot Nothing Then
            For Each l In curDrilling.FilterShingleLayers
                Dim stateFromLayer = CType(l, B2B6DataProjectSIKB2000DrillingFilterShingleLayer)

                ' Skips the stored layer whose ID equals the lab code parsed from the selected
                ' list entry, so the layer being edited is not compared with itself.
                If stateFromLayer.ID <> DrillingHelpers.ParseLabCode(ItemsListBox.SelectedItem.ToString()) Then
                    ' ParseNumber's second argument, -1, is the value RangesOverlap receives for a
                    ' depth that cannot be parsed.
                    Dim intFromDepthTop = DrillingHelpers.ParseNumber(stateFromLayer.DepthTop, -1)
                    Dim intFromDepthBottom = DrillingHelpers.ParseNumber(stateFromLayer.DepthBottom, -1)

                    Dim intDepthTop = DrillingHelpers.ParseNumber(FilterGravelTopTextBox.Text, -1)
                    Dim intDepthBottom = DrillingHelpers.ParseNumber(FilterGravelBottomTextBox.Text, -1)

                    If DrillingHelpers.RangesOverlap(intFromDepthTop, intFromDepthBottom, intDepthTop, intDepthBottom) Then
                        MsgBox("Start depth and end depth overlap with a previous layer", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        Return False
                    End If
                End If
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' Runs the same overlap comparison for bentonite layers, reading the entered range from
    ''' BentoniteTopTextBox (top) and BentoniteBottomTextBox (bottom). It runs only after
    ''' ValidateFilterShingleLayers passes.
    ''' </summary>
    Private Function ValidateBentonietLayers2() As Boolean
        Dim blnValid As Boolean = True

        If ValidateFilterShingleLayers() = False Then
            Return False
        End If

        If curDrilling.BentonietLayers IsNot Nothing Then
            For Each l In curDrilling.BentonietLayers
                Dim stateFromLayer = CType(l, B2B6DataProjectSIKB2000DrillingBentonietLayer)

                If stateFromLayer.ID <> DrillingHelpers.ParseLabCode(ItemsListBox.SelectedItem.ToString()) Then
                    Dim intFromDepthTop = DrillingHelpers.ParseNumber(stateFromLayer.DepthTop, -1)
                    Dim intFromDepthBottom = DrillingHelpers.ParseNumber(stateFromLayer.DepthBottom, -1)

                    Dim intDepthTop = DrillingHelpers.ParseNumber(BentoniteTopTextBox.Text, -1)
                    Dim intDepthBottom = DrillingHelpers.ParseNumber(BentoniteBottomTextBox.Text, -1)

                    If DrillingHelpers.RangesOverlap(intFromDepthTop, intFromDepthBottom, intDepthTop, intDepthBottom) Then
                        MsgBox("Start depth and end depth overlap with a previous layer", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        ' The loop keeps going after a hit, so each overlapping bentonite layer
                        ' shows its own warning, and False is returned only once the loop ends.
                        blnValid = False
                    End If
                End If
            Next
        End If

        Return blnValid
    End Function

    ''' <summary>
    ''' Returns exactly what ValidateDepthEntries returns.
    ''' </summary>
    Private Function ValidateLayerSelection() As Boolean

        If ValidateDepthEntries() = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns exactly what ValidateBentonietLayers returns.
    ''' </summary>
    Private Function IsValidStatus() As Boolean

        If ValidateBentonietLayers() = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns exactly what ValidateGaugeTube returns.
    ''' </summary>
    Private Function ValidateSelection() As Boolean

        If ValidateGaugeTube() = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns exactly what ValidateGaugeTubeDepth returns.
    ''' </summary>
    Private Function ValidateNumericRange() As Boolean

        If ValidateGaugeTubeDepth() = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' An empty list selection returns at once, before any dependent field is touched. Each block
    ''' after that clears CategoryComboBox.Text when it fires, and every block also requires that
    ''' text to be non-empty. So once one block has fired, the blocks after it cannot, and focus
    ''' stays on the first field that was chosen.
    ''' </summary>
    Private Function ValidateEntryFields() As Boolean
        Dim blnValid As Boolean = True

        If ItemsListBox.Text = "" Then
            MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            ItemsListBox.Focus()
            Return False
        End If

        If DrillingHelpers.ContainsSubstring2("", ItemsListBox.Text) And CategoryComboBox.Text <> "" Then
            ' Resetting the combo box here also turns off every later block in this function.
            CategoryComboBox.Text = ""
            CasingTopTextBox.Focus()
            blnValid = False
        End If

        If DrillingHelpers.ContainsSubstring2("", ItemsListBox.Text) And CategoryComboBox.Text <> "" Then
            CategoryComboBox.Text = ""
            FilterGravelTopTextBox.Focus()
            blnValid = False
        End If

        If DrillingHelpers.ContainsSubstring2("", ItemsListBox.Text) And CategoryComboBox.Text <> "" Then
            CategoryComboBox.Text = ""
            BentoniteTopTextBox.Focus()
            blnValid = False
        End If

        If DrillingHelpers.ContainsSubstring2("", ItemsListBox.Text) And CategoryComboBox.Text <> "" Then
            CategoryComboBox.Text = ""
            TopOfPipeTextBox.Focus()
            blnValid = False
        End If

        If DrillingHelpers.ContainsSubstring2("", ItemsListBox.Text) And CategoryComboBox.Text <> "" Then
            CategoryComboBox.Text = ""
            FilterTopTextBox.Focus()
            blnValid = False
        End If

        ' This block moves no focus, because it requires the combo box to be focused already.
        If DrillingHelpers.ContainsSubstring2("", ItemsListBox.Text) And CategoryComboBox.Text <> "" And CategoryComboBox.Focused Then
            CategoryComboBox.Text = ""
            blnValid = False
        End If

        ' False means the category was cleared and focus was moved to a field to correct.
        Return blnValid
    End Function

    ''' <summary>
    ''' Runs the same empty-selection guard that begins ValidateEntryFields, without the
    ''' dependent-field resets.
    ''' </summary>
    Private Function ValidateSelectedItem() As Boolean

        If ItemsListBox.Text = "" Then
            MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            ItemsListBox.Focus()
            Return False
        End If

        Return True
    End Function
End Class
End Namespace

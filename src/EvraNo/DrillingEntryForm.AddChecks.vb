Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits Form

    ''' <summary>
    ''' Runs three checks in order: both depth boxes are filled, the bottom is not below the top, and the
    ''' top-to-bottom range is tested against every bentonite layer. Each stage runs only while
    ''' result is still True, so the first stage that fails skips the later ones.
    ''' </summary>
    Private Function ValidateBentonietLayers() As Boolean
        Dim result As Boolean = True
        If result Then
            ' Or evaluates both sides. When both boxes are empty, both Focus calls run and focus
            ' ends on FilterTopTextBox because it is called last.
            If FilterBottomTextBox.Text = "" Or FilterTopTextBox.Text = "" Then
                MsgBox("Untere Peilgrenze muss kleiner sein.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                If FilterBottomTextBox.Text = "" Then
                    FilterBottomTextBox.Focus()
                End If
                If FilterTopTextBox.Text = "" Then
                    FilterTopTextBox.Focus()
                End If
                result = False
            End If
        End If
        If result Then
            If Not (FilterBottomTextBox.Text = "") And Not (FilterTopTextBox.Text = "") Then
                ' CInt rounds and throws on text that is not a number. For example, bottom "3" and
                ' top "5" give 3 < 5, so the check fails and the bottom box is selected for
                ' re-entry.
                If CInt(FilterBottomTextBox.Text) < CInt(FilterTopTextBox.Text) Then
                    MsgBox("Achtung Verzug im Programm: obere " & FilterBottomTextBox.Text & " > untere Filter-Peilgrenze " & FilterTopTextBox.Text & " !", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    FilterBottomTextBox.Focus()
                    FilterBottomTextBox.SelectAll()
                    result = False
                End If
            End If
        End If
        If result Then
            If curDrilling.BentonietLayers IsNot Nothing Then
                For Each bentoniet_layer As B2B6DataProjectSIKB2000DrillingBentonietLayer In curDrilling.BentonietLayers
                    ' The box values are parsed again on each pass. Only the layer bounds change
                    ' from one iteration to the next.
                    Dim tstart1, tEnd1, tstart2, tEnd2 As Double
                    tstart1 = DrillingHelpers.ParseNumber(bentoniet_layer.DepthTop, -1)
                    tEnd1 = DrillingHelpers.ParseNumber(bentoniet_layer.DepthBottom, -1)
                    tstart2 = DrillingHelpers.ParseNumber(FilterTopTextBox.Text, -1)
                    tEnd2 = DrillingHelpers.ParseNumber(FilterBottomTextBox.Text, -1)

                    ' There is no Exit For here, so one message appears for each overlapping
                    ' layer. Once result is False, later layers cannot set it back to True.
                    If DrillingHelpers.RangesOverlap(tstart1, tEnd1, tstart2, tEnd2) Then
                        MsgBox("Beginn der Zementierung wird mit einem eingetragenen Filterlayer überschrieden. Bitte korrigieren Sie entweder den Beginn der Zementierung, oder den Filterlayer!", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        result = False
                    End If
                Next
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Picks the current gauge tube from the tube count. With one tube it takes the lowest id, and
    ''' with several it maps the list selection through FindItemIndex. If both filter depths of that
    ''' tube are empty, the user is asked whether to go back, and only a Cancel or No answer fails
    ''' the check.
    ''' </summary>
    Private Function ValidateGaugeTube() As Boolean
        ' Holds the dialog answer as a Double, which is compared below with MsgBoxResult values.
        Dim dlgResult As Double
        Dim result As Boolean = True
        If result Then
            If DrillingHelpers.CountGaugeTubes(curDrilling) = 1 Then
                curGaugetube = DrillingHelpers.FindGaugeTube(DrillingHelpers.GetMinGaugeTubeId(curDrilling), curDrilling)
            End If

            If DrillingHelpers.CountGaugeTubes(curDrilling) > 1 Then
                Dim selectedIndex As Integer = FindItemIndex(ItemsListBox.SelectedIndex)
                curGaugetube = DrillingHelpers.FindGaugeTube(selectedIndex, curDrilling)
            End If

            If curGaugetube.DepthFilterTop = "" And curGaugetube.DepthFilterBottom = "" Then
                dlgResult = DrillingHelpers.CloseMessagePanel(Me, "Die Bohrung hat eine Messtelle mit einem Filter, bei denen die Filterpeilung nicht erfolgt ist. Wollen Sie zurück zur Eingabemaske?", "", SharedState.strDialogTitle)

                ' Any other answer, such as Yes, leaves result True, so validation continues with
                ' the unmeasured filter.
                If dlgResult = MsgBoxResult.Cancel Or dlgResult = MsgBoxResult.No Then
                    result = False
                End If
            End If
        End If
        Return result
    End Function

    Private Function ValidateGaugeTubeDepth() As Boolean
        ' Both operands test the same box, so only GroundwaterLevelTextBox decides whether the length entry
        ' is missing.
        If GroundwaterLevelTextBox.Text = "" And GroundwaterLevelTextBox.Text = "" Then
            MsgBox("Wo befindet sich das Aufsatzrohr, das gezogen werden soll? Tragen Sie bitte eine Verfahrenslänge ein!", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            GroundwaterLevelTextBox.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Fails at once when the drilling already has a casing top depth. Otherwise the result depends
    ''' on ValidateInputs.
    ''' </summary>
    Private Function ValidateCasingTop() As Boolean
        Dim result As Boolean = True
        If result Then
            If curDrilling.DepthCasingTop <> "" Then
                MsgBox("", MsgBoxStyle.Critical, SharedState.strDialogTitle)
                result = False
            End If
        End If
        If result Then
            If Not ValidateInputs() Then
                result = False
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' First requires ValidateBentoniteLayers to pass. It then tests each filter gravel layer
    ''' against the FilterGravelTopTextBox-to-FilterGravelBottomTextBox range.
    ''' </summary>
    Private Function ValidateFilterShingleLayers2() As Boolean
        Dim result As Boolean = True
        If result Then
            If Not ValidateBentoniteLayers() Then
                result = False
            End If
        End If
        If result Then
            If curDrilling.FilterShingleLayers IsNot Nothing Then
                For Each filter_layer As B2B6DataProjectSIKB2000DrillingFilterShingleLayer In curDrilling.FilterShingleLayers
                    Dim tstart1, tEnd1, tstart2, tEnd2 As Double
                    tstart1 = DrillingHelpers.ParseNumber(filter_layer.DepthTop, -1)
                    tEnd1 = DrillingHelpers.ParseNumber(filter_layer.DepthBottom, -1)
                    tstart2 = DrillingHelpers.ParseNumber(FilterGravelTopTextBox.Text, -1)
                    tEnd2 = DrillingHelpers.ParseNumber(FilterGravelBottomTextBox.Text, -1)

                    If DrillingHelpers.RangesOverlap(tstart1, tEnd1, tstart2, tEnd2) Then
                        MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        result = False
                        ' Exit For stops at the first overlap, so at most one message is shown,
                        ' unlike the bentonite loops.
                        Exit For
                    End If
                Next
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same pattern as the filter gravel check. ValidateFilterShingleLayers must pass first, then
    ''' each bentonite layer is tested against the BentoniteTopTextBox-to-BentoniteBottomTextBox range,
    ''' showing a message for every overlap.
    ''' </summary>
    Private Function ValidateBentonietLayerRanges() As Boolean
        Dim result As Boolean = True
        If result Then
            If Not ValidateFilterShingleLayers() Then
                result = False
            End If
        End If
        If result Then
            If curDrilling.BentonietLayers IsNot Nothing Then
                For Each bentoniet_layer As B2B6DataProjectSIKB2000DrillingBentonietLayer In curDrilling.BentonietLayers
                    Dim tstart1, tEnd1, tstart2, tEnd2 As Double
                    tstart1 = DrillingHelpers.ParseNumber(bentoniet_layer.DepthTop, -1)
                    tEnd1 = DrillingHelpers.ParseNumber(bentoniet_layer.DepthBottom, -1)
                    tstart2 = DrillingHelpers.ParseNumber(BentoniteTopTextBox.Text, -1)
                    tEnd2 = DrillingHelpers.ParseNumber(BentoniteBottomTextBox.Text, -1)

                    If DrillingHelpers.RangesOverlap(tstart1, tEnd1, tstart2, tEnd2) Then
                        MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        result = False
                    End If
                Next
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' A missing tube collection skips the count check. A length of 2 passes, while 3 or more fails
    ''' before ValidateBentonietLayers is reached.
    ''' </summary>
    Private Function ValidateGaugeTubeCount() As Boolean
        Dim result As Boolean = True
        If result Then
            If curDrilling.GaugeTubes IsNot Nothing Then
                If curDrilling.GaugeTubes.Length >= 3 Then
                    MsgBox("", MsgBoxStyle.Critical, SharedState.strDialogTitle)
                    result = False
                End If
            End If
        End If
        If result Then
            If Not ValidateBentonietLayers() Then
                result = False
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Guards the gauge tube entry in order: at least one tube must exist, several tubes need an
    ''' acceptable list text, the chosen tube must not already have a top level relative to the
    ''' surface, and ValidateDepthEntries must pass.
    ''' </summary>
    Private Function ValidateGaugeTubeFields() As Boolean
        Dim result As Boolean = True
        If result Then
            If DrillingHelpers.CountGaugeTubes(curDrilling) = 0 Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                ' Clears the combo box before focusing it, so the user starts the tube choice from
                ' an empty field.
                CategoryComboBox.Text = ""
                CategoryComboBox.Focus()
                result = False
            End If
        End If
        If result Then
            If DrillingHelpers.CountGaugeTubes(curDrilling) > 1 Then
                If Not DrillingHelpers.ContainsSubstring2("", ItemsListBox.Text) Then
                    MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    ItemsListBox.Focus()
                    result = False
                End If
            End If
        End If
        If result Then
            ' CountGaugeTubes is called again for each branch instead of being stored. With
            ' exactly one tube, the list text is ignored.
            If DrillingHelpers.CountGaugeTubes(curDrilling) = 1 Then
                curGaugetube = DrillingHelpers.FindGaugeTube(DrillingHelpers.GetMinGaugeTubeId(curDrilling), curDrilling)
            End If
            If DrillingHelpers.CountGaugeTubes(curDrilling) > 1 Then
                ' With several tubes, the tube is looked up by ParseLabCode of the list text,
                ' whereas ValidateGaugeTube uses the list index.
                curGaugetube = DrillingHelpers.FindGaugeTube(DrillingHelpers.ParseLabCode(ItemsListBox.Text), curDrilling)
            End If
            If curGaugetube.GaugeTubeTopRelatedToSurfaceLevel <> "" Then
                MsgBox("", MsgBoxStyle.Critical, SharedState.strDialogTitle)
                result = False
            End If
        End If
        If result Then
            If Not ValidateDepthEntries() Then
                result = False
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Repeats the count and list-text checks of ValidateGaugeTubeFields, then hands off to
    ''' ValidateGaugeTube. That method selects the tube again and may ask the user about unmeasured
    ''' filters.
    ''' </summary>
    Private Function ValidateGaugeTubeSelection() As Boolean
        Dim result As Boolean = True
        If result Then
            If DrillingHelpers.CountGaugeTubes(curDrilling) = 0 Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                CategoryComboBox.Text = ""
                CategoryComboBox.Focus()
                result = False
            End If
        End If
        If result Then
            If DrillingHelpers.CountGaugeTubes(curDrilling) > 1 Then
                ' The two operands are identical, so the message appears exactly when
                ' ContainsSubstring2 returns False for the list text.
                If Not DrillingHelpers.ContainsSubstring2("", ItemsListBox.Text) And Not DrillingHelpers.ContainsSubstring2("", ItemsListBox.Text) Then
                    MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    ItemsListBox.Focus()
                    result = False
                End If
            End If
        End If
        If result Then
            If Not ValidateGaugeTube() Then
                result = False
            End If
        End If
        Return result
    End Function

End Class
End Namespace

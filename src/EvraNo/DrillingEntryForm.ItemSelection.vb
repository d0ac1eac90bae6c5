Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits Form

    ''' <summary>
    ''' Splits the saved selection on ";" and scans the list from the top. It selects the first item
    ''' that one of the rule blocks below accepts, then returns. When nothing matches, the current
    ''' selection is left as it is. Each block checks the number of parts (UBound 0 means one part,
    ''' 3 means four parts), a fixed marker text inside the item, and a fixed tag as the first part.
    ''' </summary>
    Private Sub SelectMatchingItem()
        Dim tmpArr() As String

        ' The search is skipped for an empty list or when the saved text equals a fixed decoded
        ' value. VB's And does not short-circuit, so both sides are always evaluated.
        If (Me.ItemsListBox.Items.Count > 0) And Not (Me._statusMessage = StringDecoder.Decode(490695054)) Then

            tmpArr = DrillingHelpers.SplitByDelimiter(Me._statusMessage, ";")

            If Me.ItemsListBox.Items.Count > 0 Then

                For i As Integer = 0 To ItemsListBox.Items.Count - 1

                    ' One part: the marker and the tag alone are enough to select the item.
                    If UBound(tmpArr) = 0 Then
                        If DrillingHelpers.ContainsSubstring2(StringDecryptor.DecodeString(1261223281), ItemsListBox.Items(i).ToString()) And _
                                tmpArr(0) = Global.Resources.CharTable.Decrypt(1261223258) Then
                            Me.ItemsListBox.SelectedIndex = i
                            Return
                        End If
                    End If

                    ' Two parts: the second part must also equal the lab code parsed from the
                    ' item. For example, a second part of "12" matches only an item whose
                    ' ParseLabCode result is 12.
                    If UBound(tmpArr) = 1 Then
                        If DrillingHelpers.ContainsSubstring2(Global.Resources.CharTable.Decrypt(1261223269), ItemsListBox.Items(i).ToString()) And _
                                tmpArr(0) = StringDecoder.Decode(490695016) Then
                            If tmpArr(1) = CStr(DrillingHelpers.ParseLabCode(ItemsListBox.Items(i).ToString())) Then
                                Me.ItemsListBox.SelectedIndex = i
                                Return
                            End If
                        End If
                    End If

                    ' Same shape as the block before it, with a different marker and tag. Both
                    ' two-part rules are tried on each item, in this order.
                    If UBound(tmpArr) = 1 Then
                        If DrillingHelpers.ContainsSubstring2(Global.Resources.CharTable.Decrypt(1261223241), ItemsListBox.Items(i).ToString()) And _
                                tmpArr(0) = StringDecoder.Decode(490694835) Then
                            If tmpArr(1) = CStr(DrillingHelpers.ParseLabCode(ItemsListBox.Items(i).ToString())) Then
                                Me.ItemsListBox.SelectedIndex = i
                                Return
                            End If
                        End If
                    End If

                    ' Three parts: here the second and third parts only have to occur somewhere
                    ' inside the item text, not equal it.
                    If UBound(tmpArr) = 2 Then
                        If DrillingHelpers.ContainsSubstring2(StringDecoder.Decode(490694834), ItemsListBox.Items(i).ToString()) And _
                                tmpArr(0) = Global.Resources.StringDecoder3.GetString(1261223274) Then
                            If DrillingHelpers.ContainsSubstring2(tmpArr(1), ItemsListBox.Items(i).ToString()) And _
                                    DrillingHelpers.ContainsSubstring2(tmpArr(2), ItemsListBox.Items(i).ToString()) Then
                                Me.ItemsListBox.SelectedIndex = i
                                Return
                            End If
                        End If
                    End If

                    ' The second part is compared with FindItemIndex(i), the code of the nearest
                    ' "31" item at or above i. If there is no such item that value is -1, so only
                    ' a part of "-1" matches.
                    If UBound(tmpArr) = 2 Then
                        If DrillingHelpers.ContainsSubstring2(Global.Resources.StringDecoder3.GetString(1261223258), ItemsListBox.Items(i).ToString()) And _
                                tmpArr(0) = Global.Resources.StringDecoder2.Decode(1261223272) Then
                            If tmpArr(1) = FindItemIndex(i).ToString() Then
                                If tmpArr(2) = Global.Resources.CharTable.Decrypt(1261223268) Then
                                    Me.ItemsListBox.SelectedIndex = i
                                    Return
                                End If
                            End If
                        End If
                    End If

                    ' Four parts: same as the rule before, plus the fourth part must equal the lab
                    ' code parsed from characters 7 to 11 of the item, since Mid is 1-based and
                    ' takes 5 characters. Shorter items give Mid a shorter or empty string.
                    If UBound(tmpArr) = 3 Then
                        If DrillingHelpers.ContainsSubstring2(StringDecoder3.DecodeString(490694801), ItemsListBox.Items(i).ToString()) And _
                                tmpArr(0) = StringDecryptor.DecodeString(1261223280) Then
                            If tmpArr(1) = FindItemIndex(i).ToString() Then
                                If tmpArr(2) = StringDecoder2.DecodeString(490694966) Then
                                    If tmpArr(3) = DrillingHelpers.ParseLabCode(Mid(ItemsListBox.Items(i).ToString(), 7, 5)).ToString() Then
                                        Me.ItemsListBox.SelectedIndex = i
                                        Return
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' This one-part rule is tried last for each item, after every other rule has
                    ' failed on it.
                    If UBound(tmpArr) = 0 Then
                        If DrillingHelpers.ContainsSubstring2(Global.Resources.CharTable.Decrypt(1261223261), ItemsListBox.Items(i).ToString()) And _
                                tmpArr(0) = StringDecoder.Decode(490694861) Then
                            Me.ItemsListBox.SelectedIndex = i
                            Return
                        End If
                    End If

                Next i
            End If
        End If

    End Sub

    ''' <summary>
    ''' Splits the shared latitude and longitude strings: the first character becomes a button
    ''' caption, and the rest goes to ExtractIdentifier and to ExtractSegment with 6. Each string
    ''' needs at least one character, because Substring(1) on an empty string throws.
    ''' </summary>
    Private Sub ShowPositionFields()

        Me.LatitudeNsButton.Text = Mid(SharedState.strLatitude, 1, 1)
        Me.LatitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(SharedState.strLatitude.Substring(1))
        Me.LatitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(SharedState.strLatitude.Substring(1), 6)

        Me.LongitudeEwButton.Text = Mid(SharedState.strLongitude, 1, 1)
        Me.LongitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(SharedState.strLongitude.Substring(1))
        Me.LongitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(SharedState.strLongitude.Substring(1), 6)

        Me.GpsButton.Text = "Geodaetisches Datum WGS"

    End Sub

    ''' <summary>
    ''' Moves focus to GroundLevelTextBox only while NameTextBox or EmailTextBox has focus; from any other
    ''' control it does nothing.
    ''' </summary>
    Private Sub FocusEmptyField()
        If (Me.NameTextBox.Focused = True) Or _
                                   (Me.EmailTextBox.Focused = True) Then
            GroundLevelTextBox.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Walks upward from startIndex to 0 and returns the lab code of the first item whose text
    ''' contains "31", or -1 if none does. startIndex must be a valid list index.
    ''' </summary>
    Private Function FindItemIndex(ByVal startIndex As Integer) As Integer
        For i As Integer = startIndex To 0 Step -1
            If DrillingHelpers.ContainsSubstring2("31", Me.ItemsListBox.Items(i).ToString) Then
                Return DrillingHelpers.ParseLabCode(Me.ItemsListBox.Items(i).ToString)
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Attaches one shared handler to all 21 boxes. Calling this twice would attach it twice, so
    ''' normalization would run twice per edit.
    ''' </summary>
    Private Sub HookTextChanged()
        AddHandler Me.GroundLevelTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.GroundLevelDecimalTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.TopOfPipeTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.TopOfPipeDecimalTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.LatitudeTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.LatitudeDecimalTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.LongitudeTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.LongitudeDecimalTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.FilterTopTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.FilterBottomTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.BentoniteTopTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.BentoniteBottomTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.CasingTopTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.CasingBottomTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.FilterGravelTopTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.FilterGravelBottomTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.WorkingWaterTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.EcTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.EcDecimalTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.GroundwaterLevelTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler Me.GroundwaterLevelDecimalTextBox.TextChanged, AddressOf OnFieldTextChanged
    End Sub

    Private Sub OnFieldTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender is ignored: the control handed to NormalizeTextInput is whatever
        ' FindFocusedChild returns for ContentPanel, which also applies when text is set in code,
        ' as in ShowPositionFields.
        DrillingHelpers.NormalizeTextInput(DrillingHelpers.FindFocusedChild(Me.ContentPanel))
    End Sub

    ''' <summary>
    ''' Returns True unless the coordinate check fails or the user declines a prompt. For each tube
    ''' with a filter top, it looks for a gravel layer whose range RangeContains the tube filter
    ''' range, and asks the user if none does. When no layers exist and the tube has no samples list,
    ''' it asks about samples instead.
    ''' </summary>
    Private Function ValidateDepthOverlaps() As Boolean
        Dim myResult As Double
        Dim Sample As Boolean

        ' The function name acts as the result variable. It starts True, so a drilling without
        ' gauge tubes passes.
        ValidateDepthOverlaps = True

        If Not DrillingHelpers.ValidateCoordinateRanges(Me.LatitudeTextBox, Me.LatitudeDecimalTextBox, Me.LongitudeTextBox, Me.LongitudeDecimalTextBox) Then
            ValidateDepthOverlaps = False
            Exit Function
        End If

        If curDrilling.GaugeTubes Is Nothing Then
            Exit Function
        End If

        For Each curGaugeTube As B2B6DataProjectSIKB2000DrillingGaugeTube In Me.curDrilling.GaugeTubes

            ' Reset for each tube. It is set only after the sample prompt, which ends the loop so
            ' that prompt appears at most once.
            Sample = False

            If curGaugeTube.DepthFilterTop <> "" Then
                ' make sure filter is defined
                If Not (curDrilling.FilterShingleLayers Is Nothing) Then

                    For Each curShingle As B2B6DataProjectSIKB2000DrillingFilterShingleLayer In curDrilling.FilterShingleLayers

                        ' Set to False before each layer test, so after the loop it is True only
                        ' if some layer matched, since Exit For keeps the True.
                        ValidateDepthOverlaps = False

                        ' Empty or unparsable depths fall back to -1 before the range test.
                        Dim topFilterDepth As Double = DrillingHelpers.ParseNumber(curShingle.DepthTop, -1)
                        Dim bottomFilterDepth As Double = DrillingHelpers.ParseNumber(curShingle.DepthBottom, -1)
                        Dim top_GaugeTube As Double = DrillingHelpers.ParseNumber(curGaugeTube.DepthFilterTop, -1)
                        Dim bottom_GaugeTube As Double = DrillingHelpers.ParseNumber(curGaugeTube.DepthFilterBottom, -1)

                        If Not (DrillingHelpers.RangeContains(topFilterDepth, bottomFilterDepth, top_GaugeTube, bottom_GaugeTube)) Then
                            Continue For
                        End If

                        ValidateDepthOverlaps = True

                        Exit For
                    Next

                    ' Filter of messstelle ok
                    If ValidateDepthOverlaps = True Then
                        Continue For
                    End If

                    ' Cancel or No stops with False, and Yes counts the tube as accepted. Any
                    ' other answer leaves False and moves to the next tube, where a later match or
                    ' a Yes can set True again.
                    myResult = DrillingHelpers.CloseMessagePanel(Me, "Messstelle " & curGaugeTube.ID & " hat keinen definierten Filter. Trotzdem weitermachen?", Global.Resources.CharTable.Decrypt(1261223143), SharedState.strDialogTitle)
                    If (myResult = vbCancel) Or (myResult = vbNo) Then
                        ValidateDepthOverlaps = False
                        Exit Function
                    ElseIf (myResult = vbYes) Then
                        ValidateDepthOverlaps = True
                    End If

                Else

                    ' check if one sample is entered during the filter phase
                    If curGaugeTube.GroundWaterSamples Is Nothing Then

                        ' Shown only when the tube has no samples list. Cancel
                        ' or No stops with False; any other answer continues, and Sample then ends
                        ' the loop.
                        myResult = DrillingHelpers.CloseMessagePanel(Me, "Es wurden keine Wasserproben während des Ausbaus der Messstelle genommen. Soll trotzdem weitergemacht werden?", StringDecoder3.DecodeString(490695134), SharedState.strDialogTitle)
                        Sample = True

                        If (myResult = vbCancel) Or (myResult = vbNo) Then
                            ValidateDepthOverlaps = False
                            Exit Function
                        End If

                    End If

                End If
            End If

            ' Stops checking further tubes once the sample prompt has been answered.
            If Sample = True Then
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Both filter boxes must be non-empty. Then either box equal to a fixed value passes, and
    ''' otherwise the casing bottom must be at least the casing top. The CInt conversion makes
    ''' the comparison numeric: "10" against "9" compares 10 &gt;= 9 and passes, while "2" against
    ''' "4" is rejected.
    ''' </summary>
    Private Function ValidateInputs() As Boolean

        ValidateInputs = True

        If (Me.CasingBottomTextBox.Text = "") Or (Me.CasingTopTextBox.Text = "") Then
            MsgBox(Global.Resources.StringDecoder.GetString(1261223288), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            ' Focus goes to whichever box equals a fixed decoded value; if both do, the second
            ' Focus call wins.
            If (Me.CasingBottomTextBox.Text = StringDecoder2.DecodeString(490695055)) Then
                Me.CasingBottomTextBox.Focus()
            End If
            If (Me.CasingTopTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)) Then
                Me.CasingTopTextBox.Focus()
            End If
            ValidateInputs = False
            Exit Function
        End If

        ' Either box holding this fixed value is accepted without the numeric comparison.
        If (Me.CasingBottomTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)) Or _
                (Me.CasingTopTextBox.Text = StringDecoder2.DecodeString(490695055)) Then
            Exit Function
        End If

        If (CInt(Me.CasingBottomTextBox.Text) >= CInt(Me.CasingTopTextBox.Text)) Then
            Exit Function
        End If

        MsgBox("Messstelle: neue Filteroberkante " & _
               Me.CasingBottomTextBox.Text & _
               " muss größer sein als neue Filterunterkante " & _
               Me.CasingTopTextBox.Text & "!", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

        Me.CasingBottomTextBox.Focus()
        ' Selecting the whole text lets the user type the corrected value straight over the old
        ' one.
        Me.CasingBottomTextBox.SelectAll()
        Return False
    End Function
End Class
End Namespace

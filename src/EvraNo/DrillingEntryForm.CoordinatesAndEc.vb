Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the name typed in NameTextBox, when it differs from the decoded constant, as a new type
    ''' at position 1 of both the shared type array and the combo, then hides the text box and puts
    ''' the combo back in its place. blnComboBoxChanged stays False for the whole run and is set
    ''' back to True at the end.
    ''' </summary>
    Private Sub OnMaaiveldTypeSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameTextBox.LostFocus

        Dim i As Integer

        SharedState.blnComboBoxChanged = False

        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)

        If NameTextBox.Text <> StringDecoder2.DecodeString(490695055) Then

            ' Grows the array by one while keeping its contents. The loop then runs from the old
            ' last index down to 1, so each entry is moved before it is overwritten; index 0 is
            ' never moved. For example, entries 0..3 become 0..4, with 3→4, 2→3 and 1→2, which
            ' frees slot 1.
            ReDim Preserve SharedState.strMaaiveldTypenArr(UBound(SharedState.strMaaiveldTypenArr) + 1)
            For i = UBound(SharedState.strMaaiveldTypenArr) - 1 To 1 Step -1
                SharedState.strMaaiveldTypenArr(i + 1) = SharedState.strMaaiveldTypenArr(i)
            Next

            SharedState.strMaaiveldTypenArr(1) = NameTextBox.Text
            ' Inserting at combo position 1 mirrors array slot 1, so the list and the array stay
            ' in the same order if they matched before.
            StatusComboBox.Items.Insert(1, NameTextBox.Text)
            SharedState.strMaaiveldType = NameTextBox.Text
            StatusComboBox.Text = NameTextBox.Text

        End If

        ' Swaps one decoded combo text for another decoded value.
        If StatusComboBox.Text = Resources.StringDecoder.GetString(1261223135) Then
            StatusComboBox.Text = StringDecoder.Decode(490695054)
        End If

        ' Clears the name box and hands its tab position to the combo; parking the text box at
        ' 1002 keeps the two controls from sharing a tab index.
        NameTextBox.Text = StringDecoder2.DecodeString(490695055)
        NameTextBox.Visible = False
        StatusComboBox.Visible = True
        StatusComboBox.TabIndex = NameTextBox.TabIndex
        NameTextBox.TabIndex = 1002

        SharedState.blnComboBoxChanged = True

    End Sub

    ''' <summary>
    ''' Edits count only while blnTextBoxChanged is True. OnEcUnitClick clears that flag while it
    ''' writes the boxes, so its own writes are not counted.
    ''' </summary>
    Private Sub MarkLatitudeEdited(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LatitudeTextBox.TextChanged

        If SharedState.blnTextBoxChanged = False Then
            Exit Sub
        End If

        _latitudeEdited = True
        _gpsMeasuringTime = Now
        ' A regular font marks the fields as edited by hand; italic is the other state
        ' SetFieldFontStyle can set.
        SetFieldFontStyle(False)

    End Sub

    Private Sub MarkLatitudeDecimalEdited(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LatitudeDecimalTextBox.TextChanged

        If SharedState.blnTextBoxChanged = False Then
            Exit Sub
        End If

        _latitudeEdited = True
        _gpsMeasuringTime = Now
        SetFieldFontStyle(False)

    End Sub

    Private Sub MarkLongitudeEdited(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LongitudeTextBox.TextChanged

        If SharedState.blnTextBoxChanged = False Then
            Exit Sub
        End If

        _longitudeEdited = True
        _gpsMeasuringTime = Now
        SetFieldFontStyle(False)

    End Sub

    Private Sub MarkLongitudeDecimalEdited(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LongitudeDecimalTextBox.TextChanged

        If SharedState.blnTextBoxChanged = False Then
            Exit Sub
        End If

        _longitudeEdited = True
        _gpsMeasuringTime = Now
        SetFieldFontStyle(False)

    End Sub

    ''' <summary>
    ''' Rebuilds the fonts of the four boxes at size 8, keeping each face name and choosing italic
    ''' or regular.
    ''' </summary>
    Private Sub SetFieldFontStyle(ByVal italic As Boolean)

        If italic Then
            ReplaceFieldFont(LatitudeTextBox, FontStyle.Italic)
            ReplaceFieldFont(LatitudeDecimalTextBox, FontStyle.Italic)
            ReplaceFieldFont(LongitudeTextBox, FontStyle.Italic)
            ReplaceFieldFont(LongitudeDecimalTextBox, FontStyle.Italic)
        Else
            ReplaceFieldFont(LatitudeTextBox, FontStyle.Regular)
            ReplaceFieldFont(LatitudeDecimalTextBox, FontStyle.Regular)
            ReplaceFieldFont(LongitudeTextBox, FontStyle.Regular)
            ReplaceFieldFont(LongitudeDecimalTextBox, FontStyle.Regular)
        End If

    End Sub

    Private Sub ReplaceFieldFont(ByVal box As System.Windows.Forms.Control, ByVal style As FontStyle)

        Dim oldFont As Font = box.Font
        If oldFont.Size = 8 AndAlso oldFont.Style = style Then
            Exit Sub
        End If
        box.Font = New Font(oldFont.Name, 8, style)
        If box.Parent IsNot Nothing AndAlso oldFont IsNot box.Parent.Font Then
            oldFont.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' EcUnitButton.Text acts as the current EC unit label. Each branch scales the parsed EC value by
    ''' its factor, stores it back in EC, fills EcTextBox and EcDecimalTextBox from
    ''' ExtractIdentifier and ExtractSegment, and sets the next label and ECUnit.
    ''' </summary>
    Private Sub OnEcUnitClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EcUnitButton.Click

        Dim value As Double

        ' Blocks the edit and commit handlers while this method writes the boxes itself.
        SharedState.blnTextBoxChanged = False
        Try

        If curDrilling.EC = StringDecryptor.DecodeString(1261222979) Then
            value = 0
        Else
            ' Rebuilds a number string from EC's ExtractIdentifier part and its last segment; CDbl
            ' throws if that string cannot be parsed.
            value = CDbl(DrillingHelpers.JoinParts(StringDecoder.Decode(490695054), DrillingHelpers.ExtractIdentifier(curDrilling.EC), DrillingHelpers.ExtractSegment(curDrilling.EC, -1), Resources.StringDecoder2.Decode(1261223283)))
        End If

        If EcUnitButton.Text = Resources.StringDecoder2.Decode(1261223267) Then

            ' Picks the divisor from the length of the ExtractIdentifier part of value / 10. This
            ' branch divides by 1000 (2500 becomes 2.5), and the other branch divides by 10 (25
            ' becomes 2.5).
            If Len(DrillingHelpers.ExtractIdentifier(CStr(value / 10))) > 3 Then

                If Not value = 0 Then
                    value = value / 1000
                End If

                ' Replaces one decoded substring of the formatted number with another before
                ' storing it in EC.
                curDrilling.EC = CStr(value).Replace(Resources.StringDecoder.GetString(1261223246), StringDecoder2.DecodeString(490695034))
                EcTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(value))
                EcDecimalTextBox.Text = DrillingHelpers.ExtractSegment(CStr(value), 1)
                EcUnitButton.Text = Resources.StringDecoder2.Decode(1261223266)
                curDrilling.ECUnit = StringDecoder3.DecodeString(490694825)
                ' Every branch except the last keeps a 3-character box 30 pixels wide, scaled by
                ' the pixel factor.
                EcTextBox.Width = 30 * SharedState.intPixelFactor
                EcTextBox.MaxLength = 3

            Else

                If Not value = 0 Then
                    value = value / 10
                End If

                curDrilling.EC = CStr(value).Replace(Resources.StringDecoder3.GetString(1261223239), StringDecoder.Decode(490694846))
                EcTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(value))
                EcDecimalTextBox.Text = DrillingHelpers.ExtractSegment(CStr(value), 1)
                EcUnitButton.Text = Resources.CharTable.Decrypt(1261223277)
                curDrilling.ECUnit = Resources.StringDecoder2.Decode(1261223282)
                EcTextBox.Width = 30 * SharedState.intPixelFactor
                EcTextBox.MaxLength = 3

            End If

        ElseIf EcUnitButton.Text = Resources.CharTable.Decrypt(1261223277) Then

            ' The middle branch always divides by 100, for example 250 becomes 2.5.
            If Not value = 0 Then
                value = value / 100
            End If

            curDrilling.EC = CStr(value).Replace(StringDecryptor.DecodeString(1261223278), StringDecoder3.DecodeString(490695027))
            EcTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(value))
            EcDecimalTextBox.Text = DrillingHelpers.ExtractSegment(CStr(value), 1)
            EcUnitButton.Text = Resources.StringDecoder.GetString(1261223168)
            curDrilling.ECUnit = Resources.CharTable.Decrypt(1261223276)
            EcTextBox.Width = 30 * SharedState.intPixelFactor
            EcTextBox.MaxLength = 3

        ElseIf EcUnitButton.Text = StringDecryptor.DecodeString(1261223289) Then

            ' Prefers multiplying by 1000 unless the ExtractIdentifier part of the result would
            ' pass 6 characters; it then tries ×100, and only if that part fits in 3. When neither
            ' fits, EC, ECUnit and the label all stay unchanged.
            If Len(DrillingHelpers.ExtractIdentifier(CStr(value * 1000))) > 6 Then

                If Len(DrillingHelpers.ExtractIdentifier(CStr(value * 100))) <= 3 Then

                    If Not value = 0 Then
                        value = value * 100
                    End If

                    curDrilling.EC = CStr(value).Replace(StringDecoder.Decode(490694820), Resources.CharTable.Decrypt(1261223140))
                    EcTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(value))
                    EcDecimalTextBox.Text = DrillingHelpers.ExtractSegment(CStr(value), 1)
                    EcUnitButton.Text = StringDecryptor.DecodeString(1261223276)
                    curDrilling.ECUnit = Resources.StringDecoder3.GetString(1261223288)
                    EcTextBox.Width = 30 * SharedState.intPixelFactor
                    EcTextBox.MaxLength = 3

                End If

            Else

                If Not value = 0 Then
                    value = value * 1000
                End If

                curDrilling.EC = CStr(value).Replace(StringDecoder3.DecodeString(490694824), Resources.StringDecoder.GetString(1261223273))
                EcTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(value))
                EcDecimalTextBox.Text = DrillingHelpers.ExtractSegment(CStr(value), 1)
                EcUnitButton.Text = StringDecoder2.DecodeString(490694801)
                curDrilling.ECUnit = StringDecryptor.DecodeString(1261223288)
                ' After ×1000 the whole part can be longer, so the box widens to 53 and accepts 6
                ' characters.
                EcTextBox.Width = 53 * SharedState.intPixelFactor
                EcTextBox.MaxLength = 6

            End If

        End If

        ' Two decoded EC results are normalised to a third, and both boxes are reset to match.
        If curDrilling.EC = StringDecoder3.DecodeString(490694827) Or curDrilling.EC = StringDecoder.Decode(490695067) Then
            curDrilling.EC = StringDecoder3.DecodeString(490695052)
            EcTextBox.Text = StringDecoder.Decode(490695054)
            EcDecimalTextBox.Text = StringDecoder2.DecodeString(490695055)
        End If

        ' Remembers the unit label in shared state, so the last unit used is available after this
        ' form.
        SharedState.strECLastUsedUnit = EcUnitButton.Text

        Finally
        ' Turns the edit and commit handlers back on once every programmatic write is done.
        SharedState.blnTextBoxChanged = True
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds EC from the typed EcTextBox text and EC's current last segment, joined by a
    ''' decoded separator. One decoded combination is stored as a different decoded value instead.
    ''' </summary>
    Private Sub OnEcTextCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EcTextBox.LostFocus

        If SharedState.blnTextBoxChanged = False Then
            Exit Sub
        End If

        If EcTextBox.Text & Resources.StringDecoder.GetString(1261223273) & DrillingHelpers.ExtractSegment(curDrilling.EC, -1) = StringDecoder3.DecodeString(490695027) Then
            curDrilling.EC = StringDecoder.Decode(490695054)
        Else
            curDrilling.EC = EcTextBox.Text & Resources.StringDecoder2.Decode(1261223163) & DrillingHelpers.ExtractSegment(curDrilling.EC, -1)
        End If

    End Sub

    ''' <summary>
    ''' Mirrors OnEcTextCommitted for the other part: it keeps EC's ExtractIdentifier part and
    ''' replaces the rest with EcDecimalTextBox, with the same special case.
    ''' </summary>
    Private Sub OnEcDecimalCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EcDecimalTextBox.LostFocus

        If SharedState.blnTextBoxChanged = False Then
            Exit Sub
        End If

        If DrillingHelpers.ExtractIdentifier(curDrilling.EC) & StringDecryptor.DecodeString(1261223154) & EcDecimalTextBox.Text = StringDecoder3.DecodeString(490695027) Then
            curDrilling.EC = StringDecoder3.DecodeString(490695052)
        Else
            curDrilling.EC = DrillingHelpers.ExtractIdentifier(curDrilling.EC) & Resources.StringDecoder3.GetString(1261223240) & EcDecimalTextBox.Text
        End If

    End Sub

End Class
End Namespace

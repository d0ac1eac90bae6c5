Imports GpsToolsNET.BinUtils
Imports GpsToolsNET.ExtendedVB
Imports System.Text
Imports [Shared]
Namespace EvraNo
Partial Public Class frm3fast
    Inherits Form

#Region "Measured Value Buttons"


    Private Sub OnFuelButtonClick(ByVal Sender As Object)
        ' Set only when one of the named smell fields is written. It decides whether the free-text
        ' "other smell" fallback runs.
        Dim blnValuesChanged As Boolean = False

        ' Either of two decoded captions selects the add path. VB's Or is not short-circuit, so
        ' both casts and comparisons always run, and a Sender that is not a Button throws here.
        If DirectCast(Sender, Button).Text = Resources.StringDecoder3.GetString(1261223379) Or DirectCast(Sender, Button).Text = Resources.StringDecoder.GetString(1261223268) Then

            ' Each block pairs one decoded FilterBox label with one named field. And does not
            ' short-circuit either, so TranslateLayerName runs for every block, even when the
            ' label doesn't match. A block writes only when the translated SortBox value differs
            ' from the stored one, so re-adding the same value leaves blnValuesChanged False.
            If FilterBox.Text = Resources.StringDecoder3.GetString(1261223388) And DrillingHelpers.TranslateLayerName(SortBox.Text) <> _drillingLevel.Ammonia Then
                _drillingLevel.Ammonia = DrillingHelpers.TranslateLayerName(SortBox.Text)
                blnValuesChanged = True
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = [Shared].StringDecryptor.DecodeString(1261223077) And DrillingHelpers.TranslateLayerName(SortBox.Text) <> _drillingLevel.Petrol Then
                _drillingLevel.Petrol = DrillingHelpers.TranslateLayerName(SortBox.Text)
                blnValuesChanged = True
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = [Shared].StringDecoder2.DecodeString(490694909) And DrillingHelpers.TranslateLayerName(SortBox.Text) <> _drillingLevel.Diesel Then
                _drillingLevel.Diesel = DrillingHelpers.TranslateLayerName(SortBox.Text)
                blnValuesChanged = True
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = [Shared].StringDecoder.Decode(490694673) And DrillingHelpers.TranslateLayerName(SortBox.Text) <> _drillingLevel.Oil Then
                _drillingLevel.Oil = DrillingHelpers.TranslateLayerName(SortBox.Text)
                blnValuesChanged = True
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = [Shared].StringDecoder3.DecodeString(490694662) And DrillingHelpers.TranslateLayerName(SortBox.Text) <> _drillingLevel.Aromatics Then
                _drillingLevel.Aromatics = DrillingHelpers.TranslateLayerName(SortBox.Text)
                blnValuesChanged = True
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = Resources.StringDecoder2.Decode(1261223369) And DrillingHelpers.TranslateLayerName(SortBox.Text) <> _drillingLevel.Creosote Then
                _drillingLevel.Creosote = DrillingHelpers.TranslateLayerName(SortBox.Text)
                blnValuesChanged = True
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = Resources.CharTable.Decrypt(1261223213) And DrillingHelpers.TranslateLayerName(SortBox.Text) <> _drillingLevel.Soap Then
                _drillingLevel.Soap = DrillingHelpers.TranslateLayerName(SortBox.Text)
                blnValuesChanged = True
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = Resources.StringDecoder.GetString(1261223370) And DrillingHelpers.TranslateLayerName(SortBox.Text) <> _drillingLevel.Solvent Then
                _drillingLevel.Solvent = DrillingHelpers.TranslateLayerName(SortBox.Text)
                blnValuesChanged = True
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = Resources.StringDecoder3.GetString(1261223391) And DrillingHelpers.TranslateLayerName(SortBox.Text) <> _drillingLevel.H2S Then
                _drillingLevel.H2S = DrillingHelpers.TranslateLayerName(SortBox.Text)
                blnValuesChanged = True
                DrillingHelpers.MarkDataChanged()
            End If

            ' If no named field was written, the pick is stored as free text plus a translated
            ' value. This is skipped when FilterBox holds either of two decoded labels or SortBox
            ' holds a decoded value.
            If blnValuesChanged = False Then
                If FilterBox.Text <> [Shared].StringDecoder.Decode(490695054) And FilterBox.Text <> Resources.StringDecoder.GetString(1261223135) And SortBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
                    If _drillingLevel.SmellDifferentText <> FilterBox.Text Then
                        _drillingLevel.SmellDifferentText = FilterBox.Text
                        DrillingHelpers.MarkDataChanged()
                    End If
                    If _drillingLevel.SmellDifferent <> DrillingHelpers.TranslateLayerName(SortBox.Text) Then
                        _drillingLevel.SmellDifferent = DrillingHelpers.TranslateLayerName(SortBox.Text)
                    End If
                End If
            End If

        End If

        ' Remove path. It runs independently of the add check above, and it is skipped when
        ' ItemList shows one decoded value.
        If DirectCast(Sender, Button).Text = [Shared].StringDecoder3.DecodeString(490694810) Then

            If ItemList.Text <> Resources.StringDecoder3.GetString(1261222982) Then
                ' Mid from position 1 with length Len - 3 drops the entry's last three characters
                ' before comparing. For example, a 12-character entry is compared by its first 9.
                ' Each block repeats this trim and checks it against its own decoded label.
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = [Shared].StringDecoder3.DecodeString(490694657) Then
                    _drillingLevel.Ammonia = Resources.StringDecoder3.GetString(1261222982)
                    blnValuesChanged = True
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = [Shared].StringDecoder2.DecodeString(490694872) Then
                    _drillingLevel.Petrol = Resources.CharTable.Decrypt(1261222980)
                    blnValuesChanged = True
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Resources.StringDecoder3.GetString(1261223390) Then
                    _drillingLevel.Diesel = [Shared].StringDecoder3.DecodeString(490695052)
                    blnValuesChanged = True
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Resources.CharTable.Decrypt(1261223373) Then
                    _drillingLevel.Oil = [Shared].StringDecoder2.DecodeString(490695055)
                    blnValuesChanged = True
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = [Shared].StringDecoder3.DecodeString(490694662) Then
                    _drillingLevel.Aromatics = Resources.StringDecoder3.GetString(1261222982)
                    blnValuesChanged = True
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = [Shared].StringDecoder2.DecodeString(490694908) Then
                    _drillingLevel.Creosote = Resources.CharTable.Decrypt(1261222980)
                    blnValuesChanged = True
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Resources.StringDecoder3.GetString(1261223055) Then
                    _drillingLevel.Soap = [Shared].StringDecoder3.DecodeString(490695052)
                    blnValuesChanged = True
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Resources.CharTable.Decrypt(1261223372) Then
                    _drillingLevel.Solvent = [Shared].StringDecoder2.DecodeString(490695055)
                    blnValuesChanged = True
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = [Shared].StringDecoder3.DecodeString(490694964) Then
                    _drillingLevel.H2S = Resources.StringDecoder3.GetString(1261222982)
                    blnValuesChanged = True
                    DrillingHelpers.MarkDataChanged()
                End If

                ' The fallback clears the free-text smell only when no named field matched and the
                ' stored text equals the trimmed entry. It resets both the text and the value to
                ' decoded defaults.
                If blnValuesChanged = False Then
                    If _drillingLevel.SmellDifferentText = Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) Then
                        _drillingLevel.SmellDifferentText = Resources.StringDecoder2.Decode(1261222983)
                        _drillingLevel.SmellDifferent = [Shared].StringDecoder3.DecodeString(490695052)
                    End If
                End If
            End If

        End If

        ' The refresh runs after every click, including captions that match neither path, so the
        ' list always reflects _drillingLevel.
        FillGeurItems()
    End Sub

    Private Sub OnOilpanButtonClick(ByVal Sender As Object)

        If DirectCast(Sender, Button).Text = [Shared].StringDecryptor.DecodeString(1261223226) Or DirectCast(Sender, Button).Text = Resources.StringDecoder3.GetString(1261223376) Then

            ' Only one field is involved. The translated SortBox value is written when FilterBox
            ' shows the matching decoded label and the value differs.
            If FilterBox.Text = [Shared].StringDecoder3.DecodeString(490694656) And DrillingHelpers.TranslateLayerName(SortBox.Text) <> _drillingLevel.Oilpan Then
                _drillingLevel.Oilpan = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
            ' The list is refreshed on every add click, even when nothing was written.
            FillOilpanItems()

        End If

        If DirectCast(Sender, Button).Text = Resources.CharTable.Decrypt(1261223375) Then

            ' Oilpan is reset whatever entry is selected, because it is the only field this list
            ' holds. The write and MarkDataChanged are skipped when the field already holds the
            ' decoded default.
            If ItemList.Text <> Resources.StringDecoder2.Decode(1261222983) Then
                If _drillingLevel.Oilpan <> [Shared].StringDecoder3.DecodeString(490695052) Then
                    _drillingLevel.Oilpan = Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
                FillOilpanItems()
                ' Setting SelectedIndex to -1 clears both combo boxes, and focus returns to
                ' FilterBox, ready for the next entry.
                FilterBox.SelectedIndex = -1
                SortBox.SelectedIndex = -1
                FilterBox.Focus()
            End If

        End If
    End Sub
#End Region

    Private Sub OnPidButtonClick(ByVal Sender As Object)

        ' Same two caption checks as the smell add path, so one caption text works for both
        ' handlers.
        If DirectCast(Sender, Button).Text = Resources.StringDecoder3.GetString(1261223379) Or DirectCast(Sender, Button).Text = Resources.StringDecoder.GetString(1261223268) Then

            ' PID and PIDUnit take the raw combo texts, without TranslateLayerName. Each differing
            ' field marks the data changed separately, so one click can call MarkDataChanged up to
            ' three times.
            If _drillingLevel.PID <> FilterBox.Text Then
                _drillingLevel.PID = FilterBox.Text
                DrillingHelpers.MarkDataChanged()
            End If
            If _drillingLevel.PIDUnit <> SortBox.Text Then
                _drillingLevel.PIDUnit = SortBox.Text
                DrillingHelpers.MarkDataChanged()
            End If
            ' Runs after the SortBox copy, so it overrides the user's unit. When PID equals one
            ' decoded value and the unit is not another, the unit is replaced with a third decoded
            ' value.
            If _drillingLevel.PID = Resources.StringDecoder3.GetString(1261222982) And _drillingLevel.PIDUnit <> Resources.StringDecoder.GetString(1261222976) Then
                _drillingLevel.PIDUnit = Resources.StringDecoder2.Decode(1261222983)
                DrillingHelpers.MarkDataChanged()
            End If
            ' Stores the raw SortBox text, not the possibly overridden PIDUnit, so the remembered
            ' unit can differ from the one saved on the layer.
            If SharedState.strPIDLastUsedUnit <> SortBox.Text Then
                SharedState.strPIDLastUsedUnit = SortBox.Text
            End If
            FillPidItems()

        End If

        If DirectCast(Sender, Button).Text = Resources.StringDecoder3.GetString(1261223385) Then

            ' Remove path, skipped when ItemList shows one decoded value. Each field is reset to
            ' the decoded default only if it doesn't hold it already, which avoids a needless
            ' change mark.
            If ItemList.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then
                If _drillingLevel.PID <> Resources.StringDecoder3.GetString(1261222982) Then
                    _drillingLevel.PID = [Shared].StringDecoder3.DecodeString(490695052)
                    DrillingHelpers.MarkDataChanged()
                End If
                If _drillingLevel.PIDUnit <> Resources.StringDecoder3.GetString(1261222982) Then
                    _drillingLevel.PIDUnit = [Shared].StringDecoder3.DecodeString(490695052)
                    DrillingHelpers.MarkDataChanged()
                End If
                FillPidItems()
                ' Only FilterBox is cleared and focused. SortBox keeps its unit, unlike the
                ' oil-film remove path, which clears both boxes.
                FilterBox.SelectedIndex = -1
                FilterBox.Focus()
            End If

        End If
    End Sub

End Class
End Namespace

Namespace EvraNo
Partial Public Class frm3fast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares the clicked button's caption with fixed resource texts to decide which blocks run,
    ''' and more than one block can run for a single click. Sender must be a Button, otherwise CType
    ''' throws InvalidCastException. Whatever the caption, the method always ends by running
    ''' ShiftDeviationValues and refilling the deviation list.
    ''' </summary>
    Private Sub OnDeviationButtonClick(ByVal Sender As Object)
        ' Either of two captions records a material finding. FilterBox picks the material field,
        ' and SortBox gives the layer name, which is translated through TranslateLayerName before
        ' it is stored.
        If CType(Sender, System.Windows.Forms.Button).Text = Global.Resources.StringDecoder.GetString(1261223368) Or CType(Sender, System.Windows.Forms.Button).Text = Global.Resources.CharTable.Decrypt(1261223255) Then
            ' Because this is an ElseIf chain, only the first FilterBox match is written. Each
            ' branch writes only when the translated value differs from the stored one, so a
            ' repeated click leaves the field untouched.
            If FilterBox.Text = Global.Resources.StringDecoder.GetString(1261223381) And Not (Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.CoalAviAsh) Then
                _drillingLevel.CoalAviAsh = Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text)
            ElseIf FilterBox.Text = Global.[Shared].StringDecoder2.DecodeString(490694911) And Not (Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.Debris) Then
                _drillingLevel.Debris = Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text)
            ElseIf FilterBox.Text = Global.Resources.StringDecoder2.Decode(1261223092) And Not (Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.Timber) Then
                _drillingLevel.Timber = Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text)
            ElseIf FilterBox.Text = Global.Resources.StringDecoder3.GetString(1261223086) And Not (Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.Charcoal) Then
                _drillingLevel.Charcoal = Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text)
            ElseIf FilterBox.Text = Global.[Shared].StringDecoder.Decode(490694789) And Not (Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.Metal) Then
                _drillingLevel.Metal = Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text)
            ElseIf FilterBox.Text = Global.Resources.CharTable.Decrypt(1261223074) And Not (Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.Slag) Then
                _drillingLevel.Slag = Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text)
            ElseIf FilterBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261223367) And Not (Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.SyntheticMaterials) Then
                _drillingLevel.SyntheticMaterials = Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text)
            ElseIf FilterBox.Text = Global.Resources.StringDecoder.GetString(1261223380) And Not (Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.Trash) Then
                _drillingLevel.Trash = Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text)
            End If
        End If

        ' Only the first of the two captions tested above reaches this block. A click on that
        ' caption can therefore both set a material field and add a custom deviation.
        If CType(Sender, System.Windows.Forms.Button).Text = Global.Resources.StringDecoder.GetString(1261223368) Then
            ' Texts listed in strAfwijkingenStandaardArr are standard items and are never put into
            ' the custom deviation slots.
            If Not Global.[Shared].DrillingHelpers.ArrayContainsText(Global.[Shared].SharedState.strAfwijkingenStandaardArr, FilterBox.Text) Then
                ' When none of the three slot texts equals the value it is compared with, the
                ' slots count as full. The user is then warned with all three current texts joined
                ' by separators, and nothing is stored.
                If Not (_drillingLevel.DeviationDifferent1Text = Global.[Shared].StringDecryptor.DecodeString(1261222979)) And Not (_drillingLevel.DeviationDifferent2Text = Global.Resources.StringDecoder2.Decode(1261222983)) And Not (_drillingLevel.DeviationDifferent3Text = Global.Resources.StringDecoder3.GetString(1261222982)) Then
                    MsgBox(Global.[Shared].StringDecoder.Decode(490694672) & _drillingLevel.DeviationDifferent1Text & Global.[Shared].StringDecoder.Decode(490694675) & _drillingLevel.DeviationDifferent2Text & Global.[Shared].StringDecoder.Decode(490694675) & _drillingLevel.DeviationDifferent3Text, MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
                ElseIf Not HasDeviationText(FilterBox.Text, _drillingLevel) Then
                    ' A new custom deviation is always written into the third slot. The
                    ' ShiftDeviationValues call at the end of the method then runs over the level.
                    _drillingLevel.DeviationDifferent3Text = FilterBox.Text
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                    ' The slot's code value comes from the translated SortBox text, while its text
                    ' comes from FilterBox. The pair is written together after MarkDataChanged.
                    _drillingLevel.DeviationDifferent3 = Global.[Shared].DrillingHelpers.TranslateLayerName(SortBox.Text)
                End If
            End If
        End If

        ' A third caption clears material findings according to the entry selected in ItemList.
        ' The branch is skipped when ItemList shows the one excluded value.
        If CType(Sender, System.Windows.Forms.Button).Text = Global.Resources.CharTable.Decrypt(1261223375) Then
            If ItemList.Text <> Global.[Shared].StringDecoder2.DecodeString(490695055) Then
                ' Mid(text, 1, Len - 3) drops the last three characters of the list entry. For
                ' example, a 10-character entry is compared by its first 7 characters. Entries
                ' shorter than three characters give Mid a negative length, and Mid raises
                ' ArgumentException. The checks are separate Ifs, so every material whose text
                ' matches is cleared.
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Global.Resources.CharTable.Decrypt(1261223212) Then
                    _drillingLevel.CoalAviAsh = Global.[Shared].StringDecoder2.DecodeString(490695055)
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Global.[Shared].StringDecoder3.DecodeString(490694659) Then
                    _drillingLevel.Debris = Global.Resources.StringDecoder3.GetString(1261222982)
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Global.[Shared].StringDecoder2.DecodeString(490694910) Then
                    _drillingLevel.Timber = Global.Resources.CharTable.Decrypt(1261222980)
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Global.Resources.StringDecoder3.GetString(1261223086) Then
                    _drillingLevel.Charcoal = Global.[Shared].StringDecoder3.DecodeString(490695052)
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Global.Resources.CharTable.Decrypt(1261223374) Then
                    _drillingLevel.Metal = Global.[Shared].StringDecoder2.DecodeString(490695055)
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Global.[Shared].StringDecoder3.DecodeString(490694658) Then
                    _drillingLevel.Slag = Global.Resources.StringDecoder3.GetString(1261222982)
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Global.[Shared].StringDecoder2.DecodeString(490694905) Then
                    _drillingLevel.SyntheticMaterials = Global.Resources.CharTable.Decrypt(1261222980)
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = Global.Resources.StringDecoder3.GetString(1261223384) Then
                    _drillingLevel.Trash = Global.[Shared].StringDecoder3.DecodeString(490695052)
                End If
            End If
        End If

        ' A fourth caption removes a custom deviation whose text equals the trimmed ItemList
        ' entry.
        If CType(Sender, System.Windows.Forms.Button).Text = Global.[Shared].StringDecoder3.DecodeString(490694810) Then
            ' Standard deviations are never removed here, which mirrors the add path that never
            ' stores them.
            If Not Global.[Shared].DrillingHelpers.ArrayContainsText(Global.[Shared].SharedState.strAfwijkingenStandaardArr, Mid(ItemList.Text, 1, Len(ItemList.Text) - 3)) Then
                ' All three slots are tested independently. A text held in more than one slot is
                ' cleared from each of them, and each clearing calls MarkDataChanged.
                If _drillingLevel.DeviationDifferent1Text = Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) Then
                    _drillingLevel.DeviationDifferent1Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
                    _drillingLevel.DeviationDifferent1 = Global.[Shared].StringDecoder.Decode(490695054)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                If _drillingLevel.DeviationDifferent2Text = Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) Then
                    _drillingLevel.DeviationDifferent2Text = Global.Resources.StringDecoder2.Decode(1261222983)
                    _drillingLevel.DeviationDifferent2 = Global.[Shared].StringDecoder3.DecodeString(490695052)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                If _drillingLevel.DeviationDifferent3Text = Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) Then
                    _drillingLevel.DeviationDifferent3Text = Global.Resources.CharTable.Decrypt(1261222980)
                    _drillingLevel.DeviationDifferent3 = Global.Resources.StringDecoder2.Decode(1261222983)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
            End If
        End If

        ' These two calls run after every click, including captions that matched no block. The
        ' deviation values are therefore shifted and the list rebuilt even when no field changed.
        Global.[Shared].DrillingHelpers.ShiftDeviationValues(_drillingLevel)
        FillDeviationItems()
    End Sub

    ''' <summary>
    ''' Two captions set the Asbestos field from the state of EnableCheckBox, and a third caption
    ''' clears it by way of ItemList. Sender must be a Button.
    ''' </summary>
    Private Sub OnAsbestosButtonClick(ByVal Sender As Object)
        If CType(Sender, System.Windows.Forms.Button).Text = Global.Resources.CharTable.Decrypt(1261223369) Or CType(Sender, System.Windows.Forms.Button).Text = Global.Resources.StringDecoder2.Decode(1261223372) Then
            ' The checked and unchecked cases are two separate Ifs. Neither body changes
            ' EnableCheckBox, so exactly one of them runs per click. MarkDataChanged is called
            ' only when the stored value differs from the value it is compared with.
            If EnableCheckBox.Checked Then
                If _drillingLevel.Asbestos <> Global.[Shared].StringDecryptor.DecodeString(1261222982) Then
                    _drillingLevel.Asbestos = Global.Resources.StringDecoder2.Decode(1261222982)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
            End If
            If Not EnableCheckBox.Checked Then
                If _drillingLevel.Asbestos <> Global.[Shared].StringDecoder.Decode(490695054) Then
                    _drillingLevel.Asbestos = Global.Resources.StringDecoder.GetString(1261222976)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
            End If
            ' The asbestos list is refilled after either setting caption, even when the field was
            ' not written.
            FillAsbestosItems()
        End If

        ' Clearing runs only when ItemList does not show the excluded value. Afterwards the list
        ' is refilled and EnableCheckBox is reset, so the next setting click starts from the
        ' unchecked state.
        If CType(Sender, System.Windows.Forms.Button).Text = Global.[Shared].StringDecoder2.DecodeString(490694904) Then
            If ItemList.Text <> Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
                If _drillingLevel.Asbestos <> Global.Resources.StringDecoder3.GetString(1261222982) Then
                    _drillingLevel.Asbestos = Global.[Shared].StringDecoder3.DecodeString(490695052)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                FillAsbestosItems()
                EnableCheckBox.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two captions switch between two states, chosen by the FilterBox text. One state writes
    ''' Stirred and resets SampleTube, and the other writes SampleTube and resets Stirred, so the
    ''' two fields are always written as a pair.
    ''' </summary>
    Private Sub OnSampleButtonClick(ByVal Sender As Object)
        If CType(Sender, System.Windows.Forms.Button).Text = Global.Resources.StringDecoder2.Decode(1261223373) Or CType(Sender, System.Windows.Forms.Button).Text = Global.[Shared].StringDecoder3.DecodeString(490694805) Then
            ' The guard compares only Stirred, so SampleTube is rewritten only when Stirred
            ' differs from the value it is tested against.
            If FilterBox.Text = Global.Resources.StringDecoder2.Decode(1261223368) And Not (_drillingLevel.Stirred = Global.[Shared].StringDecoder3.DecodeString(490695055)) Then
                _drillingLevel.Stirred = Global.[Shared].StringDecoder2.DecodeString(490695054)
                _drillingLevel.SampleTube = Global.[Shared].StringDecryptor.DecodeString(1261223010)
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
            ' This guard tests SampleTube instead, keeping the two branches independent. If both
            ' FilterBox comparisons matched, the second branch would overwrite the first.
            If FilterBox.Text = Global.[Shared].StringDecoder3.DecodeString(490694685) And Not (_drillingLevel.SampleTube = Global.[Shared].StringDecoder.Decode(490695049)) Then
                _drillingLevel.Stirred = Global.[Shared].StringDecryptor.DecodeString(1261223010)
                _drillingLevel.SampleTube = Global.Resources.StringDecoder3.GetString(1261223134)
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
            ' The sample tube list is refilled for both captions, whether or not either branch
            ' wrote anything.
            FillSampleTubeItems()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as OnAsbestosButtonClick, but for the Sealed field. Two captions
    ''' set Sealed from EnableCheckBox, and a third caption clears it.
    ''' </summary>
    Private Sub OnSealedButtonClick(ByVal Sender As Object)
        If CType(Sender, System.Windows.Forms.Button).Text = Global.[Shared].StringDecoder3.DecodeString(490694670) Or CType(Sender, System.Windows.Forms.Button).Text = Global.[Shared].StringDecoder.Decode(490694678) Then
            ' Exactly one of the checked and unchecked branches runs per click, and each writes
            ' and marks the data as changed only when the stored value differs from the value it
            ' is compared with.
            If EnableCheckBox.Checked Then
                If _drillingLevel.Sealed <> Global.Resources.StringDecoder.GetString(1261222979) Then
                    _drillingLevel.Sealed = Global.[Shared].StringDecoder.Decode(490695049)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
            End If
            If Not EnableCheckBox.Checked Then
                If _drillingLevel.Sealed <> Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
                    _drillingLevel.Sealed = Global.Resources.StringDecoder2.Decode(1261222983)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
            End If
            FillSealedItems()
        End If

        ' The clearing path is skipped when ItemList shows the excluded value, the same way as the
        ' asbestos clearing path.
        If CType(Sender, System.Windows.Forms.Button).Text = Global.Resources.StringDecoder3.GetString(1261223385) Then
            If ItemList.Text <> Global.Resources.StringDecoder.GetString(1261222976) Then
                If _drillingLevel.Sealed <> Global.Resources.CharTable.Decrypt(1261222980) Then
                    _drillingLevel.Sealed = Global.[Shared].StringDecoder2.DecodeString(490695055)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                FillSealedItems()
                ' EnableCheckBox is reset after the list refill, so a following setting click
                ' takes the unchecked branch unless the user checks the box again.
                EnableCheckBox.Checked = False
            End If
        End If
    End Sub
End Class
End Namespace

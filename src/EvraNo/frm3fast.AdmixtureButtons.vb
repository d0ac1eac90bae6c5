Imports System.Windows.Forms
Imports [Shared]

Namespace EvraNo
Partial Public Class frm3fast
    Inherits System.Windows.Forms.Form

    'Displaying and changing of the 3 fast data field variables

#Region "Global"

#Region "Drilling"
    ''' <summary>
    ''' Applies a set or clear button to one soil admixture field of _drillingLevel, marks the data
    ''' unsaved when it writes a field, and always ends by refreshing the section lists so the
    ''' screen shows the stored values.
    ''' </summary>
    Private Sub OnDrillingButtonClick(ByVal sender As System.Object)

        ' Either of the two captions selects the set branch. FilterBox picks which admixture field
        ' is targeted, and SortBox supplies the value, which TranslateLayerName converts before it
        ' is stored.
        If DirectCast(sender, Button).Text = StringDecoder3.DecodeString(490694670) Or DirectCast(sender, Button).Text = StringDecoder.Decode(490694678) Then

            ' Each admixture has its own If, not an ElseIf, so the FilterBox text is tested
            ' against every admixture in turn. A field is written, and MarkDataChanged called,
            ' only when the translated SortBox value differs from what the field already holds, so
            ' clicking set twice with the same choice leaves the unsaved mark alone.
            If FilterBox.Text = StringDecoder3.DecodeString(490694878) And Not DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.NB_Mud Then
                _drillingLevel.NB_Mud = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
            ' TranslateLayerName is called twice per matching field, once to compare and once to
            ' assign, so both calls must return the same result for the same SortBox text.
            If FilterBox.Text = Global.Resources.StringDecoder.GetString(1261223212) And Not DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.NB_IronOre Then
                _drillingLevel.NB_IronOre = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = StringDecoder2.DecodeString(490694857) And Not DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.NB_Roots Then
                _drillingLevel.NB_Roots = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = Global.Resources.StringDecoder2.Decode(1261223204) And Not DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.NB_PlantsRemainder Then
                _drillingLevel.NB_PlantsRemainder = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = Global.Resources.StringDecoder3.GetString(1261223212) And Not DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.NB_Shells Then
                _drillingLevel.NB_Shells = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = StringDecoder.Decode(490694883) And Not DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.NB_Boulders Then
                _drillingLevel.NB_Boulders = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
            ' Shingle is handled here as an admixture amount. Its shape lives in the separate
            ' ShapeShingle field, which OnShapeButtonClick edits.
            If FilterBox.Text = Global.Resources.CharTable.Decrypt(1261223187) And Not DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.NB_Shingle Then
                _drillingLevel.NB_Shingle = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = StringDecryptor.DecodeString(1261223194) And Not DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.NB_Sand Then
                _drillingLevel.NB_Sand = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = StringDecoder3.DecodeString(490694872) And Not DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.NB_Loam Then
                _drillingLevel.NB_Loam = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = Global.Resources.StringDecoder.GetString(1261223215) And Not DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.NB_Clay Then
                _drillingLevel.NB_Clay = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
            If FilterBox.Text = StringDecoder2.DecodeString(490694856) And Not DrillingHelpers.TranslateLayerName(SortBox.Text) = _drillingLevel.NB_Peat Then
                _drillingLevel.NB_Peat = DrillingHelpers.TranslateLayerName(SortBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If

        End If

        ' The clear branch is separate from the set branch and works on the entry selected in
        ' ItemList rather than on FilterBox and SortBox.
        If DirectCast(sender, Button).Text = StringDecoder3.DecodeString(490694810) Then
            ' Nothing is cleared when ItemList already shows the same value that clearing writes
            ' into a field.
            If ItemList.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Then

                ' The last three characters of the selected entry are dropped before it is
                ' compared with each admixture name. For example, a 10-character entry is compared
                ' by its first 7 characters. An entry shorter than three characters gives Mid a
                ' negative length, which it rejects with an exception.
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = StringDecoder3.DecodeString(490694878) Then
                    ' Unlike the set branch, there is no check against the field's current value
                    ' here. A matching entry writes the cleared value and calls MarkDataChanged on
                    ' every click.
                    _drillingLevel.NB_Mud = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = StringDecoder3.DecodeString(490694665) Then
                    _drillingLevel.NB_IronOre = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = StringDecoder3.DecodeString(490694664) Then
                    _drillingLevel.NB_Roots = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = StringDecoder3.DecodeString(490694667) Then
                    _drillingLevel.NB_PlantsRemainder = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = StringDecoder3.DecodeString(490694666) Then
                    _drillingLevel.NB_Shells = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = StringDecoder3.DecodeString(490694661) Then
                    _drillingLevel.NB_Boulders = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = StringDecoder3.DecodeString(490694954) Then
                    _drillingLevel.NB_Shingle = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = StringDecoder3.DecodeString(490694660) Then
                    _drillingLevel.NB_Sand = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = StringDecoder3.DecodeString(490694872) Then
                    _drillingLevel.NB_Loam = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = StringDecoder3.DecodeString(490694955) Then
                    _drillingLevel.NB_Clay = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
                If Mid(ItemList.Text, 1, Len(ItemList.Text) - 3) = StringDecoder3.DecodeString(490694663) Then
                    _drillingLevel.NB_Peat = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If

            End If
        End If

        ' This runs after both branches, and also when the caption matched neither branch, so the
        ' lists are rebuilt on every click.
        PopulateSectionLists()
    End Sub
#End Region

#Region "Shape"
    ''' <summary>
    ''' Sets or clears the shingle shape of _drillingLevel from the clicked button's caption, then
    ''' refreshes the shape items. It follows the same rule as the admixture buttons: the data is
    ''' marked unsaved only when the stored value changes.
    ''' </summary>
    Private Sub OnShapeButtonClick(ByVal sender As System.Object)

        ' Either of the two captions sets the shape from CategoryBox, translated by
        ' TranslateLevelName.
        If DirectCast(sender, Button).Text = StringDecoder.Decode(490694889) Or DirectCast(sender, Button).Text = StringDecoder2.DecodeString(490694882) Then
            ' The comparison and the assignment each call TranslateLevelName, so the value
            ' compared and the value stored come from the same CategoryBox text.
            If _drillingLevel.ShapeShingle <> DrillingHelpers.TranslateLevelName(CategoryBox.Text) Then
                _drillingLevel.ShapeShingle = DrillingHelpers.TranslateLevelName(CategoryBox.Text)
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        ' This caption clears the shape. The field is written and marked changed only when it
        ' differs from the checked value.
        If DirectCast(sender, Button).Text = Global.Resources.StringDecoder.GetString(1261223194) Then
            If _drillingLevel.ShapeShingle <> Global.Resources.CharTable.Decrypt(1261222980) Then
                _drillingLevel.ShapeShingle = StringDecoder2.DecodeString(490695055)
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        ' This runs after either branch, and also when no caption matched, so the shape items
        ' always reflect ShapeShingle after a click.
        FillShapeShingleItems()

    End Sub
#End Region

#End Region

End Class
End Namespace

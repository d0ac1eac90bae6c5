Imports [Shared]

Namespace EvraNo
Partial Public Class SmartFieldForm6
    Inherits Form

    ''' <summary>
    ''' Brings the batch form's mixed-in addition list in line with the screen in four phases. First
    ''' it deletes entries 3 to 7 whose selector combo is back at its fixed value. Then it makes
    ''' sure entries 1 and 2 exist with a fixed name. Next it creates or updates entries 3 to 7 from
    ''' their combos, toggle buttons and text boxes. Finally it renumbers the list.
    ''' </summary>
    Private Sub ApplyMixedInAdditions()
        ' The list can be Nothing, for example after ClearMixedInAdditions, so the delete pass and
        ' the final renumbering both skip it in that case.
        If _batchForm.MixedInAdditions IsNot Nothing Then
            ' Slots 3 to 7 each have a selector combo; when a combo shows its fixed "no selection"
            ' value, the entry with that ID is removed and the data is flagged as changed.
            For Each chg As B2B6DataProjectSIKB1000BatchFormMixedInAddition In _batchForm.MixedInAdditions
                ' And evaluates both sides, so the combo text is read for every entry, even when
                ' the ID does not match.
                If chg.ID = 3 And GetFirstComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) Then
                    _batchForm.DeleteBijmenging(chg, True)
                    DrillingHelpers.MarkDataChanged()
                End If

                If chg.ID = 4 And GetSecondComboBox.Text = Global.Resources.StringDecoder.GetString(1261222976) Then
                    _batchForm.DeleteBijmenging(chg, True)
                    DrillingHelpers.MarkDataChanged()
                End If

                If chg.ID = 5 And FirstComboBox.Text = Global.Resources.CharTable.Decrypt(1261222980) Then
                    _batchForm.DeleteBijmenging(chg, True)
                    DrillingHelpers.MarkDataChanged()
                End If

                If chg.ID = 6 And SecondComboBox.Text = Global.Resources.StringDecoder2.Decode(1261222983) Then
                    _batchForm.DeleteBijmenging(chg, True)
                    DrillingHelpers.MarkDataChanged()
                End If

                If chg.ID = 7 And ThirdComboBox.Text = StringDecoder3.DecodeString(490695052) Then
                    _batchForm.DeleteBijmenging(chg, True)
                    DrillingHelpers.MarkDataChanged()
                End If

            Next
        End If

        ' Entries 1 and 2 are always present after this method; unlike slots 3 to 7, they do not
        ' depend on a combo and get a fixed name only when first created.
        If Not DrillingHelpers.HasMixedInAddition(1, _batchForm) Then
            Dim nwe As New B2B6DataProjectSIKB1000BatchFormMixedInAddition
            nwe.ID = 1
            nwe.MixedInAdditionName = Global.Resources.StringDecoder.GetString(1261223537)
            _batchForm.AddBijmenging(nwe, True)
        End If

        ' Entry 1's limit and percentage are rewritten only when either its value box or its
        ' second text box differs from its fixed value; if both still hold it, the entry keeps
        ' whatever it had.
        If GetFirstTextBox.Text <> StringDecoder2.DecodeString(490695055) Or TenthTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then
            ' Entry 1 is guaranteed to exist by the add step just above, so this lookup has
            ' something to return.
            _mixedInAdditionForm = DrillingHelpers.FindMixedInAdditionById(1, _batchForm)

            ' The toggle button's caption picks one of two fixed lower-limit values: one when the
            ' caption equals the compared value, the other in every other case.
            Dim lowerLimit As String = If(KdPercBijmenging1Button.Text = StringDecoder2.DecodeString(490695594), Global.Resources.StringDecoder2.Decode(1261222982), StringDecoder3.DecodeString(490695623))
            ' Every field below is written only when it differs, so MarkDataChanged fires only on
            ' a real change and re-running this method with unchanged input leaves the changed
            ' flag alone.
            If _mixedInAdditionForm.LowerLimit <> lowerLimit Then
                _mixedInAdditionForm.LowerLimit = lowerLimit
                DrillingHelpers.MarkDataChanged()
            End If

            ' The stored percentage joins four parts: a fixed leading part, the value box parsed
            ' to a Double and turned back to text, the second text box as typed, and a fixed
            ' trailing part. CStr formats the Double in the current culture, so a parsed 5 becomes
            ' "5" with no decimals.
            Dim percentage As String = DrillingHelpers.JoinParts(Global.Resources.StringDecoder.GetString(1261222976), CStr(DrillingHelpers.ParseDoubleSafe(GetFirstTextBox.Text)), TenthTextBox.Text, StringDecoder2.DecodeString(490695055))
            If _mixedInAdditionForm.Percentage <> percentage Then
                _mixedInAdditionForm.Percentage = percentage
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        ' Same as entry 1: entry 2 is created with a fixed name if missing, and its name is never
        ' changed afterwards.
        If Not DrillingHelpers.HasMixedInAddition(2, _batchForm) Then
            Dim nwe1 As New B2B6DataProjectSIKB1000BatchFormMixedInAddition
            nwe1.ID = 2
            nwe1.MixedInAdditionName = StringDecoder.Decode(490695640)
            _batchForm.AddBijmenging(nwe1, True)
        End If

        ' Same gate as entry 1, with this slot's value box and its Perc2 text box.
        If GetSecondTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Or Perc2TextBox.Text <> StringDecryptor.DecodeString(1261222979) Then
            _mixedInAdditionForm = DrillingHelpers.FindMixedInAdditionById(2, _batchForm)

            Dim lowerLimit As String = If(KdPercBijmenging2Button.Text = Global.Resources.StringDecoder2.Decode(1261223430), Global.Resources.StringDecoder3.GetString(1261223134), Global.Resources.StringDecoder.GetString(1261223029))
            If _mixedInAdditionForm.LowerLimit <> lowerLimit Then
                _mixedInAdditionForm.LowerLimit = lowerLimit
                DrillingHelpers.MarkDataChanged()
            End If

            Dim percentage As String = DrillingHelpers.JoinParts(Global.Resources.StringDecoder.GetString(1261222976), CStr(DrillingHelpers.ParseDoubleSafe(GetSecondTextBox.Text)), Perc2TextBox.Text, StringDecoder2.DecodeString(490695055))
            If _mixedInAdditionForm.Percentage <> percentage Then
                _mixedInAdditionForm.Percentage = percentage
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        ' For slots 3 to 7 the combo decides everything: only a combo that differs from its fixed
        ' value creates or updates the entry. Deleting entries whose combo is back at that value
        ' is done earlier, in the first loop.
        If GetFirstComboBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Then
            ' The new entry gets only its ID here; its name, limit and percentage are filled in by
            ' the steps that follow, in the same pass.
            If Not DrillingHelpers.HasMixedInAddition(3, _batchForm) Then
                Dim nwe2 As New B2B6DataProjectSIKB1000BatchFormMixedInAddition
                nwe2.ID = 3
                _batchForm.AddBijmenging(nwe2, True)
            End If

            _mixedInAdditionForm = DrillingHelpers.FindMixedInAdditionById(3, _batchForm)
            ' The entry's name follows the combo text, so choosing another item in the combo
            ' renames the existing entry rather than adding a second one.
            If _mixedInAdditionForm.MixedInAdditionName <> GetFirstComboBox.Text Then
                _mixedInAdditionForm.MixedInAdditionName = GetFirstComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' Same caption-driven choice between two fixed lower limits as for entry 1, using this
            ' slot's own button and values.
            Dim lowerLimit As String = If(KdPercBijmenging3Button.Text = Global.Resources.StringDecoder3.GetString(1261223537), StringDecoder.Decode(490695049), StringDecoder2.DecodeString(490694881))
            If _mixedInAdditionForm.LowerLimit <> lowerLimit Then
                _mixedInAdditionForm.LowerLimit = lowerLimit
                DrillingHelpers.MarkDataChanged()
            End If

            ' Built the same way as entry 1's percentage, but this slot uses a different fixed
            ' leading and trailing part.
            Dim percentage As String = DrillingHelpers.JoinParts(StringDecoder2.DecodeString(490695055), CStr(DrillingHelpers.ParseDoubleSafe(GetThirdTextBox.Text)), Perc3TextBox.Text, Global.Resources.StringDecoder2.Decode(1261222983))
            If _mixedInAdditionForm.Percentage <> percentage Then
                _mixedInAdditionForm.Percentage = percentage
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        ' Slot 4 repeats slot 3's steps, driven by its own combo, button and text boxes.
        If GetSecondComboBox.Text <> StringDecoder.Decode(490695054) Then
            If Not DrillingHelpers.HasMixedInAddition(4, _batchForm) Then
                Dim nwe3 As New B2B6DataProjectSIKB1000BatchFormMixedInAddition
                nwe3.ID = 4
                _batchForm.AddBijmenging(nwe3, True)
            End If

            _mixedInAdditionForm = DrillingHelpers.FindMixedInAdditionById(4, _batchForm)
            If _mixedInAdditionForm.MixedInAdditionName <> GetSecondComboBox.Text Then
                _mixedInAdditionForm.MixedInAdditionName = GetSecondComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            Dim lowerLimit As String = If(KdPercBijmenging4Button.Text = StringDecoder.Decode(490695641), Global.Resources.CharTable.Decrypt(1261223130), Global.Resources.StringDecoder2.Decode(1261223216))
            If _mixedInAdditionForm.LowerLimit <> lowerLimit Then
                _mixedInAdditionForm.LowerLimit = lowerLimit
                DrillingHelpers.MarkDataChanged()
            End If

            Dim percentage As String = DrillingHelpers.JoinParts(Global.Resources.StringDecoder2.Decode(1261222983), CStr(DrillingHelpers.ParseDoubleSafe(GetFourthTextBox.Text)), Perc4TextBox.Text, Global.Resources.StringDecoder3.GetString(1261222982))
            If _mixedInAdditionForm.Percentage <> percentage Then
                _mixedInAdditionForm.Percentage = percentage
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        ' Slot 5 repeats the same steps; its value comes from FourthTextBox.
        If FirstComboBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then
            If Not DrillingHelpers.HasMixedInAddition(5, _batchForm) Then
                Dim nwe4 As New B2B6DataProjectSIKB1000BatchFormMixedInAddition
                nwe4.ID = 5
                _batchForm.AddBijmenging(nwe4, True)
            End If

            _mixedInAdditionForm = DrillingHelpers.FindMixedInAdditionById(5, _batchForm)
            If _mixedInAdditionForm.MixedInAdditionName <> FirstComboBox.Text Then
                _mixedInAdditionForm.MixedInAdditionName = FirstComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            Dim lowerLimit As String = If(KdPercBijmenging5Button.Text = Global.Resources.CharTable.Decrypt(1261223425), StringDecryptor.DecodeString(1261222982), Global.Resources.StringDecoder3.GetString(1261223378))
            If _mixedInAdditionForm.LowerLimit <> lowerLimit Then
                _mixedInAdditionForm.LowerLimit = lowerLimit
                DrillingHelpers.MarkDataChanged()
            End If

            Dim percentage As String = DrillingHelpers.JoinParts(Global.Resources.StringDecoder3.GetString(1261222982), CStr(DrillingHelpers.ParseDoubleSafe(FourthTextBox.Text)), Perc5TextBox.Text, StringDecoder.Decode(490695054))
            If _mixedInAdditionForm.Percentage <> percentage Then
                _mixedInAdditionForm.Percentage = percentage
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        ' Slot 6 repeats the same steps; its value comes from SixthTextBox.
        If SecondComboBox.Text <> StringDecryptor.DecodeString(1261222979) Then
            If Not DrillingHelpers.HasMixedInAddition(6, _batchForm) Then
                Dim nwe5 As New B2B6DataProjectSIKB1000BatchFormMixedInAddition
                nwe5.ID = 6
                _batchForm.AddBijmenging(nwe5, True)
            End If

            _mixedInAdditionForm = DrillingHelpers.FindMixedInAdditionById(6, _batchForm)
            If _mixedInAdditionForm.MixedInAdditionName <> SecondComboBox.Text Then
                _mixedInAdditionForm.MixedInAdditionName = SecondComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            Dim lowerLimit As String = If(KdPercBijmenging6Button.Text = StringDecryptor.DecodeString(1261223513), StringDecoder3.DecodeString(490695055), StringDecoder.Decode(490694809))
            If _mixedInAdditionForm.LowerLimit <> lowerLimit Then
                _mixedInAdditionForm.LowerLimit = lowerLimit
                DrillingHelpers.MarkDataChanged()
            End If

            Dim percentage As String = DrillingHelpers.JoinParts(StringDecoder.Decode(490695054), CStr(DrillingHelpers.ParseDoubleSafe(SixthTextBox.Text)), Perc6TextBox.Text, Global.Resources.CharTable.Decrypt(1261222980))
            If _mixedInAdditionForm.Percentage <> percentage Then
                _mixedInAdditionForm.Percentage = percentage
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        ' Slot 7 repeats the same steps; its value comes from NinthTextBox and EleventhTextBox.
        If ThirdComboBox.Text <> StringDecoder3.DecodeString(490695052) Then
            If Not DrillingHelpers.HasMixedInAddition(7, _batchForm) Then
                Dim nwe6 As New B2B6DataProjectSIKB1000BatchFormMixedInAddition
                nwe6.ID = 7
                _batchForm.AddBijmenging(nwe6, True)
            End If

            _mixedInAdditionForm = DrillingHelpers.FindMixedInAdditionById(7, _batchForm)
            If _mixedInAdditionForm.MixedInAdditionName <> ThirdComboBox.Text Then
                _mixedInAdditionForm.MixedInAdditionName = ThirdComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            Dim lowerLimit As String = If(KdPercBijmenging7Button.Text = StringDecoder3.DecodeString(490695620), Global.Resources.StringDecoder.GetString(1261222979), Global.Resources.CharTable.Decrypt(1261223424))
            If _mixedInAdditionForm.LowerLimit <> lowerLimit Then
                _mixedInAdditionForm.LowerLimit = lowerLimit
                DrillingHelpers.MarkDataChanged()
            End If

            Dim percentage As String = DrillingHelpers.JoinParts(Global.Resources.CharTable.Decrypt(1261222980), CStr(DrillingHelpers.ParseDoubleSafe(NinthTextBox.Text)), EleventhTextBox.Text, StringDecryptor.DecodeString(1261222979))
            If _mixedInAdditionForm.Percentage <> percentage Then
                _mixedInAdditionForm.Percentage = percentage
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        ' Renumbers the entries 1, 2, 3… in list order, so no ID gaps remain after deletions or
        ' additions. From here on an entry's ID equals its position in the list, and the ID checks
        ' above match entries by that number on the next call.
        Dim nextId As Integer = 1
        If _batchForm.MixedInAdditions IsNot Nothing Then
            For Each addition As B2B6DataProjectSIKB1000BatchFormMixedInAddition In _batchForm.MixedInAdditions
                addition.ID = nextId
                nextId += 1
            Next
        End If

    End Sub

    ''' <summary>
    ''' Drops the whole addition list, by setting it to Nothing, but only when AllAdditionsValid
    ''' returns True; otherwise the list is left as it is.
    ''' </summary>
    Private Sub ClearMixedInAdditions()
        If AllAdditionsValid() Then
            _batchForm.MixedInAdditions = Nothing
        End If
    End Sub

End Class
End Namespace

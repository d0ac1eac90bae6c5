Namespace EvraNo
    Partial Public Class SmartFieldForm3
        Inherits Form

        ''' <summary>
        ''' Copies the operator's on-screen choices into curDrillingLevel, but only when
        ''' ValidateSelection passes and the drilling is not edit-locked. The primary and secondary
        ''' colour sections each take the first matching checkbox branch, driven by _pendingCheckBox
        ''' and _lastCheckBox respectively. The colour intensities come from the background colours
        ''' of PrimaryIntensityButton and SecondaryIntensityButton, which are held in the _lookupThree and _lookupFour
        ''' fields. The smell, contamination and oil-pan flags all come from one array returned by
        ''' DrillingHelpers.CollectCheckedLabels, and the PID value and unit come from their text
        ''' boxes. Nearly every changed value triggers DrillingHelpers.MarkDataChanged, so callers
        ''' can detect unsaved edits.
        ''' </summary>
        Private Sub RefreshDrillingLevel()
            Dim aryTmp() As String
            ' Nothing is written when validation fails, so curDrillingLevel keeps whatever the
            ' previous call stored.
            If ValidateSelection() Then
                ' A matching edit lock makes the method leave before any field is touched, so a
                ' locked drilling is never marked as changed from this form.
                If curDrilling.HandheldEditLock = Global.Resources.StringDecoder.GetString(1261222979) Then
                    Exit Sub
                End If

                ' When PrimaryIntensityButton is hidden, the primary colour is forced to a fixed value
                ' without calling MarkDataChanged, so this reset alone never flags the record.
                ' Otherwise the ElseIf chain stops at the first checked box whose name matches
                ' _pendingCheckBox and whose target differs from the stored colour.
                If Not PrimaryIntensityButton.Visible Then
                    curDrillingLevel.PrimaryColour = Global.[Shared].StringDecoder3.DecodeString(490695052)
                ElseIf CheckBox14.Checked And _pendingCheckBox.Name = Global.Resources.StringDecoder3.GetString(1261223060) And curDrillingLevel.PrimaryColour <> Global.Resources.CharTable.Decrypt(1261223068) Then
                    curDrillingLevel.PrimaryColour = Global.[Shared].StringDecoder3.DecodeString(490694962)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf CheckBox09.Checked And _pendingCheckBox.Name = Global.Resources.StringDecoder.GetString(1261223084) And curDrillingLevel.PrimaryColour <> Global.Resources.StringDecoder2.Decode(1261223079) Then
                    curDrillingLevel.PrimaryColour = Global.[Shared].StringDecoder.Decode(490695025)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf CheckBox04.Checked And _pendingCheckBox.Name = Global.Resources.CharTable.Decrypt(1261223071) And curDrillingLevel.PrimaryColour <> Global.[Shared].StringDecoder3.DecodeString(490694989) Then
                    curDrillingLevel.PrimaryColour = Global.[Shared].StringDecoder2.DecodeString(490694982)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf ThirtyFifthCheckBox.Checked And _pendingCheckBox.Name = Global.Resources.StringDecoder2.Decode(1261223057) And curDrillingLevel.PrimaryColour <> Global.[Shared].StringDecoder.Decode(490695024) Then
                    curDrillingLevel.PrimaryColour = Global.[Shared].StringDecryptor.DecodeString(1261223084)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf ThirtiethCheckBox.Checked And _pendingCheckBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694988) And curDrillingLevel.PrimaryColour <> Global.[Shared].StringDecoder2.DecodeString(490694977) Then
                    curDrillingLevel.PrimaryColour = Global.Resources.StringDecoder3.GetString(1261223063)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf TwentyFifthCheckBox.Checked And _pendingCheckBox.Name = Global.[Shared].StringDecoder.Decode(490695027) And curDrillingLevel.PrimaryColour <> Global.[Shared].StringDecryptor.DecodeString(1261223087) Then
                    curDrillingLevel.PrimaryColour = Global.Resources.StringDecoder.GetString(1261223087)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf TwentiethCheckBox.Checked And _pendingCheckBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694976) And curDrillingLevel.PrimaryColour <> Global.Resources.StringDecoder3.GetString(1261223062) Then
                    curDrillingLevel.PrimaryColour = Global.Resources.CharTable.Decrypt(1261223070)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf FifteenthCheckBox.Checked And _pendingCheckBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223086) And curDrillingLevel.PrimaryColour <> Global.Resources.StringDecoder.GetString(1261223086) Then
                    curDrillingLevel.PrimaryColour = Global.Resources.StringDecoder2.Decode(1261223072)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf TenthCheckBox.Checked And _pendingCheckBox.Name = Global.Resources.StringDecoder3.GetString(1261223057) And curDrillingLevel.PrimaryColour <> Global.Resources.CharTable.Decrypt(1261223065) Then
                    curDrillingLevel.PrimaryColour = Global.[Shared].StringDecoder3.DecodeString(490694991)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf NinthCheckBox.Checked And _pendingCheckBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694989) And curDrillingLevel.PrimaryColour <> Global.Resources.StringDecoder3.GetString(1261223056) Then
                    curDrillingLevel.PrimaryColour = Global.Resources.CharTable.Decrypt(1261223064)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If

                ' The secondary colour mirrors the primary chain but is keyed on _lastCheckBox.
                ' Each branch also requires the primary colour to differ from a given value. A
                ' hidden SecondaryIntensityButton resets the colour without marking data as changed.
                If Not SecondaryIntensityButton.Visible Then
                    curDrillingLevel.SecundairyColour = Global.[Shared].StringDecoder3.DecodeString(490695052)
                ElseIf CheckBox14.Checked And _lastCheckBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694991) And curDrillingLevel.PrimaryColour <> Global.Resources.StringDecoder3.GetString(1261223059) And curDrillingLevel.SecundairyColour <> Global.[Shared].StringDecoder.Decode(490695026) Then
                    curDrillingLevel.SecundairyColour = Global.[Shared].StringDecryptor.DecodeString(1261223079)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf CheckBox09.Checked And _lastCheckBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694990) And curDrillingLevel.PrimaryColour <> Global.[Shared].StringDecoder2.DecodeString(490694979) And curDrillingLevel.SecundairyColour <> Global.Resources.StringDecoder2.Decode(1261223079) Then
                    curDrillingLevel.SecundairyColour = Global.[Shared].StringDecoder.Decode(490695025)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf CheckBox04.Checked And _lastCheckBox.Name = Global.Resources.CharTable.Decrypt(1261223071) And curDrillingLevel.PrimaryColour <> Global.[Shared].StringDecoder3.DecodeString(490694989) And curDrillingLevel.SecundairyColour <> Global.Resources.StringDecoder.GetString(1261223081) Then
                    curDrillingLevel.SecundairyColour = Global.Resources.StringDecoder2.Decode(1261223074)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf ThirtyFifthCheckBox.Checked And _lastCheckBox.Name = Global.Resources.StringDecoder3.GetString(1261223058) And curDrillingLevel.PrimaryColour <> Global.Resources.CharTable.Decrypt(1261223067) And curDrillingLevel.SecundairyColour <> Global.[Shared].StringDecryptor.DecodeString(1261223084) Then
                    curDrillingLevel.SecundairyColour = Global.Resources.StringDecoder.GetString(1261223080)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf ThirtiethCheckBox.Checked And _lastCheckBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694978) And curDrillingLevel.PrimaryColour <> Global.Resources.StringDecoder3.GetString(1261223063) And curDrillingLevel.SecundairyColour <> Global.[Shared].StringDecoder.Decode(490694797) Then
                    curDrillingLevel.SecundairyColour = Global.[Shared].StringDecryptor.DecodeString(1261223073)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf TwentyFifthCheckBox.Checked And _lastCheckBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694985) And curDrillingLevel.PrimaryColour <> Global.[Shared].StringDecoder2.DecodeString(490695005) And curDrillingLevel.SecundairyColour <> Global.Resources.StringDecoder2.Decode(1261223073) Then
                    curDrillingLevel.SecundairyColour = Global.[Shared].StringDecoder.Decode(490694796)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf TwentiethCheckBox.Checked And _lastCheckBox.Name = Global.Resources.CharTable.Decrypt(1261223066) And curDrillingLevel.PrimaryColour <> Global.[Shared].StringDecoder3.DecodeString(490694984) And curDrillingLevel.SecundairyColour <> Global.Resources.StringDecoder.GetString(1261223083) Then
                    curDrillingLevel.SecundairyColour = Global.Resources.StringDecoder2.Decode(1261223085)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf FifteenthCheckBox.Checked And _lastCheckBox.Name = Global.Resources.StringDecoder3.GetString(1261223069) And curDrillingLevel.PrimaryColour <> Global.Resources.CharTable.Decrypt(1261223077) And curDrillingLevel.SecundairyColour <> Global.[Shared].StringDecryptor.DecodeString(1261223081) Then
                    curDrillingLevel.SecundairyColour = Global.Resources.StringDecoder.GetString(1261223086)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf TenthCheckBox.Checked And _lastCheckBox.Name = Global.[Shared].StringDecoder2.DecodeString(490695004) And curDrillingLevel.PrimaryColour <> Global.Resources.StringDecoder3.GetString(1261223068) And curDrillingLevel.SecundairyColour <> Global.[Shared].StringDecoder.Decode(490694799) Then
                    curDrillingLevel.SecundairyColour = Global.[Shared].StringDecryptor.DecodeString(1261223075)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                ElseIf NinthCheckBox.Checked And _lastCheckBox.Name = Global.Resources.StringDecoder.GetString(1261223082) And curDrillingLevel.PrimaryColour <> Global.Resources.StringDecoder2.Decode(1261223075) And curDrillingLevel.SecundairyColour <> Global.Resources.StringDecoder3.GetString(1261223056) Then
                    curDrillingLevel.SecundairyColour = Global.Resources.CharTable.Decrypt(1261223064)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If

                ' Only Black, White and WhiteSmoke map to an intensity. If the button is hidden or
                ' has any other background colour, _lookupThree keeps the value from an earlier
                ' call, because it is a field and not a local.
                If PrimaryIntensityButton.Visible And PrimaryIntensityButton.BackColor = Color.Black Then
                    _lookupThree = Global.[Shared].StringDecoder3.DecodeString(490694987)
                End If
                If PrimaryIntensityButton.Visible And PrimaryIntensityButton.BackColor = Color.White Then
                    _lookupThree = Global.Resources.CharTable.Decrypt(1261222980)
                End If
                If PrimaryIntensityButton.Visible And PrimaryIntensityButton.BackColor = Color.WhiteSmoke Then
                    _lookupThree = Global.Resources.StringDecoder3.GetString(1261223071)
                End If
                ' Unlike the colour and flag fields, an intensity change does not call
                ' MarkDataChanged, so the changed state stays as it was.
                If curDrillingLevel.PrimaryColourIntensity <> _lookupThree Then
                    curDrillingLevel.PrimaryColourIntensity = _lookupThree
                End If

                ' The same three-colour mapping is used for the secondary intensity. With
                ' SecondaryIntensityButton hidden, _lookupFour carries over from the previous refresh.
                If SecondaryIntensityButton.Visible And SecondaryIntensityButton.BackColor = Color.Black Then
                    _lookupFour = Global.Resources.CharTable.Decrypt(1261223076)
                End If
                If SecondaryIntensityButton.Visible And SecondaryIntensityButton.BackColor = Color.White Then
                    _lookupFour = Global.Resources.StringDecoder3.GetString(1261222982)
                End If
                If SecondaryIntensityButton.Visible And SecondaryIntensityButton.BackColor = Color.WhiteSmoke Then
                    _lookupFour = Global.[Shared].StringDecoder2.DecodeString(490694983)
                End If
                ' As with the primary intensity, this assignment leaves the changed state
                ' untouched.
                If curDrillingLevel.SecundairyColourIntensity <> _lookupFour Then
                    curDrillingLevel.SecundairyColourIntensity = _lookupFour
                End If

                ReDim aryTmp(11)
                ' The returned array is read at indexes 1 through 11, so it must have at least
                ' twelve elements, otherwise the reads below throw IndexOutOfRangeException. Index
                ' 0 is not used here.
                aryTmp = Global.[Shared].DrillingHelpers.CollectCheckedLabels(_allBoxes, 11, 4)
                ' Each of the following flags is compared before it is assigned, so
                ' MarkDataChanged fires only for values that actually differ. For example, if only
                ' Diesel changes, just that one block calls it.
                If curDrillingLevel.Ammonia <> aryTmp(1) Then
                    curDrillingLevel.Ammonia = aryTmp(1)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                If curDrillingLevel.Petrol <> aryTmp(2) Then
                    curDrillingLevel.Petrol = aryTmp(2)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                If curDrillingLevel.Diesel <> aryTmp(3) Then
                    curDrillingLevel.Diesel = aryTmp(3)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                If curDrillingLevel.Oil <> aryTmp(4) Then
                    curDrillingLevel.Oil = aryTmp(4)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                If curDrillingLevel.Aromatics <> aryTmp(5) Then
                    curDrillingLevel.Aromatics = aryTmp(5)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                If curDrillingLevel.Creosote <> aryTmp(6) Then
                    curDrillingLevel.Creosote = aryTmp(6)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                If curDrillingLevel.Soap <> aryTmp(7) Then
                    curDrillingLevel.Soap = aryTmp(7)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                If curDrillingLevel.Solvent <> aryTmp(8) Then
                    curDrillingLevel.Solvent = aryTmp(8)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                If curDrillingLevel.H2S <> aryTmp(9) Then
                    curDrillingLevel.H2S = aryTmp(9)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If

                ' A non-Nothing entry at index 10 selects the branch that copies the free-text
                ' smell description. Otherwise both the text and the flag are reset.
                If aryTmp(10) IsNot Nothing Then
                    ' The free text is copied only when it differs from the stored text and is not
                    ' the given placeholder value. If the box still holds that value, the earlier
                    ' stored text is kept.
                    If curDrillingLevel.SmellDifferentText <> GeurTextBox.Text And GeurTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261223113) Then
                        curDrillingLevel.SmellDifferentText = GeurTextBox.Text
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If
                    ' The flag is updated after the text, but the two checks are independent;
                    ' either one alone can trigger MarkDataChanged.
                    If curDrillingLevel.SmellDifferent <> aryTmp(10) Then
                        curDrillingLevel.SmellDifferent = aryTmp(10)
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If
                Else
                    ' Each reset compares against one decoded value but assigns another, so the
                    ' condition can stay true on every call and keep flagging the record as
                    ' changed.
                    If curDrillingLevel.SmellDifferentText <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                        curDrillingLevel.SmellDifferentText = Global.[Shared].StringDecryptor.DecodeString(1261222979)
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If
                    If curDrillingLevel.SmellDifferent <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                        curDrillingLevel.SmellDifferent = Global.[Shared].StringDecryptor.DecodeString(1261222979)
                        Global.[Shared].DrillingHelpers.MarkDataChanged()
                    End If
                End If

                ' Oilpan first takes the collected value and is flagged as changed if it differs.
                If curDrillingLevel.Oilpan <> aryTmp(11) Then
                    curDrillingLevel.Oilpan = aryTmp(11)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                ' A checked OliepanGCheck then overwrites Oilpan with a fixed value and does not
                ' call MarkDataChanged, so this value always wins over the collected one.
                If OliepanGCheck.Checked Then
                    curDrillingLevel.Oilpan = Global.[Shared].StringDecoder3.DecodeString(490694986)
                End If

                ' PID and its unit are stored as the raw text box contents, without parsing or
                ' range checks.
                If curDrillingLevel.PID <> PidTextBox.Text Then
                    curDrillingLevel.PID = PidTextBox.Text
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                If curDrillingLevel.PIDUnit <> PidUnitTextBox.Text Then
                    curDrillingLevel.PIDUnit = PidUnitTextBox.Text
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                ' This runs after the unit was copied from PidUnitTextBox. When PID equals the
                ' given value, the stored unit is replaced even though the operator typed
                ' something else in the box.
                If curDrillingLevel.PID = Global.Resources.CharTable.Decrypt(1261222980) And curDrillingLevel.PIDUnit <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                    curDrillingLevel.PIDUnit = Global.[Shared].StringDecoder.Decode(490695054)
                    Global.[Shared].DrillingHelpers.MarkDataChanged()
                End If
                ' The remembered unit in SharedState comes from the text box, not from
                ' curDrillingLevel.PIDUnit. A unit reset by the previous step therefore does not
                ' change what is remembered. The given excluded value is never stored.
                If PidUnitTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976) Then
                    Global.[Shared].SharedState.strPIDLastUsedUnit = PidUnitTextBox.Text
                End If
            End If
        End Sub

    End Class
End Namespace

Imports [Shared]

Namespace EvraNo
    Partial Public Class MainForm3
        Inherits Form

        ''' <summary>
        ''' Returns True only when every check below passes or the user accepts every confirmation
        ''' prompt. Each block first tests blnOK, so the first rejection stops all later checks and
        ''' only one message is shown. When a check rejects plain input, it also moves focus to the
        ''' control to correct.
        ''' </summary>
        Private Function ValidateEntries() As Boolean

            ' Starts True and only ever goes to False; it is the single result returned at the
            ' end.
            Dim blnOK As Boolean
            Dim blnFound As Boolean
            Dim curProjectLevelList As B2B6DataProjectLevelList
            Dim curIndividualMeasuring As B2B6DataProjectLevelListIndividualMeasuring
            Dim iResult2 As Double
            Dim iResult3 As Double
            Dim blnFound2 As Boolean
            Dim curLevelListMeasuring As B2B6DataProjectLevelListIndividualMeasuring
            Dim iResult4 As Double

            blnOK = True
            ' Runs before any check, so every comparison below sees the panel's text boxes as this
            ' helper leaves them.
            DrillingHelpers.ResetEmptyTextBoxes(GetMainPanel)

            If blnOK = True Then
                ' Applies only while the unit combo box is hidden. The comment text is compared
                ' with a decoded constant, and a match rejects the entry.
                If GetCommentTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980) And GetUnitComboBox.Visible = False Then
                    MsgBox("Ungültige Eingabe!", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    GetCommentTextBox.Focus()
                    GetCommentTextBox.SelectAll()
                    blnOK = False
                End If
            End If

            If blnOK = True Then
                If GetCommentTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) And GetUnitComboBox.Visible = False Then
                    ' Still only with the unit combo hidden: any text other than the decoded
                    ' constant must be accepted by HasPositionName against the current _levelList,
                    ' or the entry is rejected.
                    If Not DrillingHelpers.HasPositionName(GetCommentTextBox.Text, _levelList) Then
                        MsgBox("Die Lotung darf nicht kleiner als 0 sein!" & GetCommentTextBox.Text & " ist kein gültiger Wert", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        GetCommentTextBox.Focus()
                        GetCommentTextBox.SelectAll()
                        blnOK = False
                    End If
                End If
            End If

            If blnOK = True Then
                ' The three duplicate and confirmation blocks below need both combo boxes visible
                ' and both holding a selection; otherwise they are skipped entirely.
                If GetResultComboBox.Visible = True And GetUnitComboBox.Visible = True And GetResultComboBox.SelectedIndex >= 0 And GetUnitComboBox.SelectedIndex >= 0 Then

                    'erstmal die entsprechenden Daten aus der Liste holen
                    blnFound = False
                    ' Searches every level list of the whole project, not just the current one,
                    ' for a measuring with the same drilling ID.
                    If Not curProject.LevelLists Is Nothing Then
                        For Each curProjectLevelList In curProject.LevelLists

                            If Not curProjectLevelList.IndividualMeasurings Is Nothing Then
                                For Each curIndividualMeasuring In curProjectLevelList.IndividualMeasurings
                                    ' Only result index 1 is searched here. For other indexes the
                                    ' loops still walk every item but never match.
                                    If GetResultComboBox.SelectedIndex = 1 Then

                                        ' Unit texts containing a degree sign are excluded from
                                        ' this search, so they never trigger this prompt.
                                        If Not GetUnitComboBox.Text.Contains("°") Then

                                            If CStr(DrillingHelpers.ParseLabCode(GetUnitComboBox.Text)) = curIndividualMeasuring.SIKB2000DrillingID Then

                                                ' The user is asked whether to keep a reading that
                                                ' already exists on another level list. The prompt
                                                ' names the unit text and that list's name.
                                                iResult2 = DrillingHelpers.CloseMessagePanel(Me, "Sie haben für Pegel " & GetUnitComboBox.Text & " auf der Pegelliste " & curProjectLevelList.LevelListName & [Shared].StringDecryptor.DecodeString(1261223768), [Shared].StringDecoder.Decode(490695156), SharedState.strDialogTitle)

                                                ' A return of 2 or 7 rejects the entry. Any other
                                                ' value lets validation continue to the next block.
                                                If iResult2 = MsgBoxResult.Cancel Or iResult2 = MsgBoxResult.No Then
                                                    'Eingabe verwerfen
                                                    blnOK = False
                                                End If
                                                ' Set whether or not the user accepted, so only the
                                                ' first matching measuring in the project is ever
                                                ' asked about.
                                                blnFound = True
                                                ' Exit For leaves only the innermost loop. The flag
                                                ' checks that follow carry the break out through the
                                                ' outer loops.
                                                Exit For

                                            End If

                                        End If

                                    End If
                                    ' Propagates the break from the inner measuring loop. Without
                                    ' it, the next measuring would be examined after a match.
                                    If blnFound = True Then Exit For
                                Next
                            End If
                            ' Propagates the break out of the level-list loop, so no further list
                            ' is prompted once one match was handled.
                            If blnFound = True Then Exit For

                        Next
                    End If

                End If
            End If

            If blnOK = True Then
                If GetResultComboBox.Visible = True And GetUnitComboBox.Visible = True And GetResultComboBox.SelectedIndex >= 0 And GetUnitComboBox.SelectedIndex >= 0 Then
                    ' For index 1, a second confirmation is asked whenever the unit text lacks a
                    ' decoded marker. It is independent of any earlier match.
                    If GetResultComboBox.SelectedIndex = 1 Then
                        If Not GetUnitComboBox.Text.Contains([Shared].StringDecoder.Decode(490695379)) Then
                            iResult3 = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.CharTable.Decrypt(1261223797), [Shared].StringDecryptor.DecodeString(1261223017), SharedState.strDialogTitle)
                            ' Same rule as above: 2 or 7 rejects, anything else continues.
                            If iResult3 = MsgBoxResult.Cancel Or iResult3 = MsgBoxResult.No Then
                                blnOK = False
                            End If
                        End If
                    End If
                End If
            End If

            If blnOK = True Then
                If GetResultComboBox.Visible = True And GetUnitComboBox.Visible = True And GetResultComboBox.SelectedIndex >= 0 And GetUnitComboBox.SelectedIndex >= 0 Then
                    ' Looks for a duplicate only inside the current level list. The fields that
                    ' must match depend on the selected result index.
                    If Not _levelList.IndividualMeasurings Is Nothing Then
                        blnFound2 = False
                        For Each curLevelListMeasuring In _levelList.IndividualMeasurings
                            ' Index 0 is a match when the parsed lab code equals the individual
                            ' sample ID.
                            If GetResultComboBox.SelectedIndex = 0 Then
                                If CStr(DrillingHelpers.ParseLabCode(GetUnitComboBox.Text)) = curLevelListMeasuring.IndividualSampleID Then
                                    blnFound2 = True
                                    Exit For
                                End If
                            End If
                            ' Index 1 requires the unit text to contain a decoded marker, plus
                            ' matches on both the parsed lab code (drilling ID) and the parsed
                            ' token (gauge tube ID). For example, the same drilling with a
                            ' different gauge tube is not a duplicate.
                            If GetResultComboBox.SelectedIndex = 1 Then
                                If GetUnitComboBox.Text.Contains([Shared].StringDecryptor.DecodeString(1261223771)) Then
                                    If CStr(DrillingHelpers.ParseLabCode(GetUnitComboBox.Text)) = curLevelListMeasuring.SIKB2000DrillingID Then
                                        If CStr(ParseToken(GetUnitComboBox.Text)) = curLevelListMeasuring.SIKB2000DrillingGaugeTubeID Then
                                            blnFound2 = True
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                            ' Index 2 is a match only when both the traverse profile ID and the
                            ' bank parsed from the unit text agree.
                            If GetResultComboBox.SelectedIndex = 2 Then
                                If CStr(DrillingHelpers.ParseLabCode(GetUnitComboBox.Text)) = curLevelListMeasuring.WaterBottomTraverseProfileID Then
                                    If CStr(DrillingHelpers.GetCodeType(GetUnitComboBox.Text)) = curLevelListMeasuring.WaterBottomTraverseProfileBank Then
                                        blnFound2 = True
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                        ' One prompt follows, with the unit text embedded, however many items
                        ' matched, because the loop stops at the first match.
                        If blnFound2 = True Then
                            iResult4 = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder3.GetString(1261223780) & GetUnitComboBox.Text & Global.Resources.StringDecoder3.GetString(1261223783), Global.Resources.CharTable.Decrypt(1261223143), SharedState.strDialogTitle)
                            If iResult4 = MsgBoxResult.Cancel Or iResult4 = MsgBoxResult.No Then
                                blnOK = False
                            End If
                        End If
                    End If
                End If
            End If

            If blnOK = True Then
                ' At least one of the three check boxes must be ticked. If none is, focus goes to
                ' the side sight check box.
                If Not GetBacksightCheckBox.Checked And Not GetSideSightCheckBox.Checked And Not GetForesightCheckBox.Checked Then
                    MsgBox([Shared].StringDecryptor.DecodeString(1261223770), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    GetSideSightCheckBox.Focus()
                    blnOK = False
                End If
            End If

            ' The north direction checks run only while this box is checked. The angle
            ' checks further down always run.
            If GetBacksightCheckBox.Checked Then

                If blnOK = True Then
                    ' The check is skipped only when both boxes equal their decoded constants. The
                    ' limit applied (360 here, 400 below) depends on which decoded constant
                    ' strGradenGons matches.
                    If GetNorthUpTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Or GetNorthUpDecTextBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
                        If SharedState.strGradenGons = Global.Resources.CharTable.Decrypt(1261223785) Then
                            If GetNorthUpTextBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
                                ' JoinParts combines the north direction texts with decoded parts,
                                ' and CDbl turns the result into the angle. For example, if it
                                ' yields 361, the entry is rejected.
                                If CDbl(DrillingHelpers.JoinParts([Shared].StringDecryptor.DecodeString(1261222979), GetNorthUpTextBox.Text, GetNorthUpDecTextBox.Text, Global.Resources.CharTable.Decrypt(1261223588))) > 360 Then
                                    MsgBox([Shared].StringDecryptor.DecodeString(1261223781), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                                    ' Focus goes to the north box when it alone exceeds 360. If the
                                    ' north is exactly 360, it goes to the decimals box when that box
                                    ' differs from a decoded constant. Otherwise no focus moves,
                                    ' but the entry is still rejected.
                                    If CDbl(GetNorthUpTextBox.Text) > 360 Then
                                        GetNorthUpTextBox.Focus()
                                        GetNorthUpTextBox.SelectAll()
                                    ElseIf CDbl(GetNorthUpTextBox.Text) = 360 And GetNorthUpDecTextBox.Text <> [Shared].StringDecoder.Decode(490695054) Then
                                        GetNorthUpDecTextBox.Focus()
                                        GetNorthUpDecTextBox.SelectAll()
                                    End If
                                    blnOK = False
                                End If
                            End If
                        End If
                    End If
                End If

                If blnOK = True Then
                    If GetNorthUpTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Or GetNorthUpDecTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) Then
                        If SharedState.strGradenGons = Global.Resources.StringDecoder2.Decode(1261223743) Then
                            If GetNorthUpTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) Then
                                ' Same check against the 400 limit for the other setting of
                                ' strGradenGons. The focus rules mirror the 360 case above.
                                If CDbl(DrillingHelpers.JoinParts(Global.Resources.StringDecoder3.GetString(1261222982), GetNorthUpTextBox.Text, GetNorthUpDecTextBox.Text, Global.Resources.StringDecoder2.Decode(1261223283))) > 400 Then
                                    MsgBox(Global.Resources.StringDecoder3.GetString(1261223782), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                                    If CDbl(GetNorthUpTextBox.Text) > 400 Then
                                        GetNorthUpTextBox.Focus()
                                        GetNorthUpTextBox.SelectAll()
                                    ElseIf CDbl(GetNorthUpTextBox.Text) = 400 And GetNorthUpDecTextBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
                                        GetNorthUpDecTextBox.Focus()
                                        GetNorthUpDecTextBox.SelectAll()
                                    End If
                                    blnOK = False
                                End If
                            End If
                        End If
                    End If
                End If

            End If

            ' The angle and angle decimals boxes form a second angle, checked with the same 360/400
            ' scheme but not gated by the backsight check box.
            If blnOK = True Then
                If GetAngleTextBox.Text <> [Shared].StringDecoder.Decode(490695054) Or GetAngleDecTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976) Then
                    If SharedState.strGradenGons = [Shared].StringDecoder.Decode(490695391) Then
                        If GetAngleTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976) Then
                            If CDbl(DrillingHelpers.JoinParts(Global.Resources.CharTable.Decrypt(1261222980), GetAngleTextBox.Text, GetAngleDecTextBox.Text, [Shared].StringDecoder.Decode(490695642))) > 360 Then
                                MsgBox(Global.Resources.CharTable.Decrypt(1261223796), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                                ' Unlike the other angle checks, this branch only moves focus and
                                ' does not select the text.
                                If CDbl(GetAngleTextBox.Text) > 360 Then
                                    GetAngleTextBox.Focus()
                                ElseIf CDbl(GetAngleTextBox.Text) = 360 And GetAngleDecTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then
                                    GetAngleDecTextBox.Focus()
                                End If
                                blnOK = False
                            End If
                        End If
                    End If
                End If
            End If

            If blnOK = True Then
                If GetAngleTextBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) Or GetAngleDecTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then
                    If SharedState.strGradenGons = [Shared].StringDecoder2.DecodeString(490695341) Then
                        If GetAngleTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then
                            ' The 400 case for the angle, where the focus
                            ' does select the text again.
                            If CDbl(DrillingHelpers.JoinParts(Global.Resources.StringDecoder2.Decode(1261222983), GetAngleTextBox.Text, GetAngleDecTextBox.Text, [Shared].StringDecoder2.DecodeString(490694684))) > 400 Then
                                MsgBox(Global.Resources.StringDecoder2.Decode(1261223737), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                                If CDbl(GetAngleTextBox.Text) > 400 Then
                                    GetAngleTextBox.Focus()
                                    GetAngleTextBox.SelectAll()
                                ElseIf CDbl(GetAngleTextBox.Text) = 400 And GetAngleDecTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976) Then
                                    GetAngleDecTextBox.Focus()
                                    GetAngleDecTextBox.SelectAll()
                                End If
                                blnOK = False
                            End If
                        End If
                    End If
                End If
            End If

            If blnOK = True Then
                ' The upper thread box must not equal this decoded constant, or the entry is rejected.
                If GetUpperThreadTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052) Then
                    MsgBox(Global.Resources.CharTable.Decrypt(1261223799), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    GetUpperThreadTextBox.Focus()
                    blnOK = False
                End If
            End If

            If blnOK = True Then
                ' The lower thread box is tested the same way, and only after the upper thread box has
                ' passed.
                If GetLowerThreadTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980) Then
                    MsgBox(Global.Resources.StringDecoder3.GetString(1261223777), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    GetLowerThreadTextBox.Focus()
                    blnOK = False
                End If
            End If

            If blnOK = True Then
                ' Both boxes must differ from their decoded constants before CInt converts them,
                ' so this range test is skipped when either one matches.
                If GetUpperThreadTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) And GetLowerThreadTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) Then
                    ' The lower thread may not exceed the upper. For example, lower 12 with upper
                    ' 10 is rejected, while 10 and 10 pass.
                    If CInt(GetLowerThreadTextBox.Text) > CInt(GetUpperThreadTextBox.Text) Then
                        MsgBox(Global.Resources.StringDecoder2.Decode(1261223736) & GetLowerThreadTextBox.Text & [Shared].StringDecoder.Decode(490695401) & GetUpperThreadTextBox.Text & [Shared].StringDecryptor.DecodeString(1261223780), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        GetLowerThreadTextBox.Focus()
                        blnOK = False
                    End If
                End If
            End If

            ' True means every field passed and every duplicate or marker prompt was answered with
            ' something other than 2 or 7.
            Return blnOK

        End Function

    End Class
End Namespace

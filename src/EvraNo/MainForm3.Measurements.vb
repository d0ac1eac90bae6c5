Imports [Shared]

Namespace EvraNo
    Partial Public Class MainForm3
        Inherits Form

#Region "Reference Points"
#End Region

#Region "waterpassen gegevens"
#End Region

#Region "waterpassen"

        ''' <summary>
        ''' Works on the last row of ResultList: the row's code goes through ParseLabCode to find
        ''' the measuring. If the location from GetMeasurementLocation differs from the compared
        ''' value, the user is told and must confirm; otherwise the update goes ahead without a
        ''' question.
        ''' </summary>
        Private Sub UnlinkLastReadingClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseMenuItem.Click
            ' Lowered for the whole handler and raised again at the end; there is no early return,
            ' so it is restored on every path that does not throw.
            blnCheckBoxChanged = False
            If ResultList.Items.Count > 0 Then
                ' Count is known to be above zero here, so Count - 1 is a valid index of the last
                ' row.
                Dim measuring As B2B6DataProjectLevelListIndividualMeasuring = GetWaterpassingIndividualMeasuringByID(ParseLabCode(ResultList.Items(ResultList.Items.Count - 1).ToString), _levelList)
                Dim strReason As String = GetMeasurementLocation(measuring, curProject)
                ' Starts at 6, the MsgBoxResult.Yes value, so the update runs as if confirmed when
                ' no confirmation is asked.
                Dim answer As Double = MsgBoxResult.Yes
                If strReason <> StringDecoder2.DecodeString(490695055) Then
                    MsgBox(StringDecoder3.DecodeString(490695360) & strReason & Global.Resources.CharTable.Decrypt(1261223140), MsgBoxStyle.Information, strDialogTitle)
                    answer = CloseMessagePanel(Me, Global.Resources.CharTable.Decrypt(1261223779), StringDecryptor.DecodeString(1261223017), strDialogTitle)
                End If
                If answer = MsgBoxResult.Yes Then
                    ' Repeats the lookup above with the same parsed ID; the linked fields below
                    ' are set on this result.
                    With GetWaterpassingIndividualMeasuringByID(ParseLabCode(ResultList.Items(ResultList.Items.Count - 1).ToString), _levelList)
                        ' The linked IDs are reset only when Staff has this value; for any other
                        ' value the handler only restores the flag and the menu.
                        If .Staff = Global.Resources.StringDecoder2.Decode(1261223733) Then
                            .Staff = StringDecoder.Decode(490695377)
                            .IndividualSampleID = Global.Resources.StringDecoder.GetString(1261222976)
                            .SIKB2000DrillingID = StringDecoder.Decode(490695054)
                            .SIKB2000DrillingGaugeTubeID = Global.Resources.StringDecoder.GetString(1261222976)
                            .WaterBottomTraverseProfileID = StringDecoder.Decode(490695054)
                            .WaterBottomTraverseProfileBank = Global.Resources.StringDecoder.GetString(1261222976)
                            ' Called with the measuring found before the prompt, after its linked
                            ' sample, drilling and profile fields have been overwritten.
                            ApplyDrillingReference(measuring, _levelList, curProject)
                            ' The list is cleared and rebuilt by BuildReport before
                            ' SelectLastItem, so the selection lands on the last row of the fresh
                            ' list.
                            ResultList.Items.Clear()
                            BuildReport()
                            UpdateMeasuringControlsVisibility()
                            UpdateReferencePointPanel(StringDecryptor.DecodeString(1261222979))
                            SelectLastItem(ResultList)
                            UpperThreadTextBox.Focus()
                        End If
                    End With
                End If
            End If
            blnCheckBoxChanged = True
            ' Reassigned on every exit so the form ends with MenuBar as its menu.
            Menu = MenuBar
        End Sub

        ''' <summary>
        ''' Unlike the other delete handlers this acts on the selected text of ResultList, not on
        ''' the last row. Two Staff values only give a warning, a third leads to deletion after
        ''' confirmation, and any other value does nothing.
        ''' </summary>
        Private Sub HandleDeleteClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
            blnCheckBoxChanged = False
            ' When the selected text equals the compared value, no row is treated as chosen and
            ' the warning in the Else branch is shown.
            If ResultList.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                Dim intID As Integer = ParseLabCode(ResultList.Text)
                Dim measuring As B2B6DataProjectLevelListIndividualMeasuring = GetWaterpassingIndividualMeasuringByID(intID, _levelList)
                If measuring.Staff = StringDecoder2.DecodeString(490695339) Then
                    MsgBox(StringDecoder3.DecodeString(490695389), MsgBoxStyle.Exclamation, strDialogTitle)
                ElseIf measuring.Staff = Global.Resources.CharTable.Decrypt(1261223778) Then
                    MsgBox(Global.Resources.StringDecoder3.GetString(1261223769), MsgBoxStyle.Exclamation, strDialogTitle)
                ElseIf measuring.Staff = StringDecoder2.DecodeString(490695466) Then
                    ' Found with FindIndividualMeasuring from the same parsed ID; its location
                    ' drives the notice and it receives ApplyDrillingReference, while the
                    ' measuring from the other lookup is the one deleted.
                    Dim previousMeasuring As B2B6DataProjectLevelListIndividualMeasuring = FindIndividualMeasuring(ParseLabCode(ResultList.Text), _levelList)
                    Dim strReason As String = GetMeasurementLocation(previousMeasuring, curProject)
                    If strReason <> StringDecoder3.DecodeString(490695052) Then
                        MsgBox(Global.Resources.CharTable.Decrypt(1261223789) & strReason & Global.Resources.StringDecoder.GetString(1261223273), MsgBoxStyle.Information, strDialogTitle)
                    End If
                    ' Here the confirmation is asked in every case; the location notice above is
                    ' only informational.
                    Dim answer As Double = CloseMessagePanel(Me, Global.Resources.StringDecoder.GetString(1261223703), StringDecoder2.DecodeString(490695103), strDialogTitle)
                    If answer = MsgBoxResult.Yes Then
                        ApplyDrillingReference(previousMeasuring, _levelList, curProject)
                        _levelList.DeleteIndividualMeasurement(measuring, True)
                        ' Renumbering comes before GetMaxMeasuringId so that the next number shown
                        ' follows the numbering it leaves; if the highest ID is then 3, both the
                        ' label and the comment end in "4".
                        RenumberMeasurements(_levelList)
                        BatchLabel.Text = CStr(GetMaxMeasuringId(_levelList) + 1)
                        CommentTextBox.Text = StringDecoder3.DecodeString(490695672) & CStr(GetMaxMeasuringId(_levelList) + 1)
                        ResultList.Items.Clear()
                        BuildReport()
                        UpdateMeasuringControlsVisibility()
                        UpdateReferencePointPanel(StringDecryptor.DecodeString(1261222979))
                        UpperThreadTextBox.Focus()
                    End If
                End If
            Else
                MsgBox(Global.Resources.StringDecoder.GetString(1261223700), MsgBoxStyle.Exclamation, strDialogTitle)
            End If
            blnCheckBoxChanged = True
            Menu = MenuBar
        End Sub

        ''' <summary>
        ''' Removes the last row of ResultList after an informational location notice and an
        ''' unconditional confirmation. The drilling reference is applied to the first lookup and
        ''' deletion uses a second lookup with the same ID.
        ''' </summary>
        Private Sub RemoveLastMeasurement(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintMenuItem.Click
            blnCheckBoxChanged = False
            If ResultList.Items.Count > 0 Then
                Dim measuring As B2B6DataProjectLevelListIndividualMeasuring = GetWaterpassingIndividualMeasuringByID(ParseLabCode(ResultList.Items(ResultList.Items.Count - 1).ToString), _levelList)
                Dim strReason As String = GetMeasurementLocation(measuring, curProject)
                If strReason <> StringDecoder2.DecodeString(490695055) Then
                    MsgBox(StringDecoder3.DecodeString(490695360) & strReason & Global.Resources.CharTable.Decrypt(1261223140), MsgBoxStyle.Information, strDialogTitle)
                End If
                Dim answer As Double = CloseMessagePanel(Me, Global.Resources.CharTable.Decrypt(1261223788), StringDecryptor.DecodeString(1261223017), strDialogTitle)
                If answer = MsgBoxResult.Yes Then
                    ' verwijder de laatste meting
                    Dim lastMeasuring As B2B6DataProjectLevelListIndividualMeasuring
                    lastMeasuring = GetWaterpassingIndividualMeasuringByID(ParseLabCode(ResultList.Items(ResultList.Items.Count - 1).ToString), _levelList)
                    ' Applied before the deletion, while the measuring is still part of the list.
                    ApplyDrillingReference(measuring, _levelList, curProject)
                    _levelList.DeleteIndividualMeasurement(lastMeasuring, True)
                    ResultList.Items.Clear()
                    BuildReport()
                    UpdateMeasuringControlsVisibility()
                    ' Unlike the other handlers, the reference point panel is refreshed before the
                    ' labels are updated, and with a different argument.
                    UpdateReferencePointPanel(StringDecoder.Decode(490695054))
                    BatchLabel.Text = CStr(GetMaxMeasuringId(_levelList) + 1)
                    ' With a highest ID of 0 the label reads "1" and the comment gets a fixed
                    ' text; otherwise a highest ID of 4 gives "5" in both.
                    If GetMaxMeasuringId(_levelList) = 0 Then
                        CommentTextBox.Text = StringDecoder3.DecodeString(490695388)
                    Else
                        CommentTextBox.Text = Global.Resources.StringDecoder3.GetString(1261223274) & CStr(GetMaxMeasuringId(_levelList) + 1)
                    End If
                    UpperThreadTextBox.Focus()
                End If
            End If
            blnCheckBoxChanged = True
            Menu = MenuBar
        End Sub

        ''' <summary>
        ''' Names what the whole list, not one row, is linked to through
        ''' PartProfileNameIndvidualSample, then after confirmation runs
        ''' ProcessIndividualMeasurings before every measuring is deleted.
        ''' </summary>
        Private Sub DeleteAllMeasurements(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsMenu.Click
            blnCheckBoxChanged = False
            If ResultList.Items.Count > 0 Then
                Dim strReason As String = PartProfileNameIndvidualSample(_levelList, curProject)
                If strReason <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                    MsgBox(Global.Resources.StringDecoder.GetString(1261223702) & strReason & StringDecryptor.DecodeString(1261223154), MsgBoxStyle.Information, strDialogTitle)
                End If
                Dim answer As Double = CloseMessagePanel(Me, StringDecryptor.DecodeString(1261223767), StringDecoder3.DecodeString(490695134), strDialogTitle)
                If answer = MsgBoxResult.Yes Then
                    ' Runs while all measurings still exist, before the loop below removes them.
                    ProcessIndividualMeasurings(_levelList, curProject)
                    ' alles verwijderen
                    If _levelList.IndividualMeasurings IsNot Nothing Then
                        For Each measuring As B2B6DataProjectLevelListIndividualMeasuring In _levelList.IndividualMeasurings
                            _levelList.DeleteIndividualMeasurement(measuring, True)
                        Next
                    End If
                    ' No BuildReport follows, so ResultList stays empty and the batch and comment
                    ' fields get fixed texts rather than a computed next number.
                    ResultList.Items.Clear()
                    UpdateMeasuringControlsVisibility()
                    UpdateReferencePointPanel(Global.Resources.StringDecoder.GetString(1261222976))
                    BatchLabel.Text = Global.Resources.CharTable.Decrypt(1261222997)
                    CommentTextBox.Text = Global.Resources.StringDecoder2.Decode(1261223740)
                    UpperThreadTextBox.Focus()
                End If
            End If
            blnCheckBoxChanged = True
            Menu = MenuBar
        End Sub

        ''' <summary>
        ''' Because of AndAlso, ValidateName runs only when ValidateInput passes. Pending changes
        ''' are saved before the dialog receives the project and the level list; Using disposes the
        ''' dialog once ShowDialog returns.
        ''' </summary>
        Private Sub OpenDrawing(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetMenuItem.Click
            If ValidateInput() AndAlso ValidateName() Then
                ItemSelector.Focus()
                SaveLevelListChanges()
                Using dlgDraw As New frmDraw
                    dlgDraw.strTekeningType = Global.Resources.StringDecoder.GetString(1261223697)
                    dlgDraw.curProject = curProject
                    dlgDraw.curWaterpasstaat = _levelList
                    dlgDraw.ShowDialog()
                End Using
            End If
        End Sub

        ''' <summary>
        ''' Same checks as OpenDrawing written as nested Ifs; after saving the level list the click
        ''' is passed on, with the same sender and arguments, to cmdSave_Click of the default
        ''' MainForm2 instance.
        ''' </summary>
        Private Sub SaveClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportMenu.Click
            If ValidateInput() Then
                If ValidateName() Then
                    ' waterpassing wegschrijven
                    SaveLevelListChanges()
                    My.Forms.MainForm2.cmdSave_Click(sender, e)
                End If
            End If
            ' Set whether or not validation passed.
            Menu = MenuBar
        End Sub

        ''' <summary>
        ''' Does nothing unless blnComboBoxChanged is set. Indices 0, 1 and 2 choose samples,
        ''' drillings or profiles through RefreshItemList.
        ''' </summary>
        Private Sub UpdateModeSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultComboBox.SelectedIndexChanged
            blnCheckBoxChanged = False
            If blnComboBoxChanged Then
                NextCheckedIndex = 1
                ' A SelectedIndex of -1 also passes this test: the unit box is shown,
                ' RefreshItemList only clears it, and none of the three messages matches, so
                ' nothing is reported.
                If ResultComboBox.SelectedIndex <= 2 Then
                    UnitComboBox.Visible = True
                    RefreshItemList()
                    If UnitComboBox.Items.Count > 0 Then
                        UnitComboBox.SelectedIndex = 0
                    Else
                        If ResultComboBox.SelectedIndex = 0 Then
                            MsgBox(StringDecoder3.DecodeString(490695391), MsgBoxStyle.Information, strDialogTitle)
                        End If
                        If ResultComboBox.SelectedIndex = 1 Then
                            MsgBox(StringDecoder3.DecodeString(490695390), MsgBoxStyle.Information, strDialogTitle)
                        End If
                        If ResultComboBox.SelectedIndex = 2 Then
                            MsgBox(StringDecoder3.DecodeString(490695385), MsgBoxStyle.Information, strDialogTitle)
                        End If
                    End If
                End If
                ' Uses Or, so both comparisons are always evaluated; a match hides and clears the
                ' unit box even if the block above has just shown and filled it.
                If ResultComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223113) Or ResultComboBox.Text = StringDecoder3.DecodeString(490695052) Then
                    UnitComboBox.Visible = False
                    UnitComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
                    UpperThreadTextBox.Focus()
                End If
            End If
            blnCheckBoxChanged = True
        End Sub

#Region "Hoogten"

        ''' <summary>
        ''' Puts the edit fields back to their starting texts and the checkboxes to backsight on,
        ''' side sight off and foresight off; ResultList is emptied without being rebuilt.
        ''' </summary>
        Private Sub ResetFormFields()
            SearchBox.Text = StringDecoder2.DecodeString(490695055)
            NorthUpTextBox.Text = StringDecryptor.DecodeString(1261222979)
            NorthUpDecTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
            BatchLabel.Text = Global.Resources.StringDecoder.GetString(1261223000)
            CommentTextBox.Text = Global.Resources.CharTable.Decrypt(1261223791)

            BacksightCheckBox.Checked = True
            SideSightCheckBox.Checked = False
            ForesightCheckBox.Checked = False

            AngleTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
            AngleDecTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
            UpperThreadTextBox.Text = StringDecoder3.DecodeString(490695052)
            LowerThreadTextBox.Text = StringDecoder.Decode(490695054)
            ResultList.Items.Clear()
        End Sub

        ''' <summary>
        ''' Counts positions in curProject.LevelLists and uses the count as ItemSelector's index,
        ''' which matches because BindLevelLists binds ItemSelector to that same collection; a match
        ''' as the third element gives index 2. Without a match the selection stays as it was.
        ''' </summary>
        Private Sub SelectLevelList2(ByVal levelListId As Integer)
            Dim intIndex As Integer = 0
            If ItemSelector.Items.Count > 0 Then
                If curProject.LevelLists IsNot Nothing Then
                    For Each levelList As B2B6DataProjectLevelList In curProject.LevelLists
                        If levelList.ID = levelListId Then
                            ItemSelector.SelectedIndex = intIndex
                            Exit For
                        End If
                        intIndex += 1
                    Next
                End If
            End If
        End Sub

        ''' <summary>
        ''' Adds one "ID, separator, name" entry per height reference point and selects the first.
        ''' The combo is not cleared first, so a second call adds every entry again.
        ''' </summary>
        Private Sub LoadReferencePoints()
            If myB2B6Data.HeightReferencePoints IsNot Nothing Then
                For Each referencePoint As B2B6DataHeightReferencePoint In myB2B6Data.HeightReferencePoints
                    StaatComboBox.Items.Add(CStr(referencePoint.ReferencePointId) & StringDecryptor.DecodeString(1261223127) & referencePoint.ReferencePointName)
                Next
            End If

            If StaatComboBox.Items.Count > 0 Then
                StaatComboBox.SelectedIndex = 0
            End If
        End Sub

        ''' <summary>
        ''' DataSource is set to Nothing first so the binding is rebuilt from the current
        ''' collection. intSelectedIndex must be valid for that collection, or ComboBox throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Private Sub BindLevelLists(ByVal intSelectedIndex As Integer)
            ' initialiseren
            ItemSelector.DataSource = Nothing

            ' rechtstreeks
            ItemSelector.DataSource = curProject.LevelLists
            ItemSelector.DisplayMember = StringDecoder.Decode(490695376)

            ItemSelector.SelectedIndex = intSelectedIndex
        End Sub

        ''' <summary>
        ''' Clears the unit box first, so each call holds only the items of the current mode; an
        ''' index outside 0 to 2 leaves it empty.
        ''' </summary>
        Private Sub RefreshItemList()
            UnitComboBox.Items.Clear()
            If ResultComboBox.SelectedIndex = 0 Then
                LoadIndividualSamples()
            End If
            If ResultComboBox.SelectedIndex = 1 Then
                LoadDrillings()
            End If
            If ResultComboBox.SelectedIndex = 2 Then
                LoadWaterBottomProfiles()
            End If
        End Sub

#End Region
#End Region

    End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class MainForm3
    Inherits Form

#Region "Lokale variabelen"
#End Region

#Region "Formclosing, ComboBox events en TextBox events"


    ''' <summary>
    ''' The three checks run in order and stop at the first failure, which cancels the close. Saving
    ''' happens only when all three pass. The menu bar is restored on every path.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not ValidateInput() Then
            e.Cancel = True
            Cursor.Current = Cursors.Default
            Menu = Me.MenuBar
            Exit Sub
        ElseIf Not ValidateName() Then
            e.Cancel = True
            Me.KeyboardPanel.Enabled = False
            Cursor.Current = Cursors.Default
            Menu = Me.MenuBar
            Exit Sub
        ElseIf Not ValidateWaterpassing() Then
            e.Cancel = True
            Me.KeyboardPanel.Enabled = False
            Cursor.Current = Cursors.Default
            Menu = Me.MenuBar
            Exit Sub
        Else
            Cursor.Current = Cursors.WaitCursor
            Me.ItemSelector.Focus()
            SaveLevelListChanges()
            DeepCloner.CloneRecursive(Me._levelList)
            SelectOrCopyLevelList()
            Cursor.Current = Cursors.Default
            Me.KeyboardPanel.Enabled = False
        End If
        Cursor.Current = Cursors.Default
        Menu = Me.MenuBar
    End Sub

    Private Sub HandleComboBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemSelector.SelectedIndexChanged
        ' Code that changes the selector itself clears this flag, so the handler then does
        ' nothing.
        If SharedState.blnComboBoxChanged Then
            ' The current list is saved before the switch; if its name is invalid, the selector
            ' goes back to the previous list.
            If ValidateName() Then
                Cursor.Current = Cursors.WaitCursor
                SaveLevelListChanges()
                ' The selector text is read as the list ID, so CInt throws if it is not numeric.
                SelectLevelList(CInt(Me.ItemSelector.Text))
                ResetFormFields()
                RefreshControls()
                SelectedComboIndex = Me.ItemSelector.SelectedIndex
                Cursor.Current = Cursors.Default
            Else
                ' The flag is cleared while the index is restored, so the reset re-enters this
                ' handler without saving or reloading, and then the old value is put back.
                Dim blnTmp As Boolean = SharedState.blnComboBoxChanged
                SharedState.blnComboBoxChanged = False
                Me.ItemSelector.SelectedIndex = SelectedComboIndex
                SharedState.blnComboBoxChanged = blnTmp
            End If
        End If
        Menu = Me.MenuBar
    End Sub

    Private Sub HandleReferencePointLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles StaatComboBox.SelectedIndexChanged
        ' The ID is parsed from the combo text, which SelectReferencePoint writes as "<id> -
        ' <name>".
        _heightReferencePoint = DrillingHelpers.FindHeightReferencePoint(DrillingHelpers.ParseLabCode(Me.StaatComboBox.Text), SharedState.myB2B6Data)
        Menu = Me.MenuBar
    End Sub

    ''' <summary>
    ''' Three stages, each run only if the stage before it passed: check the direction typed into
    ''' NorthUpTextBox and NorthUpDecTextBox, then check every stored reading's angle, then set the unit text and
    ''' rebuild the report. The first two stages run only while DegreesGonsButton text is empty.
    ''' </summary>
    Private Sub OnDegreesGonsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DegreesGonsButton.Click
        Dim blnTmp As Boolean = True
        Dim cmi As B2B6DataProjectLevelListIndividualMeasuring
        If blnTmp Then
            If Me.DegreesGonsButton.Text = "" Then
                If Not Me.NorthUpTextBox.Text = "Noord" Or Not Me.NorthUpDecTextBox.Text = "" Then
                    ' The direction parts are joined into one number, and anything above 360 is
                    ' rejected.
                    If CDbl(DrillingHelpers.JoinParts("Noord", Me.NorthUpTextBox.Text, Me.NorthUpDecTextBox.Text, "")) > 360 Then
                        MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        Me.NorthUpTextBox.Focus()
                        Me.NorthUpTextBox.SelectAll()
                        blnTmp = False
                    End If
                End If
            End If
        End If
        If blnTmp Then
            If Me.DegreesGonsButton.Text = "" Then
                If Me._levelList.IndividualMeasurings IsNot Nothing Then
                    Dim intRow As Integer = 0
                    For Each cmi In Me._levelList.IndividualMeasurings
                        ' Readings with an empty angle are skipped. Other angles are rebuilt from
                        ' their identifier and segment 1, joined with SharedState.Rds as the
                        ' decimal separator, and compared with 360. CDbl throws if the result is
                        ' not numeric.
                        If cmi.Angle = "" Then
                            'Do NOTHING
                        ElseIf CDbl(DrillingHelpers.ExtractIdentifier(cmi.Angle) & SharedState.Rds & DrillingHelpers.ExtractSegment(cmi.Angle, 1)) > 360 Then
                            MsgBox(Chr(34) & cmi.ID & Chr(34) & Chr(13) & "Ongeldige hoek!" & Chr(13) & "Verander dit doormiddel van cirkel links te zetten.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                            ' Selects the offending row by the reading's position in the list,
                            ' because IDs may have gaps.
                            Me.ResultList.SelectedIndex = intRow
                            blnTmp = False
                            ' Stops at the first bad angle, so only one message is shown.
                            Exit For
                        End If
                        intRow += 1
                    Next
                End If
            End If
        End If
        If blnTmp Then
            If Me.DegreesGonsButton.Text = "" Then
                SharedState.strGradenGons = ""
                Me.DegreesGonsButton.Text = SharedState.strGradenGons
                MsgBox("", MsgBoxStyle.Information, SharedState.strDialogTitle)
            Else
                SharedState.strGradenGons = ""
                Me.DegreesGonsButton.Text = SharedState.strGradenGons
                MsgBox("", MsgBoxStyle.Information, SharedState.strDialogTitle)
            End If
            ' The list is cleared first so that BuildReport does not add rows twice.
            Me.ResultList.Items.Clear()
            BuildReport()
        End If
        Menu = Me.MenuBar
    End Sub

    ''' <summary>
    ''' SideSightCheckBox and ForesightCheckBox are kept opposite: changing one sets the other to the reverse
    ''' state.
    ''' </summary>
    Private Sub OnSideSightCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SideSightCheckBox.CheckStateChanged
        If SharedState.blnCheckBoxChanged Then
            If Me.SideSightCheckBox.Checked Then
                Me.ForesightCheckBox.Checked = False
            Else
                Me.ForesightCheckBox.Checked = True
            End If
            UpdateReferencePointPanel("0g0000")
        End If
        Menu = Me.MenuBar
    End Sub

    Private Sub OnForesightCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ForesightCheckBox.CheckStateChanged
        If SharedState.blnCheckBoxChanged Then
            If Me.ForesightCheckBox.Checked Then
                Me.SideSightCheckBox.Checked = False
            Else
                Me.SideSightCheckBox.Checked = True
            End If
            UpdateReferencePointPanel("")
        End If
        Menu = Me.MenuBar
    End Sub

#End Region

#Region "Nieuw/bewaar levellijst"
    ''' <summary>
    ''' The change flags are cleared so that resetting the controls below does not fire the combo
    ''' and checkbox handlers. They are set back to True at the end on every path. Saving goes ahead
    ''' only when MessagePanel is disposed, the name is valid and the entries are valid.
    ''' </summary>
    Private Sub SaveIndividualMeasuring(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileMenu.Click
        SharedState.blnComboBoxChanged = False
        SharedState.blnCheckBoxChanged = False
        If SharedState.MessagePanel.IsDisposed Then
            If ValidateName() Then
                If ValidateEntries() Then
                    Dim cmiTmp As New B2B6DataProjectLevelListIndividualMeasuring

                    ' BatchLabel holds the next reading ID, which is refreshed after each save.
                    cmiTmp.ID = CInt(Me.BatchLabel.Text)

                    ' A link is stored only when SideSightCheckBox is on, a link type is chosen and a
                    ' visible unit is selected. Otherwise the reading gets the free-text position
                    ' name.
                    If Me.SideSightCheckBox.Checked And Not Me.ResultComboBox.Text = "" And Me.UnitComboBox.Visible And Me.UnitComboBox.SelectedIndex >= 0 Then
                        Dim intTmp As Integer
                        Dim intTmpTube As Integer
                        Dim strTmp As String

                        ' The ResultComboBox index picks the target: 0 is an individual sample, 1
                        ' is a drilling with an optional gauge tube, and 2 is a water-bottom
                        ' profile with its bank.
                        If Me.ResultComboBox.SelectedIndex = 0 Then
                            cmiTmp.IndividualSampleID = CStr(DrillingHelpers.ParseLabCode(Me.UnitComboBox.Text))
                        End If
                        If Me.ResultComboBox.SelectedIndex = 1 Then
                            intTmp = DrillingHelpers.ParseLabCode(Me.UnitComboBox.Text)
                            DrillingHelpers.SetMeasuringPositionNames(intTmp, curProject)
                            cmiTmp.SIKB2000DrillingID = CStr(intTmp)
                        End If
                        If Me.ResultComboBox.SelectedIndex = 1 Then
                            cmiTmp.SIKB2000DrillingID = CStr(DrillingHelpers.ParseLabCode(Me.UnitComboBox.Text))
                            intTmpTube = ParseToken(Me.UnitComboBox.Text)
                            ' A tube number of zero or less is stored as empty, and that empty
                            ' value later triggers the drilling surface update.
                            strTmp = If(intTmpTube > 0, CStr(intTmpTube), "")
                            cmiTmp.SIKB2000DrillingGaugeTubeID = strTmp
                        End If
                        If Me.ResultComboBox.SelectedIndex = 2 Then
                            cmiTmp.WaterBottomTraverseProfileID = CStr(DrillingHelpers.ParseLabCode(Me.UnitComboBox.Text))
                            cmiTmp.WaterBottomTraverseProfileBank = CStr(DrillingHelpers.GetCodeType(Me.UnitComboBox.Text))
                        End If
                        ' For example, with 5 units and index 2 selected this gives 3; with index
                        ' 4 selected it gives -1.
                        If Me.UnitComboBox.SelectedIndex < Me.UnitComboBox.Items.Count - 1 Then
                            NextCheckedIndex = Me.UnitComboBox.SelectedIndex + 1
                        Else
                            NextCheckedIndex = -1
                        End If
                    Else
                        cmiTmp.PositionName = Me.CommentTextBox.Text
                    End If

                    ' The first checked box among backsight, side sight and foresight decides the staff
                    ' value; with none checked it is "Unknown".
                    If Me.BacksightCheckBox.Checked = True Then
                        cmiTmp.Staff = ""
                    ElseIf Me.SideSightCheckBox.Checked = True Then
                        cmiTmp.Staff = ""
                    ElseIf Me.ForesightCheckBox.Checked = True Then
                        cmiTmp.Staff = ""
                    Else
                        cmiTmp.Staff = "Unknown"
                    End If

                    ' The north direction is written only for an empty staff value, and the data
                    ' is marked changed only when the new text differs.
                    If cmiTmp.Staff = "" Then
                        If cmiTmp.NorthDirection <> Me.NorthUpTextBox.Text & IIf(Not Me.NorthUpDecTextBox.Text = "", "", "").ToString & Me.NorthUpDecTextBox.Text Then
                            cmiTmp.NorthDirection = Me.NorthUpTextBox.Text & IIf(Not Me.NorthUpDecTextBox.Text = "Unknown", "", "0g0000").ToString & Me.NorthUpDecTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If

                    cmiTmp.Angle = DrillingHelpers.JoinParts("", Me.AngleTextBox.Text, Me.AngleDecTextBox.Text, "0g0000")

                    cmiTmp.UpperThread = Me.UpperThreadTextBox.Text
                    cmiTmp.LowerThread = Me.LowerThreadTextBox.Text

                    _levelList.AddIndividualMeasuring(cmiTmp, True)

                    ' The drilling surface is updated only for drilling links that have no gauge
                    ' tube ID.
                    If Me.ResultComboBox.SelectedIndex = 1 Then
                        If cmiTmp.SIKB2000DrillingID <> "Unknown" And cmiTmp.SIKB2000DrillingGaugeTubeID = "" Then
                            Call DrillingHelpers.UpdateDrillingSurface(cmiTmp, _levelList, curProject)
                        End If
                    End If

                    ' Clears the entry fields for the next reading.
                    Me.BacksightCheckBox.Checked = False
                    Me.SideSightCheckBox.Checked = False
                    Me.ForesightCheckBox.Checked = False
                    Me.AngleTextBox.Text = "0g0000"
                    Me.AngleDecTextBox.Text = ""
                    Me.UpperThreadTextBox.Text = "Unknown"
                    Me.LowerThreadTextBox.Text = ""
                    Me.ResultList.Items.Clear()
                    BuildReport()
                    ' The next ID is the highest existing ID plus one. For example, IDs 1, 2 and 5
                    ' give 6, and the position name becomes "Meetpunt6".
                    Me.BatchLabel.Text = CStr(GetMaxMeasuringId(_levelList) + 1)
                    Me.CommentTextBox.Text = "Meetpunt" & GetMaxMeasuringId(_levelList) + 1
                    UpdateMeasuringControlsVisibility()
                    UpdateReferencePointPanel("Unknown")
                    ' Selects the reading just added in the rebuilt list.
                    DrillingHelpers.SelectLastItem(Me.ResultList)
                    Me.UpperThreadTextBox.Focus()
                    Me.NorthUpTextBox.Text = "Noord"
                    Me.NorthUpDecTextBox.Text = "0g0000"
                    Me.UnitLabel2.Visible = False
                    Me.DistanceLabel.Visible = False
                    Call UpdateReferencePointPanel("Unknown")
                End If
            End If
        End If
        SharedState.blnCheckBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Menu = Me.MenuBar
    End Sub

    ''' <summary>
    ''' The list is saved before the dialog opens. The dialog starts on the current point, and the
    ''' chosen ID is read back afterwards. The combo is then reloaded, and the list is saved again
    ''' so the new point is kept.
    ''' </summary>
    Private Sub SelectReferencePoint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewLevelMenuItem.Click
        If ValidateName() Then
            SaveLevelListChanges()
            Dim intTmp As Integer = 0

            Using frm As New frmW01
                frm.IntIDHoogteReferentiePunt = DrillingHelpers.ParseLabCode(Me.StaatComboBox.Text)
                frm.ShowDialog()
                ' Read inside the Using block, before the form is disposed.
                intTmp = frm.IntIDHoogteReferentiePunt
            End Using

            Me.StaatComboBox.Items.Clear()
            LoadReferencePoints()
            _heightReferencePoint = DrillingHelpers.FindHeightReferencePoint(intTmp, SharedState.myB2B6Data)
            ' Writes the "<id> - <name>" text that the ID parsing expects.
            Me.StaatComboBox.Text = CStr(_heightReferencePoint.ReferencePointId) & " - " & _heightReferencePoint.ReferencePointName
            SaveLevelListChanges()
        End If
        Menu = Me.MenuBar
    End Sub
#End Region

#Region "Nieuw levellijst"
    ''' <summary>
    ''' The change flags are cleared so that rebinding and resetting controls do not fire their
    ''' handlers. All three are set back to True at the end.
    ''' </summary>
    Private Sub AddLevelList(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearMenu.Click
        Dim intTmpNewListID As Integer

        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        SharedState.blnCheckBoxChanged = False
        If ValidateName() Then
            If SharedState.MessagePanel.IsDisposed Then
                Cursor.Current = Cursors.WaitCursor
                SaveLevelListChanges()
                intTmpNewListID = 0
                ' A new list is created only when the project already has at least one list; with
                ' none, nothing changes.
                If curProject.LevelLists.Length > 0 Then
                    ResetFormFields()
                    ' For example, existing IDs 1 and 3 give new ID 4.
                    intTmpNewListID = curProject.LevelLists.Max(Function(x) x.ID) + 1
                    Dim myTmpLevelList As New B2B6DataProjectLevelList
                    myTmpLevelList.ID = intTmpNewListID
                    myTmpLevelList.LevelListName = BuildBatchLevelListName(intTmpNewListID)
                    Me.blnWaterpasStaatNaamIsValidated = False
                    curProject.AddLevelList(myTmpLevelList, False)

                    If intCallingTool <> 10 Then
                        AddBatchLevelList(intTmpNewListID)
                    End If
                    ' Binds with the last index so the new list is selected, then loads it using
                    ' the selector text.
                    BindLevelLists(curProject.LevelLists.Count - 1)
                    SelectLevelList(CInt(Me.ItemSelector.Text))
                    RefreshControls()
                    Me.BatchLabel.Text = "1"
                    Me.CommentTextBox.Text = "Hoofdmeetpunt"
                    Me.BacksightCheckBox.Checked = True
                    Me.DegreesGonsButton.Text = SharedState.strGradenGons
                    ' Recorded so that a later failed name check can return to this list.
                    SelectedComboIndex = Me.ItemSelector.SelectedIndex
                    Me.SearchBox.Focus()
                End If
                Cursor.Current = Cursors.Default
            End If
        End If
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        SharedState.blnCheckBoxChanged = True
        Menu = Me.MenuBar
    End Sub

#End Region
End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class MainForm3
    Inherits Form

#Region "Declaration of variables"

#End Region

#Region "Delete level list"

    ''' <summary>
    ''' Deletes the current level list after a yes/no confirmation. The combo box and check box
    ''' change flags stay False for the whole handler and are set True again at its end, so the
    ''' rebinding and selection below run while the flags are off.
    ''' </summary>
    Private Sub DeleteLevelListClick(ByVal sender As Object, ByVal e As EventArgs) Handles ViewMenu.Click
        Dim intResponse As Double
        Dim strLevelListEditLock As String

        SharedState.blnComboBoxChanged = False
        SharedState.blnCheckBoxChanged = False

        ' The handler continues only when the list's HandheldEditLock differs from this value.
        ' Otherwise only the flags and the menu are restored.
        If _levelList.HandheldEditLock <> Global.Resources.StringDecoder3.GetString(1261223134) Then

            ' The names of the batches that hold the list are only shown to the user. They do not
            ' stop the handler, which goes on to the confirmation prompt either way.
            strLevelListEditLock = DrillingHelpers.GetBatchNameForLevelList(_levelList, curProject)

            If strLevelListEditLock <> StringDecoder3.DecodeString(490695052) Then
                MsgBox(Global.Resources.CharTable.Decrypt(1261223769) & strLevelListEditLock & Global.Resources.StringDecoder3.GetString(1261223240))
            End If

            ' intResponse is a Double here, but it is compared against vbYes. Only a yes answer
            ' changes any data.
            intResponse = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder2.Decode(1261223735), Global.Resources.StringDecoder3.GetString(1261223012), SharedState.strDialogTitle)

            If intResponse = vbYes Then
                Cursor.Current = Cursors.WaitCursor

                ' The list is removed from the batches before the branch below, so this runs
                ' whether the form then closes or stays open.
                DrillingHelpers.RemoveLevelListFromBatches(_levelList, curProject)

                ' When exactly one list remains and the call came from tool 5, the list is deleted
                ' and the form closes. In every other case the form stays open and is refreshed.
                If curProject.LevelLists.Length = 1 And intCallingTool = 5 Then
                    DrillingHelpers.ProcessIndividualMeasurings(_levelList, curProject)
                    curProject.DeleteLevelList(_levelList, True)
                    Close()
                Else
                    ResetFormFields()

                    ' With more than one list, the current list is deleted. With exactly one list
                    ' and a different calling tool, ProcessIndividualMeasurings and
                    ' DeleteLevelList are skipped and the list is replaced instead. For example,
                    ' one list with intCallingTool = 3 ends as a single new list with ID 1 named
                    ' "Waterpass", so the project still holds exactly one list.
                    If curProject.LevelLists.Length <> 1 Then
                        DrillingHelpers.ProcessIndividualMeasurings(_levelList, curProject)
                        curProject.DeleteLevelList(_levelList, True)
                    Else
                        'the last level list is replaced by a new empty one
                        _levelList = New B2B6DataProjectLevelList
                        ' LevelLists is cleared first, so after AddLevelList the new list is the
                        ' only entry.
                        curProject.LevelLists = Nothing
                        _levelList.ID = 1
                        _levelList.LevelListName = "Waterpass"
                        blnWaterpasStaatNaamIsValidated = False
                        curProject.AddLevelList(_levelList, False)
                    End If

                    ' The lists are rebound starting at index 0 and then selected by the
                    ' selector's text. CInt throws if that text is not numeric.
                    BindLevelLists(0)
                    SelectLevelList(CInt(ItemSelector.Text))
                    RefreshControls()
                    Me.SelectedComboIndex = ItemSelector.SelectedIndex
                End If
            End If
        End If

        ' This is reached on every path, including a held lock or a no answer, so the flags and
        ' the cursor are always restored.
        SharedState.blnComboBoxChanged = True
        SharedState.blnCheckBoxChanged = True
        Cursor.Current = Cursors.Default

        Me.Menu = MenuBar
    End Sub

#End Region

#Region "Show heights and distances"
    ''' <summary>
    ''' Shows the height of the point chosen in ResultList, unless the list text equals the value
    ''' that triggers the warning.
    ''' </summary>
    Private Sub ShowLevelValuesClick(ByVal sender As Object, ByVal e As EventArgs) Handles ImportMenuItem.Click
        Dim intValue As Integer

        If ResultList.Text = StringDecoder.Decode(490695054) Then
            MsgBox(Global.Resources.StringDecoder2.Decode(1261223734), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            ' Heights are recalculated on every click, so the shown value reflects the current
            ' readings. The number parsed from the list text is used directly as the index into
            ' _heightValues. For example, a text that parses to 3 shows _heightValues(3), so the
            ' number must lie within the array's bounds.
            CalculateHeights()
            intValue = DrillingHelpers.ParseLabCode(ResultList.Text)

            Dim strHoogte As String
            strHoogte = "Het fixpunt " & intValue & " heeft als " & Chr(13) & "hoogte in meter " & _heightValues(intValue) & Chr(13) & "tov WGS84."

            MsgBox(strHoogte, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If

        Me.Menu = MenuBar
    End Sub

    ''' <summary>
    ''' Works like ShowLevelValuesClick, but for the distance of the chosen point, using
    ''' BuildDistanceList and _computedValues.
    ''' </summary>
    Private Sub ShowLevelDistancesClick(ByVal sender As Object, ByVal e As EventArgs) Handles SettingsMenuItem.Click
        Dim intVal As Integer

        If ResultList.Text = StringDecoder2.DecodeString(490695055) Then
            MsgBox(StringDecoder3.DecodeString(490695366), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            BuildDistanceList()
            intVal = DrillingHelpers.ParseLabCode(ResultList.Text)

            Dim strAfstand As String
            ' The distance is turned into a string and rebuilt from its identifier and segment 2,
            ' with SharedState.Rds placed between them.
            strAfstand = StringDecoder.Decode(490695383) & intVal & Global.Resources.StringDecoder3.GetString(1261223762) & DrillingHelpers.ExtractIdentifier(CStr(_computedValues(intVal))) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(_computedValues(intVal)), 2) & StringDecryptor.DecodeString(1261223755)
            MsgBox(strAfstand, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If

        Me.Menu = MenuBar
    End Sub

#End Region

#Region "Show info/status "

    ''' <summary>
    ''' Builds the level report. Distances and heights are rebuilt first, because the misclosure,
    ''' allowed misclosure and corrected distance in the report are read afterwards.
    ''' </summary>
    Private Sub ShowLevelReportClick(ByVal sender As Object, ByVal e As EventArgs) Handles HelpMenuItem.Click
        BuildDistanceList()
        CalculateHeights()

        Dim strInfoString As String
        strInfoString = Global.Resources.CharTable.Decrypt(1261222980)

        ' A misclosure of -99999 leads to a short message box instead of the full report, and
        ' frm0Info is not opened. GetHeightMisclosure is called again for the text below, so it is
        ' evaluated more than once.
        If GetHeightMisclosure() = -99999 Then
            strInfoString &= Global.Resources.CharTable.Decrypt(1261223768)
            MsgBox(strInfoString, MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            strInfoString &= Global.Resources.CharTable.Decrypt(1261223771)
            ' The last element of _heightValues, found through UBound, is shown as the end height
            ' of the run.
            strInfoString = strInfoString & StringDecoder2.DecodeString(490695342) & _heightValues(UBound(_heightValues)) & Global.Resources.StringDecoder2.Decode(1261223729)
            ' Both the misclosure and the allowed misclosure are passed through ParseNumber with 0
            ' before they are shown.
            strInfoString = strInfoString & StringDecryptor.DecodeString(1261223754) & DrillingHelpers.ParseNumber(CStr(GetHeightMisclosure()), 0) & Global.Resources.CharTable.Decrypt(1261223770)
            strInfoString = strInfoString & StringDecoder2.DecodeString(490695337) & DrillingHelpers.ParseNumber(CStr(GetAllowedMisclosure()), 0) & Global.Resources.StringDecoder.GetString(1261223147)
            strInfoString &= StringDecoder.Decode(490695382)
            strInfoString = strInfoString & Global.Resources.StringDecoder.GetString(1261223694) & GetCorrectedDistance() & Global.Resources.StringDecoder.GetString(1261223689)
            strInfoString &= StringDecoder.Decode(490695109)
            strInfoString &= Global.Resources.StringDecoder.GetString(1261223688)
            ' If() evaluates only the branch it picks, so the verdict is one of two texts chosen
            ' by IsMisclosureWithinTolerance.
            strInfoString = strInfoString & StringDecoder.Decode(490695109) & If(IsMisclosureWithinTolerance(), Global.Resources.StringDecoder.GetString(1261223691), Global.Resources.CharTable.Decrypt(1261223781))

            ' The wait cursor is set before the dialog is created and reset after ShowDialog
            ' returns. The Using block disposes the form when it closes.
            Cursor.Current = Cursors.WaitCursor
            Using frmShowInfo As New frm0Info
                frmShowInfo.Text = Global.Resources.StringDecoder3.GetString(1261223773)
                frmShowInfo.strInfoText = strInfoString
                frmShowInfo.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
        End If

        Me.Menu = MenuBar
    End Sub

    ''' <summary>
    ''' Builds the point status report, which covers the level list and reference point ids and
    ''' names, the highest measuring id, the total distance and the reference height. Unlike the
    ''' level report, this report always opens frm0Info. A misclosure of -99999 only swaps in three
    ''' fixed texts.
    ''' </summary>
    Private Sub ShowPointReportClick(ByVal sender As Object, ByVal e As EventArgs) Handles UndoMenuItem.Click
        BuildDistanceList()
        CalculateHeights()

        Dim myStatusString As String
        myStatusString = Global.Resources.StringDecoder2.Decode(1261222983)
        myStatusString &= Global.Resources.CharTable.Decrypt(1261223780)

        myStatusString = myStatusString & Global.Resources.StringDecoder2.Decode(1261223728) & _levelList.ID & Global.Resources.StringDecoder3.GetString(1261223126) & _levelList.LevelListName
        myStatusString = myStatusString & Global.Resources.StringDecoder2.Decode(1261223731) & _heightReferencePoint.ReferencePointId & Global.Resources.StringDecoder3.GetString(1261223126) & _heightReferencePoint.ReferencePointName

        myStatusString &= StringDecoder2.DecodeString(490695117)
        myStatusString &= Global.Resources.CharTable.Decrypt(1261223783)
        myStatusString = myStatusString & StringDecoder2.DecodeString(490695336) & GetMaxMeasuringId(_levelList)

        ' GetTotalDistance is called twice. Its string form is split into an identifier and
        ' segment 2 and joined again with SharedState.Rds.
        myStatusString = myStatusString & Global.Resources.StringDecoder3.GetString(1261223772) & DrillingHelpers.ExtractIdentifier(CStr(GetTotalDistance())) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(GetTotalDistance()), 2) & Global.Resources.StringDecoder2.Decode(1261223730)

        ' The & 1 is applied before CDbl, so the middle factor is the stripped height text with
        ' the digit 1 appended, not a sum. This factor is multiplied by 10 and by the height
        ' rebuilt from its identifier and segment 1. CDbl parses with the current culture.
        myStatusString = myStatusString & Global.Resources.CharTable.Decrypt(1261223782) & 10 * CDbl(DrillingHelpers.StripLeadingSeparator(_heightReferencePoint.FixedPointHeight) & 1) * CDbl(DrillingHelpers.ExtractIdentifier(_heightReferencePoint.FixedPointHeight) & SharedState.Rds & DrillingHelpers.ExtractSegment(_heightReferencePoint.FixedPointHeight, 1)) & StringDecryptor.DecodeString(1261223765)

        If GetHeightMisclosure() = -99999 Then
            myStatusString &= StringDecoder3.DecodeString(490695073)
            myStatusString &= Global.Resources.StringDecoder3.GetString(1261223775)
            myStatusString &= StringDecoder3.DecodeString(490695361)
        Else
            ' This block builds the same text as the level report. A change to one report's lines
            ' has to be repeated in the other to keep them the same.
            myStatusString = myStatusString & StringDecoder2.DecodeString(490695342) & _heightValues(UBound(_heightValues)) & Global.Resources.StringDecoder2.Decode(1261223729)
            myStatusString = myStatusString & StringDecryptor.DecodeString(1261223754) & DrillingHelpers.ParseNumber(CStr(GetHeightMisclosure()), 0) & Global.Resources.CharTable.Decrypt(1261223770)
            myStatusString = myStatusString & StringDecoder2.DecodeString(490695337) & DrillingHelpers.ParseNumber(CStr(GetAllowedMisclosure()), 0) & Global.Resources.StringDecoder.GetString(1261223147)
            myStatusString &= StringDecoder.Decode(490695382)
            myStatusString = myStatusString & Global.Resources.StringDecoder.GetString(1261223694) & GetCorrectedDistance() & Global.Resources.StringDecoder.GetString(1261223689)
            myStatusString &= StringDecoder.Decode(490695109)
            myStatusString &= Global.Resources.StringDecoder.GetString(1261223688)
            myStatusString = myStatusString & StringDecoder.Decode(490695109) & If(IsMisclosureWithinTolerance(), Global.Resources.StringDecoder.GetString(1261223691), Global.Resources.CharTable.Decrypt(1261223781))
        End If

        Cursor.Current = Cursors.WaitCursor
        Using frmShowInfo As New frm0Info
            frmShowInfo.Text = Global.Resources.StringDecoder.GetString(1261223690)
            frmShowInfo.strInfoText = myStatusString
            frmShowInfo.ShowDialog()
            Cursor.Current = Cursors.Default
        End Using

        Me.Menu = MenuBar
    End Sub

#End Region

#Region "Show selected item"
    ''' <summary>
    ''' Echoes the selected text of ResultList, or gives a warning when the text equals the value
    ''' that triggers it. Unlike the other handlers, this one does not reset Me.Menu.
    ''' </summary>
    Private Sub ShowSelectedItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles ApplyMenuItem.Click
        If ResultList.Text = Global.Resources.StringDecoder.GetString(1261222976) Then
            MsgBox(StringDecryptor.DecodeString(1261223764), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            MsgBox(ResultList.Text, MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If
    End Sub

#End Region

#Region "Show individual measure (W1)"
    ''' <summary>
    ''' Takes back the last reading so it can be entered again. Its values are copied into the input
    ''' controls, the reading is removed from the level list, and the list is rebuilt. The text box,
    ''' check box and combo box flags are held False during this work. OnCalculateClick runs
    ''' afterwards even when nothing was taken back.
    ''' </summary>
    Private Sub TakeBackLastReadingClick(ByVal sender As Object, ByVal e As EventArgs) Handles AboutMenuItem.Click
        Dim strTempText As String
        Dim intResponse As Double
        Dim idiSelectedMeasuring As B2B6DataProjectLevelListIndividualMeasuring
        Dim idiCurrentMeasuring As B2B6DataProjectLevelListIndividualMeasuring
        Dim strLocation As String
        Dim intCurrentID As Integer

        SharedState.blnTextBoxChanged = False
        SharedState.blnCheckBoxChanged = False
        SharedState.blnComboBoxChanged = False

        ' strTempText starts at this default. Each id check below that matches overwrites it, so a
        ' profile wins over a drilling, and a drilling wins over a sample. ResultComboBox also
        ' ends on the last check that matched.
        strTempText = Global.Resources.StringDecoder.GetString(1261222976)

        If ResultList.Items.Count > 0 Then
            ' The last item of ResultList is the latest reading, and its number is parsed as the
            ' measuring id.
            idiSelectedMeasuring = GetWaterpassingIndividualMeasuringByID(DrillingHelpers.ParseLabCode(ResultList.Items(ResultList.Items.Count - 1).ToString()), _levelList)

            strLocation = DrillingHelpers.GetMeasurementLocation(idiSelectedMeasuring, curProject)
            ' The answer defaults to yes, so the take-back only asks for confirmation when a
            ' location is found.
            intResponse = vbYes
            If strLocation <> StringDecoder2.DecodeString(490695055) Then
                MsgBox(StringDecoder3.DecodeString(490695360) & strLocation & Global.Resources.CharTable.Decrypt(1261223140), MsgBoxStyle.Information, SharedState.strDialogTitle)
                intResponse = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.CharTable.Decrypt(1261223777), StringDecryptor.DecodeString(1261223017), SharedState.strDialogTitle)
            End If

            If intResponse = vbYes Then
                ' The same id is looked up a second time with FindIndividualMeasuring.
                ' idiSelectedMeasuring drives the location check and ApplyDrillingReference, while
                ' idiCurrentMeasuring supplies the field values and is the one deleted.
                intCurrentID = DrillingHelpers.ParseLabCode(ResultList.Items(ResultList.Items.Count - 1).ToString())
                idiCurrentMeasuring = FindIndividualMeasuring(intCurrentID, _levelList)

                BatchLabel.Text = idiCurrentMeasuring.ID.ToString()
                CommentTextBox.Text = idiCurrentMeasuring.PositionName
                UnitComboBox.Visible = False

                If idiCurrentMeasuring.IndividualSampleID <> StringDecoder.Decode(490695054) Then
                    ResultComboBox.SelectedIndex = 0
                    strTempText = idiCurrentMeasuring.IndividualSampleID & StringDecoder3.DecodeString(490694832) & DrillingHelpers.FindIndividualSampleName(CInt(idiCurrentMeasuring.IndividualSampleID), curProject)
                    UnitComboBox.Visible = True
                End If

                If idiCurrentMeasuring.SIKB2000DrillingID <> StringDecoder2.DecodeString(490695055) Then
                    ResultComboBox.SelectedIndex = 1
                    strTempText = idiCurrentMeasuring.SIKB2000DrillingID & StringDecoder.Decode(490694748) & DrillingHelpers.FindDrillingNameById(CInt(idiCurrentMeasuring.SIKB2000DrillingID), curProject)
                    UnitComboBox.Visible = True
                End If

                If idiCurrentMeasuring.WaterBottomTraverseProfileID <> StringDecryptor.DecodeString(1261222979) Then
                    ResultComboBox.SelectedIndex = 2
                    Dim strProfileName As String
                    strProfileName = DrillingHelpers.GetProfileNameById(CInt(idiCurrentMeasuring.WaterBottomTraverseProfileID), curProject)
                    strTempText = idiCurrentMeasuring.WaterBottomTraverseProfileID & Global.Resources.StringDecoder.GetString(1261223178) & strProfileName & StringDecoder3.DecodeString(490695363) & idiCurrentMeasuring.WaterBottomTraverseProfileBank
                    UnitComboBox.Visible = True
                End If

                ' NorthDirection is split into its identifier and segment 1 for the two boxes.
                NorthUpTextBox.Text = DrillingHelpers.ExtractIdentifier(idiCurrentMeasuring.NorthDirection)
                NorthUpDecTextBox.Text = DrillingHelpers.ExtractSegment(idiCurrentMeasuring.NorthDirection, 1)

                ' Each check box is ticked only when Staff equals its own value, so at most one of
                ' the three is ticked.
                BacksightCheckBox.Checked = (idiCurrentMeasuring.Staff = StringDecoder3.DecodeString(490695362))
                SideSightCheckBox.Checked = (idiCurrentMeasuring.Staff = Global.Resources.StringDecoder.GetString(1261223701))
                ForesightCheckBox.Checked = (idiCurrentMeasuring.Staff = StringDecoder2.DecodeString(490695461))

                ' Angle is split into its identifier and segment 1 only when it differs from the
                ' compared value. Otherwise both boxes receive fixed texts.
                AngleTextBox.Text = If(idiCurrentMeasuring.Angle <> Global.Resources.StringDecoder2.Decode(1261222983), DrillingHelpers.ExtractIdentifier(idiCurrentMeasuring.Angle), Global.Resources.StringDecoder.GetString(1261222976))
                AngleDecTextBox.Text = If(idiCurrentMeasuring.Angle <> StringDecryptor.DecodeString(1261222979), DrillingHelpers.ExtractSegment(idiCurrentMeasuring.Angle, 1), StringDecoder.Decode(490695054))
                UpperThreadTextBox.Text = idiCurrentMeasuring.UpperThread
                LowerThreadTextBox.Text = idiCurrentMeasuring.LowerThread

                'the last individual measuring is taken back from the list to be entered again
                DrillingHelpers.ApplyDrillingReference(idiSelectedMeasuring, _levelList, curProject)
                ' The deletion happens after every value has been copied into the controls, so the
                ' reading stays on screen to be edited and entered again.
                _levelList.DeleteIndividualMeasurement(idiCurrentMeasuring, True)
                ' The list is cleared and then filled again by BuildReport, so it no longer shows
                ' the removed reading.
                ResultList.Items.Clear()

                BuildReport()
                UpdateMeasuringControlsVisibility()
                UpdateReferencePointPanel(strTempText)

                ' These two check boxes are assigned again after the rebuild, compared against
                ' other values. These later values are the ones that remain.
                ForesightCheckBox.Checked = (idiCurrentMeasuring.Staff = Global.Resources.StringDecoder2.Decode(1261223741))
                SideSightCheckBox.Checked = (idiCurrentMeasuring.Staff = Global.Resources.StringDecoder3.GetString(1261223774))

                UpperThreadTextBox.Focus()
                ' The caret is placed at the end of the upper thread value, ready for editing.
                UpperThreadTextBox.SelectionStart = Len(UpperThreadTextBox.Text)
            End If
        End If

        SharedState.blnCheckBoxChanged = True
        SharedState.blnComboBoxChanged = True
        SharedState.blnTextBoxChanged = True

        ' Calculation is triggered on every path, including when ResultList was empty.
        OnCalculateClick(sender, e)
        Me.Menu = MenuBar
    End Sub

    ''' <summary>
    ''' Resets the Staff value of the last reading. It acts only when Staff equals the compared
    ''' value; in any other case just the check box flag and the menu are restored.
    ''' </summary>
    Private Sub ResetMeasuringSelectionClick(ByVal sender As Object, ByVal e As EventArgs) Handles ExportMenuItem.Click
        Dim idiCurrentMeasuring As B2B6DataProjectLevelListIndividualMeasuring

        SharedState.blnCheckBoxChanged = False

        If ResultList.Items.Count > 0 Then
            ' The last list item is parsed to an id and looked up, in the same way as in the
            ' take-back handler.
            idiCurrentMeasuring = GetWaterpassingIndividualMeasuringByID(DrillingHelpers.ParseLabCode(ResultList.Items(ResultList.Items.Count - 1).ToString()), _levelList)

            If idiCurrentMeasuring.Staff = Global.Resources.StringDecoder2.Decode(1261223741) Then
                idiCurrentMeasuring.Staff = Global.Resources.CharTable.Decrypt(1261223776)
                ResultList.Items.Clear()
                BuildReport()
                UpdateMeasuringControlsVisibility()
                UpdateReferencePointPanel(StringDecoder.Decode(490695054))
                ' After the rebuild the last item is selected again and the focus returns to the
                ' upper thread box.
                DrillingHelpers.SelectLastItem(ResultList)
                UpperThreadTextBox.Focus()
            End If
        End If

        SharedState.blnCheckBoxChanged = True
        Me.Menu = MenuBar
    End Sub

#End Region

End Class
End Namespace

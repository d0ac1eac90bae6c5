Option Strict Off
Option Explicit On
Imports [Shared]
Namespace EvraNo
Partial Public Class frm3fast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the layer chosen in the list, renumbers the rest to 1..n and joins the depth of the
    ''' layer that takes the removed layer's number to the one above it, then rebuilds the list and
    ''' selects its first entry.
    ''' </summary>
    Private Sub DeleteDrillingLevelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'delete the selected layer
        Dim levelNumber As Integer
        Dim answer As Double
        Dim barcode As String
        Dim newId As Integer
        Dim previousLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel

        Cursor.Current = Cursors.WaitCursor

        ' Nothing is changed unless the current entries pass the check; the drilling name is saved
        ' before any layer is touched.
        If CheckEntries() Then
            SaveDrillingName()
            levelNumber = 0
            ' A list text equal to this fixed value is refused with a warning, so no layer number
            ' is parsed from it.
            If MainListBox.Text = [Shared].StringDecoder3.DecodeString(490695052) Then
                MsgBox(Resources.CharTable.Decrypt(1261223190), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Else
                levelNumber = DrillingHelpers.ParseLabCode(MainListBox.Text)
                ' The barcode is found through the project, not the drilling; when it differs from
                ' the fixed value, the user is shown it before being asked to confirm.
                barcode = DrillingHelpers.FindDrillingLevelBarcode(DrillingHelpers.FindDrillingLevel(levelNumber, _drilling), curProject)
                Cursor.Current = Cursors.Default

                If barcode <> [Shared].StringDecryptor.DecodeString(1261222979) Then
                    MsgBox([Shared].StringDecoder.Decode(490694886) & barcode & Resources.StringDecoder2.Decode(1261223163), MsgBoxStyle.Information, SharedState.strDialogTitle)
                End If

                answer = DrillingHelpers.CloseMessagePanel(Me, Resources.StringDecoder2.Decode(1261223193) & CStr(levelNumber) & [Shared].StringDecoder2.DecodeString(490694862), Resources.StringDecoder3.GetString(1261223012), SharedState.strDialogTitle)

                ' Only an explicit Yes deletes; any other answer leaves the layers unchanged.
                If answer = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor

                    'Delete layer
                    _drillingLevel = DrillingHelpers.FindDrillingLevel(levelNumber, _drilling)
                    _drilling.DeleteDrillingLevel(_drillingLevel, True)

                    'renumber the remaining layers
                    newId = 1
                    ' IDs are reassigned in array order, so they stay contiguous from 1;
                    ' DeleteLastDrillingLevelClick relies on this by treating the array length as
                    ' the last ID. Example: layers 1,2,3,4 with 2 deleted become 1,2,3.
                    If _drilling.DrillingLevels IsNot Nothing Then
                        For Each level As B2B6DataProjectSIKB2000DrillingDrillingLevel In _drilling.DrillingLevels
                            level.ID = newId
                            newId += 1
                        Next
                    End If

                    'connect the depth of the following layer
                    If _drilling.DrillingLevels IsNot Nothing Then
                        ' After renumbering, levelNumber names the layer that followed the deleted
                        ' one. Example: delete 2 of 4, the former layer 3 is now 2 and its top
                        ' takes layer 1's bottom, closing the gap.
                        If _drilling.DrillingLevels.Length > 1 Then
                            _drillingLevel = DrillingHelpers.FindDrillingLevel(levelNumber, _drilling)
                            previousLevel = DrillingHelpers.FindDrillingLevel(levelNumber - 1, _drilling)
                            ' When no earlier layer has a positive ID, the top falls back to a
                            ' fixed value instead of a neighbour's bottom.
                            If previousLevel.ID > 0 Then
                                _drillingLevel.DepthTop = previousLevel.DepthBottom
                            Else
                                _drillingLevel.DepthTop = Resources.StringDecoder.GetString(1261223003)
                            End If
                        End If
                        ' With a single layer left, its top is always reset to a fixed value,
                        ' whichever layer was deleted.
                        If _drilling.DrillingLevels.Length = 1 Then
                            _drillingLevel = DrillingHelpers.FindDrillingLevel(1, _drilling)
                            _drillingLevel.DepthTop = [Shared].StringDecoder2.DecodeString(490695064)
                        End If
                    End If

                    If _drilling IsNot Nothing Then
                        If _drilling.DrillingLevels IsNot Nothing Then
                            _drillingLevel = DrillingHelpers.FindDrillingLevel(1, _drilling)
                        End If
                    End If

                    MainListBox.Items.Clear() 'clear combobox view
                    Call InitializeView()
                    ' An empty list selects nothing; the tab titles are refreshed instead.
                    If MainListBox.Items.Count > 0 Then
                        MainListBox.SelectedIndex = 0
                        MainListBox.Focus()
                    Else
                        Call UpdateTabTitles()
                    End If
                End If
            End If
        End If

        Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Appends a layer copied from the one with the highest ID, continuing its depth, clearing the
    ''' copied observation and sample fields, and asking what to do with a copied test trench.
    ''' </summary>
    Private Sub AddDrillingLevelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'add button action
        Dim levelId As Integer
        Dim answer As Double
        Dim newLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel

        ' The flag is lowered for the whole handler and raised again at its end on every path,
        ' while the list is rebuilt and the selection set.
        SharedState.blnTextBoxChanged = False

        'Check Edit Lock
        If _drilling.HandheldEditLock <> [Shared].StringDecoder3.DecodeString(490695055) Then
            ' Adding needs at least one existing layer to copy; with none, only a warning is
            ' shown.
            If _drilling.DrillingLevels Is Nothing Then
                MsgBox(Resources.CharTable.Decrypt(1261223185), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Else
                ' The highest ID, not the array length, picks the template layer, so the new ID is
                ' always one above any existing ID.
                levelId = _drilling.DrillingLevels.Max(Function(level As B2B6DataProjectSIKB2000DrillingDrillingLevel) level.ID)

                If CheckEntries() Then
                    Cursor.Current = Cursors.WaitCursor
                    SaveDrillingName()

                    ' The layer is added only when this notice returns False.
                    If Not ShowBouncedNotice() Then
                        levelId += 1
                        _drillingLevel = DrillingHelpers.FindDrillingLevel(levelId - 1, _drilling)

                        'copy the last layer to the new layer
                        newLevel = DeepCloner.CloneAs(Of B2B6DataProjectSIKB2000DrillingDrillingLevel)(_drillingLevel)
                        newLevel.ID = levelId
                        newLevel.DepthTop = _drillingLevel.DepthBottom
                        ' The new layer starts where the last ended and is 50 deep. Example: a
                        ' last bottom of "120" gives top "120" and bottom "170"; CInt needs
                        ' DepthTop to hold a number.
                        newLevel.DepthBottom = (CInt(newLevel.DepthTop) + 50).ToString()

                        'Set data fields to Nothing
                        newLevel.FieldObservationVerifiedWithLabResult = Nothing
                        newLevel.Stirred = Nothing
                        newLevel.SampleTube = Nothing
                        newLevel.BarcodeSamples = Nothing
                        newLevel.LayerRemark = Nothing

                        ' Without a copied trench the prompt is skipped and answer keeps its
                        ' default 0, which matches neither Cancel nor No, so the layer is added as
                        ' is.
                        If newLevel.TestTrench IsNot Nothing Then
                            Cursor.Current = Cursors.Default
                            answer = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder3.DecodeString(490694912), Resources.StringDecoder.GetString(1261223163), SharedState.strDialogTitle)
                            Cursor.Current = Cursors.WaitCursor
                        End If

                        ' Cancel abandons the new layer; No drops the copied trench; any other
                        ' answer keeps the trench but clears its measurements and barcodes below.
                        If answer <> MsgBoxResult.Cancel Then
                            If answer = MsgBoxResult.No Then
                                newLevel.TestTrench = Nothing
                            End If

                            If newLevel.TestTrench IsNot Nothing Then
                                newLevel.TestTrench.Density = Nothing
                                newLevel.TestTrench.FractionOnSieve = Nothing
                                newLevel.TestTrench.MassSieved = Nothing
                                newLevel.TestTrench.MassAsbestos = Nothing
                                newLevel.TestTrench.BarcodeSamples = Nothing
                            End If

                            'Add new layer
                            _drilling.AddDrillingLevel(newLevel, True)
                            ' The added layer becomes the focused layer and, after the rebuild,
                            ' the last list entry is selected.
                            _drillingLevel = DrillingHelpers.FindDrillingLevel(levelId, _drilling)

                            MainListBox.Items.Clear() 'clear combobox view
                            Call InitializeView()

                            'Set focus to last object
                            MainListBox.SelectedIndex = MainListBox.Items.Count - 1
                        End If
                    End If
                End If
            End If
        End If

        Cursor.Current = Cursors.Default
        SharedState.blnTextBoxChanged = True
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Deletes the highest-numbered layer after confirmation, then refocuses on the new last layer
    ''' and rebuilds the list.
    ''' </summary>
    Private Sub DeleteLastDrillingLevelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'delete the last layer
        Dim answer As Double

        SharedState.blnTextBoxChanged = False

        'Check Edit Lock
        If _drilling.HandheldEditLock <> [Shared].StringDecoder.Decode(490695049) Then
            If CheckEntries() Then
                SaveDrillingName()

                ' An empty list shows a warning and deletes nothing.
                If MainListBox.Items.Count = 0 Then
                    MsgBox(Resources.StringDecoder2.Decode(1261223192), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Else
                    answer = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder3.DecodeString(490694877), Resources.StringDecoder.GetString(1261223163), SharedState.strDialogTitle)

                    If answer = MsgBoxResult.Yes Then
                        Cursor.Current = Cursors.WaitCursor

                        'must be always the last delete
                        _drillingLevel = DrillingHelpers.FindDrillingLevel(_drilling.DrillingLevels.Length, _drilling)
                        _drilling.DeleteDrillingLevel(_drillingLevel, True)
                        MainListBox.SelectedIndex = MainListBox.Items.Count - 1
                    End If

                    ' Runs whatever the answer was, so the focused layer is the highest-ID layer
                    ' and the list is rebuilt even after No.
                    _drillingLevel = DrillingHelpers.FindDrillingLevel(DrillingHelpers.GetMaxLevelId(_drilling), _drilling)

                    MainListBox.Items.Clear() 'clear combobox view
                    Call InitializeView()
                    If MainListBox.Items.Count > 0 Then
                        MainListBox.SelectedIndex = MainListBox.Items.Count - 1
                        MainListBox.Focus()
                    Else
                        Call UpdateTabTitles()
                    End If
                End If
            End If
        End If

        Cursor.Current = Cursors.Default
        SharedState.blnTextBoxChanged = True
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Removes the test trench from the selected layer after confirmation; the layer itself and its
    ''' depths stay unchanged.
    ''' </summary>
    Private Sub RemoveTestTrenchClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'remove the test trench of the selected layer
        Dim levelNumber As Integer
        Dim answer As Double

        Cursor.Current = Cursors.WaitCursor

        If CheckEntries() Then
            SaveDrillingName()
            levelNumber = 0

            ' Entries equal to the fixed value, or lacking the required substring, are refused
            ' with a warning.
            If MainListBox.Text = [Shared].StringDecryptor.DecodeString(1261222979) Or Not MainListBox.Text.Contains(Resources.StringDecoder3.GetString(1261223203)) Then
                Cursor.Current = Cursors.Default
                MsgBox(Resources.StringDecoder2.Decode(1261223195), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Cursor.Current = Cursors.WaitCursor
            Else
                levelNumber = DrillingHelpers.ParseLabCode(MainListBox.Text)
                _drillingLevel = DrillingHelpers.FindDrillingLevel(levelNumber, _drilling)
                Cursor.Current = Cursors.Default

                answer = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder.Decode(490694881) & CStr(levelNumber) & Resources.StringDecoder3.GetString(1261223202), Resources.CharTable.Decrypt(1261223143), SharedState.strDialogTitle)
                Cursor.Current = Cursors.WaitCursor

                ' Only Yes clears the trench; the list is then rebuilt and its first entry
                ' selected.
                If answer = MsgBoxResult.Yes Then
                    _drillingLevel = DrillingHelpers.FindDrillingLevel(levelNumber, _drilling)
                    _drillingLevel.TestTrench = Nothing

                    MainListBox.Items.Clear() 'clear combobox view
                    Call InitializeView()
                    If MainListBox.Items.Count > 0 Then
                        MainListBox.SelectedIndex = 0
                        MainListBox.Focus()
                    Else
                        Call UpdateTabTitles()
                    End If
                End If
            End If
        End If

        Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Collects all ItemList entries into one text and shows it in a message box.
    ''' </summary>
    Private Sub ShowLevelListClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'show the list of entries
        ModeBox.Text = [Shared].StringDecoder3.DecodeString(490694876)
        Dim msgText As String = [Shared].StringDecryptor.DecodeString(1261222979)

        For counter As Integer = 0 To ItemList.Items.Count - 1
            ' A separator is inserted only while the built text differs from this fixed value,
            ' then each item's text is appended.
            If msgText <> [Shared].StringDecoder.Decode(490695054) Then
                msgText &= [Shared].StringDecoder3.DecodeString(490694879)
            End If
            msgText &= ItemList.Items(counter).ToString()
        Next

        Call MsgBox(msgText, MsgBoxStyle.Information, SharedState.strDialogTitle)
    End Sub

    ''' <summary>
    ''' Navigation runs only while blnComboBoxChanged is set; blnCheckBoxChanged is lowered around
    ''' the call and raised again afterwards.
    ''' </summary>
    Private Sub OnModeBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModeBox.SelectedIndexChanged
        If SharedState.blnComboBoxChanged Then
            SharedState.blnCheckBoxChanged = False
            Call FillItemsForMode()
            SharedState.blnCheckBoxChanged = True
        End If
    End Sub
End Class
End Namespace

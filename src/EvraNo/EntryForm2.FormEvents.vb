Imports System.ComponentModel
Imports [Shared]

Namespace EvraNo
Partial Public Class EntryForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of these load steps matters. The flag is lowered before handlers are attached and
    ''' lists are filled, so OnComboBoxTextChanged ignores text changes made while filling. The
    ''' sample is looked up before PopulateComboBoxes because that method reads its Colour and
    ''' Deviation. The flag is raised only after the fields hold the loaded values, so later edits
    ''' by the user are acted on.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        SharedState.blnComboBoxChanged = False
        WireTextChangedHandlers()
        ' Finds the sample by intcurGWMID and curGaugetube and keeps it in _groundWaterSample,
        ' which CommitSampleEdits and OnBarcodesClick later rely on.
        _groundWaterSample = DrillingHelpers.FindGroundWaterSample(intcurGWMID, curGaugetube)
        PopulateComboBoxes()
        PopulateSampleFields(curDrilling.ID)
        SharedState.blnComboBoxChanged = True
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        ' Reinstates the form's main menu as the last step of load.
        Menu = _mainMenu
    End Sub


    ''' <summary>
    ''' Decides whether the form may close. If validation fails, the close is cancelled, the form
    ''' stays open and CommitSampleEdits is skipped, so nothing is written until the values pass.
    ''' </summary>
    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        ' RestoreFocus runs before validation, and the soft keyboard is disabled whether or not
        ' the close goes ahead.
        RestoreFocus()
        KeyboardInputPanel.Enabled = False
        If ValidateDepthRange() = False Then
            e.Cancel = True
        Else
            CommitSampleEdits()
        End If
        ' The cursor and menu are reset on both paths, including a cancelled close.
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Copies the chosen unit into clarityTextBox. It does nothing while the flag is down, which
    ''' covers the whole of OnFormLoad.
    ''' </summary>
    Private Sub OnComboBoxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clarityComboBox.TextChanged
        If SharedState.blnComboBoxChanged = False Then Exit Sub
        clarityTextBox.Text = clarityComboBox.Text
        ' One particular unit entry is shown in the text box as a different fixed text rather than
        ' as itself.
        If clarityComboBox.Text = Resources.StringDecoder.GetString(1261223135) Then
            clarityTextBox.Text = [Shared].StringDecoder.Decode(490695054)
        End If
        ' For one other unit entry, focus moves to clarityTextBox and the caret goes after its
        ' last character, so the user can type on from the copied text.
        If SharedState.blnComboBoxChanged And clarityComboBox.Text = Resources.StringDecoder3.GetString(1261223005) Then
            clarityTextBox.Focus()
            clarityTextBox.SelectionStart = Len(clarityTextBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Edits are committed first so the sample-bottle form opens on the current values. It receives
    ''' the project, the drilling, the gauge tube and the ID of the loaded sample.
    ''' </summary>
    Private Sub OnBarcodesClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles barcodesMenuItem.Click
        CommitSampleEdits()
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' ShowDialog blocks until the child form closes, and Using disposes it afterwards, so each
        ' click builds a fresh form.
        Using rp As New GroundWaterSampleForm
            rp.curProject = curProject
            rp.curDrilling = curDrilling
            rp.curPeilbuis = curGaugetube
            rp.intcurGWMID = _groundWaterSample.ID
            rp.ShowDialog()
        End Using
        Menu = _mainMenu
    End Sub

    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveFileMenuItem.Click
        ' Commits the form's fields before handing the same sender and event args to
        ' MainForm2's cmdSave_Click, so the edits are in place before that call.
        CommitSampleEdits()
        My.Forms.MainForm2.cmdSave_Click(sender, e)
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Fills four lists in a fixed order. Item positions matter because a stored value that is not
    ''' in a list is inserted at index 1, just after the first item.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        inflowComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223172))
        inflowComboBox.Items.Add(Resources.StringDecoder.GetString(1261223182))
        inflowComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223168))
        inflowComboBox.Items.Add([Shared].StringDecoder.Decode(490694876))
        inflowComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223175))
        inflowComboBox.Items.Add(Resources.StringDecoder.GetString(1261222976))
        ' Assigning to Text shows this initial value even when it matches no list item.
        inflowComboBox.Text = Resources.CharTable.Decrypt(1261222980)

        TypeComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223171))
        TypeComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490694825))
        TypeComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490694846))
        TypeComboBox.Items.Add(Resources.CharTable.Decrypt(1261223275))
        TypeComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223170))
        TypeComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490694824))
        TypeComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490694841))
        TypeComboBox.Items.Add(Resources.CharTable.Decrypt(1261223274))
        TypeComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223181))
        TypeComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490694827))
        TypeComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490694840))
        TypeComboBox.Items.Add(Resources.CharTable.Decrypt(1261223285))
        TypeComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223180))
        TypeComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490694826))
        TypeComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695142))
        TypeComboBox.Items.Add(Resources.CharTable.Decrypt(1261222980))
        ' The 16 fixed colour entries are added above, and the default text is set before any
        ' stored value is checked.
        TypeComboBox.Text = Resources.StringDecoder2.Decode(1261222983)
        'Controleer reeds ingevoerde waarde
        Dim bDAargmedegedeeld As Boolean = False
        ' If the sample's stored colour is not among the items, it is inserted at index 1. With
        ' the 16 fixed items, it becomes the second entry and the list grows to 17, so the stored
        ' value stays selectable.
        If _groundWaterSample.Colour IsNot Nothing Then
            For Each strwaarde As String In TypeComboBox.Items
                If strwaarde = _groundWaterSample.Colour Then
                    bDAargmedegedeeld = True
                End If
            Next
            If bDAargmedegedeeld = False Then
                TypeComboBox.Items.Insert(1, _groundWaterSample.Colour)
            End If
        End If
        ' The shared colour value is skipped when it equals one fixed text. Otherwise it is
        ' inserted at index 1 when absent, landing above the sample's own value if both are
        ' inserted.
        If SharedState.strKleurGrondwater = Resources.StringDecoder.GetString(1261222976) Then
        Else
            bDAargmedegedeeld = False
            For Each strwaarde As String In TypeComboBox.Items
                If strwaarde = SharedState.strKleurGrondwater Then
                    bDAargmedegedeeld = True
                End If
            Next
            If bDAargmedegedeeld = False Then
                TypeComboBox.Items.Insert(1, SharedState.strKleurGrondwater)
            End If
        End If

        clarityComboBox.Items.Add([Shared].StringDecoder.Decode(490694879))
        clarityComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223174))
        clarityComboBox.Items.Add(Resources.StringDecoder.GetString(1261223177))
        clarityComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223171))
        clarityComboBox.Items.Add([Shared].StringDecoder.Decode(490694878))
        clarityComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223169))
        clarityComboBox.Items.Add(Resources.StringDecoder.GetString(1261223176))
        clarityComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223109))
        clarityComboBox.Items.Add([Shared].StringDecoder.Decode(490695054))
        ' SelectedText replaces only the selected part of the edit box. The flag is still down, so
        ' any text change this causes does not reach clarityTextBox.
        clarityComboBox.SelectedText = [Shared].StringDecoder2.DecodeString(490695055)

        'ComboBox afwijking
        CategoryComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490694843))
        ' The deviation list gets 10 fixed entries, then the same check-and-insert steps as
        ' colour, using the sample's Deviation and the shared deviation value.
        CategoryComboBox.Items.Add(Resources.CharTable.Decrypt(1261223284))
        CategoryComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223183))
        CategoryComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490694821))
        CategoryComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490694842))
        CategoryComboBox.Items.Add(Resources.CharTable.Decrypt(1261223287))
        CategoryComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223182))
        CategoryComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490694820))
        CategoryComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695142))
        CategoryComboBox.Items.Add(Resources.CharTable.Decrypt(1261222980))
        CategoryComboBox.SelectedText = Resources.StringDecoder2.Decode(1261222983)
        'Controleer reeds ingevoerde waarde
        bDAargmedegedeeld = False
        ' The flag was reset just above, so this check starts fresh. A Nothing deviation skips it
        ' entirely.
        If _groundWaterSample.Deviation IsNot Nothing Then
            For Each strwaarde As String In CategoryComboBox.Items
                If strwaarde = _groundWaterSample.Deviation Then
                    bDAargmedegedeeld = True
                End If
            Next
            If bDAargmedegedeeld = False Then
                CategoryComboBox.Items.Insert(1, _groundWaterSample.Deviation)
            End If
        End If
        ' As with colour, a shared deviation equal to the fixed text is ignored. Any other absent
        ' value goes in at index 1.
        If SharedState.strAfwijkingGrondwater = Resources.StringDecoder.GetString(1261222976) Then
        Else
            bDAargmedegedeeld = False
            For Each strwaarde As String In CategoryComboBox.Items
                If strwaarde = SharedState.strAfwijkingGrondwater Then
                    bDAargmedegedeeld = True
                End If
            Next
            If bDAargmedegedeeld = False Then
                CategoryComboBox.Items.Insert(1, SharedState.strAfwijkingGrondwater)
            End If
        End If
    End Sub
End Class
End Namespace

Imports [Shared]

Namespace EvraNo
''' <summary>
''' Screen for one batch inspection that shows three parallel kinds of links on the batch form:
''' level lists, volume measurements and GPS series measurements. Each kind has its own combobox,
''' name label, New and Open buttons, and link and delete menu items. The flow for each kind is:
''' fill the combobox from the matching array on objPartijkeuring, then resolve the selected entry
''' to a name in curProject, then show or hide the controls depending on whether that array exists.
''' The SharedState change flags are switched off around every refill done by code, so the
''' SelectedIndexChanged handlers run only for user picks.
''' </summary>
Public Class BatchMeasurementForm

    ''' <summary>
    ''' The caller sets this before showing the form. It is passed to every child screen and to
    ''' every helper that turns a stored ID into a name, so every lookup here resolves within this
    ''' project.
    ''' </summary>
    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' The batch being inspected, also set by the caller. After a new link is created, its Form is
    ''' replaced with objPartijkeuring so the child editor receives the updated links.
    ''' </summary>
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    ''' <summary>
    ''' Working batch form whose arrays feed all three comboboxes. It is reloaded from
    ''' curPartijkeuring through GetOrCreateForm on load and after every dialog that can change the
    ''' links.
    ''' </summary>
    Private objPartijkeuring As New B2B6DataProjectSIKB1000BatchForm
    ''' <summary>
    ''' The level list entry currently selected in the combobox. Delete and the name label use its
    ''' LevelListID, which is stored as a string and parsed to an integer each time it is used.
    ''' </summary>
    Private objPartijWaterpasstaat As New B2B6DataProjectSIKB1000BatchFormBatchLevelList
    ''' <summary>
    ''' The current volume measurement entry. Its GroundworkVolumeMeasurementID string links the
    ''' entry to the project-level measurement.
    ''' </summary>
    Private objPartijVolumeMeting As New B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement
    ''' <summary>
    ''' The current GPS series entry. Its GpsSeriesMeasurementID string links the entry to the
    ''' project-level series.
    ''' </summary>
    Private objPartijGpsSerieMeting As New B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement
    Private blnAfsluiten As Boolean = True
    Private blnWaterpasstaatvorigeOK As Boolean = True
    Private blnVolumemetingvorigeOK As Boolean = True
    Private blnGpsSeriemetingvorigeOK As Boolean = True
    Private intcboPartijWaterpasStaatIDIndex As Integer

    ''' <summary>
    ''' The order of steps matters here. Change handling is switched off before the comboboxes are
    ''' bound, and the name labels are filled only after binding, because they read the combobox
    ''' text.
    ''' </summary>
    Private Sub BatchMeasurementForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Start wachtcursor
        Cursor.Current = Cursors.WaitCursor
        ' The GotFocus and Popup handlers are attached before any data is loaded, so menu enabling
        ' follows the message panel from the first focus change onward.
        SetTextBoxHandlers()
        'Schakel test op wisselingen van TextBox tijdelijk uit
        SharedState.blnTextBoxChanged = False
        ' With this flag False, setting DataSource and SelectedIndex in the fill routines does not
        ' run the SelectedIndexChanged handlers, which would otherwise overwrite the current
        ' entries while the form is still half loaded.
        SharedState.blnComboBoxChanged = False
        ' Must run after objPartijkeuring is loaded, because all three fill routines bind to its
        ' arrays.
        InitFieldNamesAndUnits()
        'Haal alle records van de Partijkeuring
        objPartijkeuring = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        'Vul alle comboboxen met waarden
        VullenComboBoxPartijWaterpasstaat(0)
        ' Each combobox starts on its first item. When a kind has no array, its combobox is left
        ' unbound and no index is set.
        VullenComboBoxPartijVolumeMeting(0)
        VullenComboBoxPartijGpsSerieMeting(0)
        ' Fills the batch ID and name, then the three name labels. Each name label also sets the
        ' visibility of its group of controls.
        LoadFormData()
        'Maak test op wisselingen van TextBox weer mogelijk
        SharedState.blnTextBoxChanged = True
        ' Change handling is switched back on only now, so the first selection made by the user is
        ' the first one that reaches the handlers.
        SharedState.blnComboBoxChanged = True
        'Stop wachtcursor
        Cursor.Current = Cursors.Default
        ' Every handler in this class ends by assigning mainMenu1 to the form menu again.
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Closing is cancelled whenever ControlIsValid returns False, so the form stays open.
    ''' </summary>
    Private Sub BatchMeasurementForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If ControlIsValid() Then
            Cursor.Current = Cursors.WaitCursor
        Else
            e.Cancel = True
        End If
        ' Runs whether or not closing was cancelled. Setting Enabled raises
        ' LocalSipPanel_EnabledChanged, which collapses the layout for the input panel.
        LocalSipPanel.Enabled = False
        Cursor.Current = Cursors.Default
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Opens the project info screen as a modal dialog for this project and batch, with summary
    ''' type 5.
    ''' </summary>
    Private Sub ViewSamplePlanMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewSamplePlanMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Using form21 As ProjectInfoForm = New ProjectInfoForm
            form21.curProject = curProject
            form21.curPartijkeuring = curPartijkeuring
            form21.intSamenvattingType = 5
            form21.ShowDialog()
            ' The default cursor is restored inside the Using block, after ShowDialog returns, so
            ' the wait cursor covers only the time spent building the dialog.
            Cursor.Current = Cursors.Default
        End Using
        Me.Menu = mainMenu1
    End Sub

    Private Sub SaveFileMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveFileMenuItem.Click
        ' Saving is handed to the shared save command, with the menu click's sender and event
        ' arguments passed on unchanged.
        My.Forms.MainForm2.cmdSave_Click(sender, e)
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Does nothing while a message panel is still open; it acts only once SharedState.MessagePanel
    ''' has been disposed.
    ''' </summary>
    Private Sub NextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextMenuItem.Click
        ' Opens the batch tools screen after validation. Change handling is off during validation,
        ' back on while the child dialog runs, and off again while this form reloads.
        If SharedState.MessagePanel.IsDisposed Then
            SharedState.blnTextBoxChanged = False
            SharedState.blnComboBoxChanged = False
            If ControlIsValid() Then
                Cursor.Current = Cursors.WaitCursor
                ' Set before the dialog opens. If the flag is still True when BatchToolsForm
                ' returns, this screen closes as well. If anything set it False during the dialog,
                ' this screen stays open and reloads its batch form.
                SharedState.blnCloseCallingForm = True
                SharedState.blnTextBoxChanged = True
                SharedState.blnComboBoxChanged = True
                Using NewForm As BatchToolsForm = New BatchToolsForm
                    NewForm.curProject = curProject
                    NewForm.curPartijkeuring = curPartijkeuring
                    NewForm.ShowDialog()
                    Cursor.Current = Cursors.Default
                End Using
                ' Close raises the Closing handler at once. The statements after this still run
                ' afterwards.
                If SharedState.blnCloseCallingForm Then Me.Close()
                SharedState.blnTextBoxChanged = False
                SharedState.blnComboBoxChanged = False
                ' The tools screen received curPartijkeuring, so the working form is fetched again
                ' in case its links changed while the dialog was open.
                objPartijkeuring = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            End If
            SharedState.blnTextBoxChanged = True
            SharedState.blnComboBoxChanged = True
            Cursor.Current = Cursors.Default
        End If
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Runs only for user selections, because every refill done by code clears blnComboBoxChanged
    ''' first. The combobox text is parsed to an integer and used as the entry number, the same kind
    ''' of number that New assigns as ID. For example, picking the item shown as 2 makes the entry
    ''' numbered 2 the current one, and the label then shows the name of its linked level list.
    ''' </summary>
    Private Sub LevelListComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelListComboBox.SelectedIndexChanged
        If SharedState.blnComboBoxChanged Then
            SharedState.blnTextBoxChanged = False
            Cursor.Current = Cursors.WaitCursor
            'Wijzig huidige waarde van combobox in huidige batches en toon het type
            SharedState.blnTextBoxChanged = False
            objPartijWaterpasstaat = DrillingHelpers.FindSIKB1000BatchLevel(DrillingHelpers.ParseIntegerSafe(Me.LevelListComboBox.Text), objPartijkeuring)
            VullenlblPartijWaterpasStaatNaam()
            ' Focus returns to the combobox, so arrow-key navigation carries on from it.
            Me.LevelListComboBox.Focus()
            SharedState.blnTextBoxChanged = True
            Cursor.Current = Cursors.Default
            SharedState.blnTextBoxChanged = True
        End If
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Creates a new level list in the project, links it to the batch as the next entry and opens
    ''' it in the editor. When IsAuthorised fails, only the flags, the cursor and the menu are
    ''' reset.
    ''' </summary>
    Private Sub NewLevelListButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewLevelListButton.Click
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        If SharedState.IsAuthorised(Global.Resources.StringDecoder2.Decode(1261223464), True) Then
            'Nieuwe invoer gaat goed
            Cursor.Current = Cursors.WaitCursor
            Dim intNewIndexID As Integer = 0
            ' A placeholder name is shown until the editor returns and the label is resolved
            ' again.
            Me.LevelListNameLabel.Text = StringDecoder2.DecodeString(490695055)
            'Bepaal nieuwe IndexID
            If Not IsNothing(objPartijkeuring.BatchLevelLists) Then
                ' The new number is the count plus 1. If the batch already has 3 level list
                ' entries, the new entry gets ID 4.
                intNewIndexID = DrillingHelpers.CountBatchLevelLists(objPartijkeuring) + 1
            Else
                intNewIndexID = 1
            End If
            'Maak nieuwe partijwaterpasstaat aan
            Dim curPartijWaterpasstaat As New B2B6DataProjectSIKB1000BatchFormBatchLevelList
            curPartijWaterpasstaat.ID = intNewIndexID
            ' The project-level list is named from the batch name, a resource string and the new
            ' number, so that the new number appears in its name. The project ID that
            ' EnsureLevelList returns is stored as a string in LevelListID.
            curPartijWaterpasstaat.LevelListID = CStr(DrillingHelpers.EnsureLevelList(curPartijkeuring.BatchName & StringDecoder3.DecodeString(490695652) & CStr(intNewIndexID), curProject))
            blnWaterpasstaatvorigeOK = False
            objPartijkeuring.AddBatchLevelList(curPartijWaterpasstaat, True)
            ' The new entry becomes the current one before the editor opens, so the Open button
            ' and Delete act on it afterwards.
            objPartijWaterpasstaat = DrillingHelpers.FindSIKB1000BatchLevel(intNewIndexID, objPartijkeuring)
            ' Writes the updated form back to the batch, so MainForm3 receives a batch that
            ' already contains the new link.
            curPartijkeuring.Form = objPartijkeuring
            ' Change handling is on during the dialog, so the editor's own handlers react to
            ' input. It is switched off again straight after the dialog for the refill.
            SharedState.blnTextBoxChanged = True
            SharedState.blnComboBoxChanged = True
            Using form As MainForm3 = New MainForm3
                form.curProject = curProject
                form.intCallingTool = 5
                form.curPartijkeuring = curPartijkeuring
                ' The editor is opened directly on the new project-level list through the ID just
                ' stored, with its name marked as not yet validated.
                form.intcboWaterpasStaatIndex = DrillingHelpers.ParseIntegerSafe(curPartijWaterpasstaat.LevelListID)
                form.blnWaterpasStaatNaamIsValidated = False
                form.ShowDialog()
            End Using
            SharedState.blnTextBoxChanged = False
            SharedState.blnComboBoxChanged = False
            If Not IsNothing(objPartijkeuring.BatchLevelLists) Then
                ' Selects the last entry in the array. With 4 entries that is index 3. If the
                ' array is Nothing after the dialog, the combobox is unbound instead.
                VullenComboBoxPartijWaterpasstaat(objPartijkeuring.BatchLevelLists.Count() - 1)
            Else
                LevelListComboBox.DataSource = Nothing
            End If
            VullenlblPartijWaterpasStaatNaam()
            VoorwaardelijkeMenuItemsWaterpasstaten()
            ' Stores the combobox position after the refill.
            intcboPartijWaterpasStaatIDIndex = Me.LevelListComboBox.SelectedIndex
        End If
        Cursor.Current = Cursors.Default
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Opens the currently shown level list in the editor, then refreshes the combobox only if the
    ''' number of entries changed while the editor was open.
    ''' </summary>
    Private Sub GoToLevelListButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToLevelListButton.Click
        Cursor.Current = Cursors.WaitCursor
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        Dim intAantal As Integer = 0
        ' The count taken before the dialog. A missing array counts as 0, so any entry that
        ' appears during the dialog triggers a refill.
        If Not IsNothing(objPartijkeuring.BatchLevelLists) Then intAantal = objPartijkeuring.BatchLevelLists.Length
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Using form As MainForm3 = New MainForm3
            form.curProject = curProject
            form.intCallingTool = 5
            form.curPartijkeuring = curPartijkeuring
            ' The list to open is found by the name in the label, not by the entry's ID, so the
            ' label must show the current entry's name before this runs.
            form.intcboWaterpasStaatIndex = DrillingHelpers.FindLevelListIdByName(Me.LevelListNameLabel.Text, curProject)
            form.blnWaterpasStaatNaamIsValidated = False
            form.ShowDialog()
        End Using
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        If Not IsNothing(objPartijkeuring.BatchLevelLists) Then
            ' When the length differs, the combobox is rebuilt on the last entry. When it is
            ' unchanged, the current selection is kept.
            If intAantal <> objPartijkeuring.BatchLevelLists.Length Then
                VullenComboBoxPartijWaterpasstaat(objPartijkeuring.BatchLevelLists.Count() - 1)
            End If
            ' The name is read again by the current entry's LevelListID, because it may have been
            ' renamed in the editor.
            Me.LevelListNameLabel.Text = DrillingHelpers.GetLevelListName(DrillingHelpers.ParseIntegerSafe(objPartijWaterpasstaat.LevelListID), curProject)
        Else
            LevelListComboBox.DataSource = Nothing
        End If
        ' Resolves the label once more from the combobox text and updates visibility, which covers
        ' both the changed and the unchanged case.
        VullenlblPartijWaterpasStaatNaam()
        VoorwaardelijkeMenuItemsWaterpasstaten()
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Lets the user choose which existing project level lists are linked to this batch. The choice
    ''' happens in MeasureItemsForm, driven by its strMeetitems value.
    ''' </summary>
    Private Sub LinkLevelListsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLevelListsMenuItem.Click
        If ControlIsValid() Then
            Cursor.Current = Cursors.WaitCursor
            Using form As MeasureItemsForm = New MeasureItemsForm
                form.Text = Global.Resources.StringDecoder3.GetString(1261223416)
                form.curProject = curProject
                form.curPartijkeuring = curPartijkeuring
                form.strMeetitems = StringDecoder3.DecodeString(490694705)
                form.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            ' The link screen edits curPartijkeuring, so the working form is reloaded before the
            ' combobox is filled again at its first item.
            objPartijkeuring = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            VullenComboBoxPartijWaterpasstaat(0)
            VullenlblPartijWaterpasStaatNaam()
        End If
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Removes the current level list link after asking for confirmation. The project-level list
    ''' itself is deleted only when this batch is its only user.
    ''' </summary>
    Private Sub DeleteLevelListMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteLevelListMenuItem.Click
        ' Stays 0 when neither confirmation is shown, which happens when the split below yields 0
        ' names. 0 never equals MsgBoxResult.Yes, so nothing is deleted in that case.
        Dim dblAntwoord As Double
        Dim intAantalPartijen As Integer
        Dim objLevelList As B2B6DataProjectLevelList
        ' Acts only on a combobox that has items and is shown. The controls are hidden when the
        ' array is Nothing.
        If LevelListComboBox.Items.Count > 0 And LevelListComboBox.Visible Then
            'Bepaal aan hoeveel partijen deze waterpasstaat gekoppeld is
            Dim strPartijen As String = DrillingHelpers.GetBatchNameForLevelList(DrillingHelpers.FindLevelListById(DrillingHelpers.ParseIntegerSafe(objPartijWaterpasstaat.LevelListID), curProject), curProject)
            ' The batches that use this list come back as one string of names joined by a
            ' delimiter. Splitting it gives the count, so two names joined by the delimiter give
            ' 2.
            intAantalPartijen = DrillingHelpers.SplitByDelimiter(strPartijen, StringDecoder2.DecodeString(490694846)).Length
            If intAantalPartijen = 1 Then
                ' A single user gets its own confirmation text, and shared use gets another. The
                ' answer from the message panel is compared with MsgBoxResult.Yes.
                dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder3.GetString(1261223441), StringDecoder.Decode(490695156), SharedState.strDialogTitle)
            End If
            If intAantalPartijen > 1 Then
                dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder2.Decode(1261223467), Global.Resources.StringDecoder3.GetString(1261223012), SharedState.strDialogTitle)
            End If
            If dblAntwoord = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                objLevelList = DrillingHelpers.FindLevelListById(DrillingHelpers.ParseIntegerSafe(objPartijWaterpasstaat.LevelListID), curProject)
                If intAantalPartijen = 1 Then
                    ' The project-level list is removed only when no other batch refers to it.
                    ' When it is shared, only this batch's link is removed.
                    curProject.DeleteLevelList(objLevelList, True)
                End If
                objPartijkeuring.DeleteBatchLevelList(objPartijWaterpasstaat, True)
                ' Runs right after the removal and before the refill below, so the combobox is
                ' rebuilt from the entries as they stand after the delete.
                DrillingHelpers.RebuildSIKB1000BatchLevelIDs(objPartijkeuring)
            End If
            ' The combobox is refilled even when the answer was No. Combo change handling is not
            ' switched off in this handler, so setting SelectedIndex here also runs
            ' LevelListComboBox_SelectedIndexChanged, and the next line then sets the current
            ' entry again.
            VullenComboBoxPartijWaterpasstaat(0)
            objPartijWaterpasstaat = DrillingHelpers.FindSIKB1000BatchLevel(0, objPartijkeuring)
            VullenlblPartijWaterpasStaatNaam()
            intcboPartijWaterpasStaatIDIndex = Me.LevelListComboBox.SelectedIndex
        End If
        ' Only the text box flag is restored here. This handler never cleared the combobox flag.
        SharedState.blnTextBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Same pattern as the level list handler: the combobox text is parsed as the entry number and
    ''' resolved on objPartijkeuring to the current volume measurement entry, and the label then
    ''' shows the name of the linked measurement.
    ''' </summary>
    Private Sub VolumeMeasurementComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeMeasurementComboBox.SelectedIndexChanged
        If SharedState.blnComboBoxChanged Then
            SharedState.blnTextBoxChanged = False
            Cursor.Current = Cursors.WaitCursor
            'Wijzig huidige waarde van combobox in huidige batches en toon het type
            SharedState.blnTextBoxChanged = False
            objPartijVolumeMeting = DrillingHelpers.FindSIKB1000BatchVolumeMeasurement(DrillingHelpers.ParseIntegerSafe(Me.VolumeMeasurementComboBox.Text), objPartijkeuring)
            VullenlblPartijVolumeMetingNaam()
            Me.VolumeMeasurementComboBox.Focus()
            SharedState.blnTextBoxChanged = True
            Cursor.Current = Cursors.Default
            SharedState.blnTextBoxChanged = True
        End If
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Creates a groundwork volume measurement in the project, links it to the batch as the next
    ''' entry and opens it in the volume editor. The flag handling around the dialog is the same as
    ''' for a new level list.
    ''' </summary>
    Private Sub NewVolumeMeasurementButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewVolumeMeasurementButton.Click
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        If SharedState.IsAuthorised(Global.Resources.StringDecoder3.GetString(1261223440), True) Then
            'Nieuwe invoer gaat goed
            Cursor.Current = Cursors.WaitCursor
            Dim intNewIndexID As Integer = 0
            ' Placeholder text is shown until the editor returns.
            Me.VolumeMeasurementNameLabel.Text = Global.Resources.StringDecoder2.Decode(1261222983)
            'Bepaal nieuwe IndexID
            If Not IsNothing(objPartijkeuring.BatchVolumeMeasurements) Then
                ' The next number is the current count plus 1, or 1 when the batch has no volume
                ' array yet.
                intNewIndexID = DrillingHelpers.CountVolumeMeasurements(objPartijkeuring) + 1
            Else
                intNewIndexID = 1
            End If
            'Maak nieuwe partijvolumemeting aan
            Dim curPartijVolumeMeting As New B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement
            curPartijVolumeMeting.ID = intNewIndexID
            ' The measurement is named from the batch name, a resource string and the new number.
            ' The project ID that is returned is kept as a string on the link entry.
            curPartijVolumeMeting.GroundworkVolumeMeasurementID = CStr(DrillingHelpers.AddGroundworkVolumeMeasurement(curPartijkeuring.BatchName & Global.Resources.StringDecoder.GetString(1261223444) & CStr(intNewIndexID), curProject))
            blnVolumemetingvorigeOK = False
            objPartijkeuring.AddBatchVolumeMeasurement(curPartijVolumeMeting, True)
            objPartijVolumeMeting = DrillingHelpers.FindSIKB1000BatchVolumeMeasurement(intNewIndexID, objPartijkeuring)
            ' The batch must carry the new link before LevelingVolumeForm opens, because the
            ' editor receives curPartijkeuring.
            curPartijkeuring.Form = objPartijkeuring
            SharedState.blnTextBoxChanged = True
            SharedState.blnComboBoxChanged = True
            Using form As LevelingVolumeForm = New LevelingVolumeForm
                form.curProject = curProject
                form.intCallingTool = 5
                form.curPartijkeuring = curPartijkeuring
                ' The editor opens on the project-level measurement just created, with its name
                ' not yet validated.
                form.intcboVolumemetingIndex = DrillingHelpers.ParseIntegerSafe(curPartijVolumeMeting.GroundworkVolumeMeasurementID)
                form.blnVolumeNaamIsValidated = False
                form.ShowDialog()
            End Using
            SharedState.blnTextBoxChanged = False
            SharedState.blnComboBoxChanged = False
            If Not IsNothing(objPartijkeuring.BatchVolumeMeasurements) Then
                ' Reselects the last entry. If the dialog left the array as Nothing, the combobox
                ' is unbound and its controls are hidden by the next two calls.
                VullenComboBoxPartijVolumeMeting(objPartijkeuring.BatchVolumeMeasurements.Count() - 1)
            Else
                VolumeMeasurementComboBox.DataSource = Nothing
            End If
            VullenlblPartijVolumeMetingNaam()
            VoorwaardelijkeMenuItemsVolumeMetingen()
        End If
        Cursor.Current = Cursors.Default
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Opens the shown volume measurement in the editor. The volume array length is recorded first,
    ''' so it can be compared after the dialog.
    ''' </summary>
    Private Sub GoToVolumeMeasurementButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToVolumeMeasurementButton.Click
        Cursor.Current = Cursors.WaitCursor
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        Dim intAantal As Integer = 0
        ' The count is 0 when the array is Nothing.
        If Not IsNothing(objPartijkeuring.BatchVolumeMeasurements) Then intAantal = objPartijkeuring.BatchVolumeMeasurements.Length
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Using form As LevelingVolumeForm = New LevelingVolumeForm
            form.curProject = curProject
            form.intCallingTool = 5
            form.curPartijkeuring = curPartijkeuring
            ' The measurement is found by the text in the name label, which must therefore be
            ' current before the click.
            form.intcboVolumemetingIndex = DrillingHelpers.FindGroundworkVolumeId(Me.VolumeMeasurementNameLabel.Text, curProject)
            form.blnVolumeNaamIsValidated = False
            form.ShowDialog()
        End Using
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        If Not IsNothing(objPartijkeuring.BatchVolumeMeasurements) Then
            ' The combobox is rebuilt on the last entry only when the number of links changed
            ' during the dialog.
            If intAantal <> objPartijkeuring.BatchVolumeMeasurements.Length Then
                VullenComboBoxPartijVolumeMeting(objPartijkeuring.BatchVolumeMeasurements.Count() - 1)
            End If
            ' The name is read again by ID, so a rename made in the editor shows up.
            Me.VolumeMeasurementNameLabel.Text = DrillingHelpers.GetGroundworkVolumeName(DrillingHelpers.ParseIntegerSafe(objPartijVolumeMeting.GroundworkVolumeMeasurementID), curProject)
        Else
            VolumeMeasurementComboBox.DataSource = Nothing
        End If
        VullenlblPartijVolumeMetingNaam()
        VoorwaardelijkeMenuItemsVolumeMetingen()
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Lets the user link existing project volume measurements to the batch through
    ''' MeasureItemsForm, then reloads the working form and refills the combobox at its first item.
    ''' </summary>
    Private Sub LinkVolumeMeasurementsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkVolumeMeasurementsMenuItem.Click
        If ControlIsValid() Then
            Cursor.Current = Cursors.WaitCursor
            Using form As MeasureItemsForm = New MeasureItemsForm
                form.Text = StringDecoder.Decode(490695654)
                form.curProject = curProject
                form.curPartijkeuring = curPartijkeuring
                form.strMeetitems = Global.Resources.StringDecoder.GetString(1261222927)
                form.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            ' Reloaded because the link screen works on curPartijkeuring, not on this form's
            ' working copy.
            objPartijkeuring = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            VullenComboBoxPartijVolumeMeting(0)
            VullenlblPartijVolumeMetingNaam()
        End If
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Deletes the current volume measurement link, and the project-level measurement too when no
    ''' other batch uses it.
    ''' </summary>
    Private Sub DeleteVolumeMeasurementMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteVolumeMeasurementMenuItem.Click
        Dim dblAntwoord As Double
        Dim intAantalPartijen As Integer
        Dim objVolumeMeting As B2B6DataProjectGroundworkVolumeMeasurement
        ' Guarded like the level list delete: there must be at least one item and the controls
        ' must be shown.
        If VolumeMeasurementComboBox.Items.Count > 0 And VolumeMeasurementComboBox.Visible Then
            'Bepaal aan hoeveel partijen deze volumemeting gekoppeld is
            Dim strPartijen As String = DrillingHelpers.BuildBatchName(DrillingHelpers.FindGroundworkVolumeById(DrillingHelpers.ParseIntegerSafe(objPartijVolumeMeting.GroundworkVolumeMeasurementID), curProject), curProject)
            ' The count comes from splitting the joined batch names returned for the measurement.
            ' An empty result leaves the answer at 0, so nothing is deleted.
            intAantalPartijen = DrillingHelpers.SplitByDelimiter(strPartijen, Global.Resources.StringDecoder2.Decode(1261223414)).Length
            If intAantalPartijen = 1 Then
                dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, StringDecoder.Decode(490695649), Global.Resources.CharTable.Decrypt(1261223143), SharedState.strDialogTitle)
            End If
            If intAantalPartijen > 1 Then
                dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder3.GetString(1261223443), StringDecoder.Decode(490695156), SharedState.strDialogTitle)
            End If
            If dblAntwoord = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                objVolumeMeting = DrillingHelpers.FindGroundworkVolumeById(DrillingHelpers.ParseIntegerSafe(objPartijVolumeMeting.GroundworkVolumeMeasurementID), curProject)
                ' With a single user, the project copy goes first. The batch link is removed in
                ' every Yes case.
                If intAantalPartijen = 1 Then
                    curProject.DeleteGroundworkVolumeMeasurement(objVolumeMeting, True)
                End If
                ' Removal is followed by reindexing before the combobox is rebuilt from the array.
                objPartijkeuring.DeleteBatchVolumeMeasurement(objPartijVolumeMeting, True)
                DrillingHelpers.RebuildSIKB1000BatchVolumeMeasurementIDs(objPartijkeuring)
            End If
            ' Refilled at index 0 whatever the answer was. Combo change handling is still on here,
            ' so the change handler also runs before the current entry is set explicitly on the
            ' next line.
            VullenComboBoxPartijVolumeMeting(0)
            objPartijVolumeMeting = DrillingHelpers.FindSIKB1000BatchVolumeMeasurement(0, objPartijkeuring)
            VullenlblPartijVolumeMetingNaam()
        End If
        SharedState.blnTextBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Resolves the user's GPS series pick: the combobox text is parsed to the entry number, and
    ''' that entry's GpsSeriesMeasurementID then gives the name in the label.
    ''' </summary>
    Private Sub GpsSeriesComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GpsSeriesComboBox.SelectedIndexChanged
        If SharedState.blnComboBoxChanged Then
            SharedState.blnTextBoxChanged = False
            Cursor.Current = Cursors.WaitCursor
            'Wijzig huidige waarde van combobox in huidige batches en toon het type
            SharedState.blnTextBoxChanged = False
            objPartijGpsSerieMeting = DrillingHelpers.FindSIKB1000BatchGpsSeriesMeasurement(DrillingHelpers.ParseIntegerSafe(Me.GpsSeriesComboBox.Text), objPartijkeuring)
            VullenlblPartijGpsSerieMetingNaam()
            Me.GpsSeriesComboBox.Focus()
            SharedState.blnTextBoxChanged = True
            Cursor.Current = Cursors.Default
            SharedState.blnTextBoxChanged = True
        End If
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Creates a GPS series measurement in the project for this batch, links it as the next entry
    ''' and opens GpsMeasurementForm on it. Nothing happens past the authorisation check if
    ''' IsAuthorised fails.
    ''' </summary>
    Private Sub NewGpsSeriesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewGpsSeriesButton.Click
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        If SharedState.IsAuthorised(StringDecoder.Decode(490694958), True) Then
            'Nieuwe invoer gaat goed
            Cursor.Current = Cursors.WaitCursor
            Dim intNewIndexID As Integer = 0
            ' Placeholder label text is shown while the new series is being created.
            Me.GpsSeriesNameLabel.Text = Global.Resources.StringDecoder3.GetString(1261222982)
            'Bepaal nieuwe IndexID
            If Not IsNothing(objPartijkeuring.BatchGpsSeriesMeasurements) Then
                ' With 2 existing series links, the new entry gets number 3.
                intNewIndexID = DrillingHelpers.GetBatchGpsSeriesMeasurementMaxID(objPartijkeuring) + 1
            Else
                intNewIndexID = 1
            End If
            'Maak nieuwe partijgpsseriemeting aan
            Dim curPartijGpsSeriemeting As New B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement
            curPartijGpsSeriemeting.ID = intNewIndexID
            ' The series name combines the batch name, a resource string and the new number. The
            ' returned project ID is stored as a string.
            curPartijGpsSeriemeting.GpsSeriesMeasurementID = CStr(DrillingHelpers.CreateGpsSeriesMeasurement(curPartijkeuring.BatchName & StringDecoder2.DecodeString(490695631) & CStr(intNewIndexID), curProject))
            blnGpsSeriemetingvorigeOK = False
            objPartijkeuring.AddBatchGpsSeriemeting(curPartijGpsSeriemeting, True)
            objPartijGpsSerieMeting = DrillingHelpers.FindSIKB1000BatchGpsSeriesMeasurement(intNewIndexID, objPartijkeuring)
            ' Written back so the GPS editor sees the batch with the new link already in place.
            curPartijkeuring.Form = objPartijkeuring
            SharedState.blnTextBoxChanged = True
            SharedState.blnComboBoxChanged = True
            Using form As GpsMeasurementForm = New GpsMeasurementForm
                form.curProject = curProject
                form.intCallingTool = 5
                form.curPartijkeuring = curPartijkeuring
                ' The editor opens on the newly created project series through the stored ID.
                form.intcboGpsSerieMetingIndex = DrillingHelpers.ParseIntegerSafe(curPartijGpsSeriemeting.GpsSeriesMeasurementID)
                form.blnGpsSerieMetingNaamIsValidated = False
                form.ShowDialog()
            End Using
            SharedState.blnTextBoxChanged = False
            SharedState.blnComboBoxChanged = False
            If Not IsNothing(objPartijkeuring.BatchGpsSeriesMeasurements) Then
                ' Selects the last entry. If the array was removed during the dialog, the combobox
                ' is cleared instead.
                VullenComboBoxPartijGpsSerieMeting(objPartijkeuring.BatchGpsSeriesMeasurements.Count() - 1)
            Else
                GpsSeriesComboBox.DataSource = Nothing
            End If
            VullenlblPartijGpsSerieMetingNaam()
            VoorwaardelijkeMenuItemsGpsSerieMetingen()
        End If
        Cursor.Current = Cursors.Default
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Opens the shown GPS series in GpsMeasurementForm. The combobox is rebuilt afterwards only if
    ''' the number of series links changed meanwhile.
    ''' </summary>
    Private Sub GoToGpsSeriesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToGpsSeriesButton.Click
        Cursor.Current = Cursors.WaitCursor
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        Dim intAantal As Integer = 0
        ' Taken before the dialog, so it can be compared with the length afterwards.
        If Not IsNothing(objPartijkeuring.BatchGpsSeriesMeasurements) Then intAantal = objPartijkeuring.BatchGpsSeriesMeasurements.Length
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Using form As GpsMeasurementForm = New GpsMeasurementForm
            form.curProject = curProject
            form.intCallingTool = 5
            form.curPartijkeuring = curPartijkeuring
            ' The series is looked up by the name currently shown in the label.
            form.intcboGpsSerieMetingIndex = DrillingHelpers.FindGpsSeriesId(Me.GpsSeriesNameLabel.Text, curProject)
            form.blnGpsSerieMetingNaamIsValidated = False
            form.ShowDialog()
        End Using
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        If Not IsNothing(objPartijkeuring.BatchGpsSeriesMeasurements) Then
            If intAantal <> objPartijkeuring.BatchGpsSeriesMeasurements.Length Then
                VullenComboBoxPartijGpsSerieMeting(objPartijkeuring.BatchGpsSeriesMeasurements.Count() - 1)
            End If
            ' The name is fetched again by ID after the dialog, so edits made in it are reflected.
            Me.GpsSeriesNameLabel.Text = DrillingHelpers.GetGpsSeriesMeasurementName(DrillingHelpers.ParseIntegerSafe(objPartijGpsSerieMeting.GpsSeriesMeasurementID), curProject)
        Else
            GpsSeriesComboBox.DataSource = Nothing
        End If
        VullenlblPartijGpsSerieMetingNaam()
        VoorwaardelijkeMenuItemsGpsSerieMetingen()
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Links existing project GPS series to the batch through MeasureItemsForm. Afterwards the
    ''' working form is reloaded and the combobox starts again at its first item.
    ''' </summary>
    Private Sub LinkGpsSeriesMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkGpsSeriesMenuItem.Click
        If ControlIsValid() Then
            Cursor.Current = Cursors.WaitCursor
            Using form As MeasureItemsForm = New MeasureItemsForm
                form.Text = Global.Resources.CharTable.Decrypt(1261223412)
                form.curProject = curProject
                form.curPartijkeuring = curPartijkeuring
                form.strMeetitems = StringDecoder2.DecodeString(490694673)
                form.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            objPartijkeuring = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            VullenComboBoxPartijGpsSerieMeting(0)
            VullenlblPartijGpsSerieMetingNaam()
        End If
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Removes the current GPS series link after confirmation, and deletes the project series
    ''' itself only when this batch is its sole user.
    ''' </summary>
    Private Sub DeleteGpsSeriesMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteGpsSeriesMenuItem.Click
        Dim dblAntwoord As Double
        Dim intAantalPartijen As Integer
        Dim objGpsSerieMeting As B2B6DataProjectGPSSeriesMeasurement
        If GpsSeriesComboBox.Items.Count > 0 And GpsSeriesComboBox.Visible Then
            'Bepaal aan hoeveel partijen deze gpsseriemeting gekoppeld is
            Dim strPartijen As String = DrillingHelpers.GetBatchNameForSeries(DrillingHelpers.FindGpsSeriesById(DrillingHelpers.ParseIntegerSafe(objPartijGpsSerieMeting.GpsSeriesMeasurementID), curProject), curProject)
            ' The number of batches using the series is the number of parts in the delimited name
            ' string that is returned. An empty result means no prompt, so no deletion.
            intAantalPartijen = DrillingHelpers.SplitByDelimiter(strPartijen, Global.Resources.StringDecoder3.GetString(1261223239)).Length
            If intAantalPartijen = 1 Then
                dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.CharTable.Decrypt(1261223457), StringDecryptor.DecodeString(1261223017), SharedState.strDialogTitle)
            End If
            If intAantalPartijen > 1 Then
                dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, StringDecoder.Decode(490695648), Global.Resources.CharTable.Decrypt(1261223143), SharedState.strDialogTitle)
            End If
            If dblAntwoord = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                objGpsSerieMeting = DrillingHelpers.FindGpsSeriesById(DrillingHelpers.ParseIntegerSafe(objPartijGpsSerieMeting.GpsSeriesMeasurementID), curProject)
                If intAantalPartijen = 1 Then
                    ' Runs only for a series that belongs to a single batch. A shared series stays
                    ' in the project.
                    curProject.DeleteGpsSeriesMeasurement(objGpsSerieMeting, True)
                End If
                objPartijkeuring.DeleteBatchGpsSerieMeting(objPartijGpsSerieMeting, True)
                ' Reindexed before the combobox is refilled, so the combobox reflects the removal.
                DrillingHelpers.RebuildBatchGpsSeriesMeasurementIDs(objPartijkeuring)
            End If
            ' Rebuilt at index 0 for both answers. The change handler fires during the rebuild
            ' because the combobox flag is still on, and the next line then sets the current entry
            ' again.
            VullenComboBoxPartijGpsSerieMeting(0)
            objPartijGpsSerieMeting = DrillingHelpers.FindSIKB1000BatchGpsSeriesMeasurement(0, objPartijkeuring)
            VullenlblPartijGpsSerieMetingNaam()
        End If
        SharedState.blnTextBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' The summary screen receives only the project, not the batch, so what it shows is not limited
    ''' to this batch.
    ''' </summary>
    Private Sub MeasureFixedPointsGpsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MeasureFixedPointsGpsButton.Click
        Using form As GpsSeriesSummaryForm = New GpsSeriesSummaryForm
            form.curProject = curProject
            form.ShowDialog()
        End Using
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' Builds a single text that lists everything linked to the batch in four sections: drillings,
    ''' level lists, volume measurements and GPS series. It then shows that text in a read-only info
    ''' dialog.
    ''' </summary>
    Private Sub ShowPositionsOverviewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowPositionsOverviewButton.Click
        'Toon overzicht met alle gegevens
        Cursor.Current = Cursors.WaitCursor

        ' The text opens with resource strings and the batch name, before the first section.
        Dim strAlles As String = Global.Resources.StringDecoder.GetString(1261222976)
        strAlles = strAlles & Global.Resources.StringDecoder3.GetString(1261223442)
        strAlles = strAlles & StringDecoder3.DecodeString(490695655) & curPartijkeuring.BatchName
        strAlles = strAlles & Global.Resources.StringDecoder2.Decode(1261223466)

        ' Drilling links are only listed here and cannot be edited on this screen. Each line is a
        ' resource prefix, the entry ID, a separator and the drilling name resolved in the
        ' project.
        If Not IsNothing(objPartijkeuring.BatchDrillings) Then
            For Each objBatchDrilling As B2B6DataProjectSIKB1000BatchFormBatchDrilling In objPartijkeuring.BatchDrillings
                strAlles = strAlles & StringDecoder3.DecodeString(490695073) & CStr(objBatchDrilling.ID) & StringDecoder2.DecodeString(490694949) & DrillingHelpers.FindDrillingNameById(DrillingHelpers.ParseIntegerSafe(objBatchDrilling.SIKB2000DrillingID), curProject)
            Next
        Else
            ' A section whose array is Nothing gets a placeholder string instead of entry lines.
            strAlles = strAlles & Global.Resources.StringDecoder2.Decode(1261223477)
        End If
        strAlles = strAlles & Global.Resources.StringDecoder3.GetString(1261223038)

        strAlles = strAlles & StringDecoder3.DecodeString(490695654)
        ' Each level list entry contributes its entry ID and the project list name found through
        ' its LevelListID.
        If Not IsNothing(objPartijkeuring.BatchLevelLists) Then
            For Each objBatchLevelList As B2B6DataProjectSIKB1000BatchFormBatchLevelList In objPartijkeuring.BatchLevelLists
                strAlles = strAlles & StringDecoder.Decode(490695109) & CStr(objBatchLevelList.ID) & StringDecryptor.DecodeString(1261223127) & DrillingHelpers.GetLevelListName(DrillingHelpers.ParseIntegerSafe(objBatchLevelList.LevelListID), curProject)
            Next
        Else
            strAlles = strAlles & StringDecoder3.DecodeString(490695649)
        End If
        strAlles = strAlles & Global.Resources.StringDecoder.GetString(1261222929)

        strAlles = strAlles & StringDecoder.Decode(490695651)
        ' Each volume entry is listed by its entry ID and the project measurement name.
        If Not IsNothing(objPartijkeuring.BatchVolumeMeasurements) Then
            For Each objBatchVolumeMeting As B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement In objPartijkeuring.BatchVolumeMeasurements
                strAlles = strAlles & StringDecoder2.DecodeString(490695117) & CStr(objBatchVolumeMeting.ID) & Global.Resources.StringDecoder3.GetString(1261223126) & DrillingHelpers.GetGroundworkVolumeName(DrillingHelpers.ParseIntegerSafe(objBatchVolumeMeting.GroundworkVolumeMeasurementID), curProject)
            Next
        Else
            strAlles = strAlles & StringDecoder.Decode(490695650)
        End If
        strAlles = strAlles & Global.Resources.CharTable.Decrypt(1261223031)

        strAlles = strAlles & StringDecoder2.DecodeString(490695630)
        ' Each GPS series entry is listed by its entry ID and the project series name.
        If Not IsNothing(objPartijkeuring.BatchGpsSeriesMeasurements) Then
            For Each objBatchGpsSerieMeting As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement In objPartijkeuring.BatchGpsSeriesMeasurements
                strAlles = strAlles & Global.Resources.StringDecoder2.Decode(1261222927) & CStr(objBatchGpsSerieMeting.ID) & StringDecoder2.DecodeString(490694949) & DrillingHelpers.GetGpsSeriesMeasurementName(DrillingHelpers.ParseIntegerSafe(objBatchGpsSerieMeting.GpsSeriesMeasurementID), curProject)
            Next
        Else
            strAlles = strAlles & StringDecoder3.DecodeString(490695649)
        End If
        Cursor.Current = Cursors.WaitCursor
        ' The info dialog shows the text at font size 9 with its autoscroll flag off.
        Using form As frm0Info = New frm0Info
            form.Text = StringDecoder2.DecodeString(490695625)
            form.blnAutoscroll = False
            form.intFontsize = 9
            form.strInfoText = strAlles
            form.ShowDialog()
            Cursor.Current = Cursors.Default
        End Using
        Me.Menu = mainMenu1
    End Sub

    ''' <summary>
    ''' The name label routines each read their combobox text, so this must run after the comboboxes
    ''' have been bound.
    ''' </summary>
    Private Sub LoadFormData()
        VullenPartijkeuringLabels()
        VullenlblPartijWaterpasStaatNaam()
        VullenlblPartijVolumeMetingNaam()
        VullenlblPartijGpsSerieMetingNaam()
    End Sub

    Private Sub VullenPartijkeuringLabels()
        ' Shows the batch's ID and name in the header labels.
        Me.BatchIdLabel.Text = curPartijkeuring.ID.ToString()
        Me.NameLabel.Text = curPartijkeuring.BatchName
    End Sub

    ''' <summary>
    ''' Binds the level list combobox to the batch array and selects intSelectedIndex. Callers pass
    ''' 0 or Count - 1.
    ''' </summary>
    Private Sub VullenComboBoxPartijWaterpasstaat(ByVal intSelectedIndex As Integer)
        'Clear alle gegevens uit de combobox
        LevelListComboBox.DataSource = Nothing
        'Maak alle gegevens van de waterpasstaten zichtbaar
        LevelListComboBox.DataSource = objPartijkeuring.BatchLevelLists
        ' The display member is set by name after binding. The change handlers parse the displayed
        ' text as an integer.
        LevelListComboBox.DisplayMember = Global.Resources.StringDecoder2.Decode(1261223476)
        ' When the array is Nothing, the combobox stays empty and no index is set. When the array
        ' exists, it must not be empty, because index 0 would then be out of range.
        If Not IsNothing(objPartijkeuring.BatchLevelLists) Then
            Me.LevelListComboBox.SelectedIndex = intSelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Fills the level list name label through a chain: combobox text, then entry number, then the
    ''' entry's LevelListID, then the project list name. It always finishes by updating visibility.
    ''' </summary>
    Private Sub VullenlblPartijWaterpasStaatNaam()
        ' An unbound combobox leaves the label text unchanged. The label is then hidden by the
        ' visibility routine.
        If Not IsNothing(LevelListComboBox.DataSource) Then
            If LevelListComboBox.Items.Count > 0 Then
                Dim intLevelListID As Integer = DrillingHelpers.ParseIntegerSafe(DrillingHelpers.FindSIKB1000BatchLevel(DrillingHelpers.ParseIntegerSafe(LevelListComboBox.Text), objPartijkeuring).LevelListID)
                LevelListNameLabel.Text = DrillingHelpers.GetLevelListName(intLevelListID, curProject)
            Else
                ' A bound but empty combobox shows a placeholder text instead of a name.
                LevelListNameLabel.Text = Global.Resources.StringDecoder.GetString(1261222976)
            End If
        End If
        VoorwaardelijkeMenuItemsWaterpasstaten()
    End Sub

    ''' <summary>
    ''' Visibility depends only on whether the array exists, not on how many entries it has, so an
    ''' empty non-Nothing array keeps these controls shown. The New button is never hidden.
    ''' </summary>
    Private Sub VoorwaardelijkeMenuItemsWaterpasstaten()
        If Not IsNothing(objPartijkeuring.BatchLevelLists) Then
            'Waterpasstaten zijn zichtbaar
            Me.GoToLevelListButton.Visible = True
            Me.LevelListTextLabel.Visible = True
            Me.LevelListComboBox.Visible = True
            Me.LevelListNameTextLabel.Visible = True
            Me.LevelListNameLabel.Visible = True
        Else
            'Waterpasstaten zijn niet zichtbaar
            Me.GoToLevelListButton.Visible = False
            Me.LevelListTextLabel.Visible = False
            Me.LevelListComboBox.Visible = False
            Me.LevelListNameTextLabel.Visible = False
            Me.LevelListNameLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same binding rules as the level list fill: the combobox is reset first, it stays empty for a
    ''' Nothing array, and the index must be valid for a non-empty array.
    ''' </summary>
    Private Sub VullenComboBoxPartijVolumeMeting(ByVal intSelectedIndex As Integer)
        'Clear alle gegevens uit de combobox
        VolumeMeasurementComboBox.DataSource = Nothing
        'Maak alle gegevens van de volumemetingen zichtbaar
        VolumeMeasurementComboBox.DataSource = objPartijkeuring.BatchVolumeMeasurements
        VolumeMeasurementComboBox.DisplayMember = StringDecoder2.DecodeString(490694672)
        If Not IsNothing(objPartijkeuring.BatchVolumeMeasurements) Then
            Me.VolumeMeasurementComboBox.SelectedIndex = intSelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Resolves the shown volume entry to its project measurement name, or to a placeholder when
    ''' the list is empty, and then updates visibility.
    ''' </summary>
    Private Sub VullenlblPartijVolumeMetingNaam()
        If Not IsNothing(VolumeMeasurementComboBox.DataSource) Then
            If VolumeMeasurementComboBox.Items.Count > 0 Then
                Dim intVolumeMetingID As Integer = DrillingHelpers.ParseIntegerSafe(DrillingHelpers.FindSIKB1000BatchVolumeMeasurement(DrillingHelpers.ParseIntegerSafe(VolumeMeasurementComboBox.Text), objPartijkeuring).GroundworkVolumeMeasurementID)
                VolumeMeasurementNameLabel.Text = DrillingHelpers.GetGroundworkVolumeName(intVolumeMetingID, curProject)
            Else
                VolumeMeasurementNameLabel.Text = StringDecoder3.DecodeString(490695052)
            End If
        End If
        VoorwaardelijkeMenuItemsVolumeMetingen()
    End Sub

    ''' <summary>
    ''' Shows or hides the volume Open button, combobox and labels depending only on whether the
    ''' batch has a volume array.
    ''' </summary>
    Private Sub VoorwaardelijkeMenuItemsVolumeMetingen()
        If Not IsNothing(objPartijkeuring.BatchVolumeMeasurements) Then
            'VolumeMetingen zijn zichtbaar
            Me.GoToVolumeMeasurementButton.Visible = True
            Me.VolumeMeasurementTextLabel.Visible = True
            Me.VolumeMeasurementComboBox.Visible = True
            Me.VolumeMeasurementNameTextLabel.Visible = True
            Me.VolumeMeasurementNameLabel.Visible = True
        Else
            'VolumeMetingen zijn niet zichtbaar
            Me.GoToVolumeMeasurementButton.Visible = False
            Me.VolumeMeasurementTextLabel.Visible = False
            Me.VolumeMeasurementComboBox.Visible = False
            Me.VolumeMeasurementNameTextLabel.Visible = False
            Me.VolumeMeasurementNameLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Binds the GPS series combobox to the batch array. The requested index is applied only when
    ''' that array exists.
    ''' </summary>
    Private Sub VullenComboBoxPartijGpsSerieMeting(ByVal intSelectedIndex As Integer)
        'Clear alle gegevens uit de combobox
        GpsSeriesComboBox.DataSource = Nothing
        'Maak alle gegevens van de gpsseriemetingen zichtbaar
        GpsSeriesComboBox.DataSource = objPartijkeuring.BatchGpsSeriesMeasurements
        GpsSeriesComboBox.DisplayMember = Global.Resources.StringDecoder.GetString(1261222969)
        If Not IsNothing(objPartijkeuring.BatchGpsSeriesMeasurements) Then
            Me.GpsSeriesComboBox.SelectedIndex = intSelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Resolves the shown GPS entry to its project series name through GpsSeriesMeasurementID. An
    ''' empty combobox shows a placeholder, and an unbound one leaves the text as it is.
    ''' </summary>
    Private Sub VullenlblPartijGpsSerieMetingNaam()
        If Not IsNothing(GpsSeriesComboBox.DataSource) Then
            If GpsSeriesComboBox.Items.Count > 0 Then
                Dim intGpsSerieMetingID As Integer = DrillingHelpers.ParseIntegerSafe(DrillingHelpers.FindSIKB1000BatchGpsSeriesMeasurement(DrillingHelpers.ParseIntegerSafe(GpsSeriesComboBox.Text), objPartijkeuring).GpsSeriesMeasurementID)
                GpsSeriesNameLabel.Text = DrillingHelpers.GetGpsSeriesMeasurementName(intGpsSerieMetingID, curProject)
            Else
                GpsSeriesNameLabel.Text = StringDecryptor.DecodeString(1261222979)
            End If
        End If
        VoorwaardelijkeMenuItemsGpsSerieMetingen()
    End Sub

    ''' <summary>
    ''' Shows or hides the GPS series controls depending only on whether the array exists.
    ''' </summary>
    Private Sub VoorwaardelijkeMenuItemsGpsSerieMetingen()
        If Not IsNothing(objPartijkeuring.BatchGpsSeriesMeasurements) Then
            'GpsSerieMetingen zijn zichtbaar
            Me.GoToGpsSeriesButton.Visible = True
            Me.GpsSeriesNameTextLabel.Visible = True
            Me.GpsSeriesComboBox.Visible = True
            Me.GpsSeriesNameLabel.Visible = True
            Me.GpsSeriesTextLabel.Visible = True
        Else
            'GpsSerieMetingen zijn niet zichtbaar
            Me.GoToGpsSeriesButton.Visible = False
            Me.GpsSeriesNameTextLabel.Visible = False
            Me.GpsSeriesComboBox.Visible = False
            Me.GpsSeriesNameLabel.Visible = False
            Me.GpsSeriesTextLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Attaches Me_Form_GotFocus to every focusable input type that is a direct child of
    ''' BackgroundPanel. Controls nested deeper are not visited.
    ''' </summary>
    Private Sub SetTextBoxHandlers()
        Dim ctl As Control

        For Each ctl In Me.BackgroundPanel.Controls
            If (TypeOf ctl Is System.Windows.Forms.TextBox) Or _
                (TypeOf ctl Is System.Windows.Forms.ComboBox) Or _
                (TypeOf ctl Is System.Windows.Forms.CheckBox) Or _
                (TypeOf ctl Is System.Windows.Forms.ListBox) Or _
                (TypeOf ctl Is System.Windows.Forms.Button) Then
                AddHandler ctl.GotFocus, AddressOf Me_Form_GotFocus
            End If
        Next

        ' Also use controls on Menu
        AddHandler NextMenuItem.Popup, AddressOf Me_Form_GotFocus
        ' Opening either menu runs the same check, so the menus are blocked while this form's
        ' message panel is visible.
        AddHandler MenuCommandItem.Popup, AddressOf Me_Form_GotFocus
    End Sub

    ''' <summary>
    ''' When no message panel is open, both menus are enabled. When this form's own panel is
    ''' visible, focus goes to its OK button and the menus are disabled until the panel is answered.
    ''' </summary>
    Private Sub Me_Form_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If SharedState.MessagePanel.IsDisposed Then
            DrillingHelpers.EnableMenuItems(Me.NextMenuItem, Me.MenuCommandItem)
        Else
            ' A panel belongs to this form when its name is the form's name followed by a resource
            ' suffix. Panels opened by other forms do not affect these menus.
            If SharedState.MessagePanel.Name = Me.Name & StringDecryptor.DecodeString(1261223549) And SharedState.MessagePanel.Visible Then
                DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                DrillingHelpers.DisableMenuItems(Me.NextMenuItem, Me.MenuCommandItem)
            End If
        End If
    End Sub

    Private Sub InitFieldNamesAndUnits()
    End Sub

    Private Function ControlIsValid() As Boolean
        ControlIsValid = True
    End Function

    Private Sub BackgroundPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundPanel.Click
        ' Tapping the empty background collapses the input panel layout.
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    ''' <summary>
    ''' Adjusts the layout whenever the input panel is shown or hidden. When blnLocalSIPChanged is
    ''' True, the flag is cleared around this handler's own assignment to Enabled, so the
    ''' EnabledChanged event raised by that assignment takes the plain branch below and does not
    ''' come back into this one.
    ''' </summary>
    Private Sub LocalSipPanel_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocalSipPanel.EnabledChanged
        If SharedState.blnLocalSIPChanged Then
            If LocalSipPanel.Enabled Then
                SharedState.blnLocalSIPChanged = False
                LocalSipPanel.Enabled = False
                DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
                SharedState.blnLocalSIPChanged = True
            ElseIf Not LocalSipPanel.Enabled Then
                SharedState.blnLocalSIPChanged = False
                LocalSipPanel.Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
                SharedState.blnLocalSIPChanged = True
            End If
        Else
            If LocalSipPanel.Enabled Then
                DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
            Else
                DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arrow keys move focus among the controls on BackgroundPanel through Navigate. Each
    ''' direction's result becomes e.Handled.
    ''' </summary>
    Private Sub Screen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Define navigation between input boxes 
        Dim ax As Navigate
        Dim ctltemp As Control

        If (e.KeyCode = System.Windows.Forms.Keys.Left) Or _
            (e.KeyCode = System.Windows.Forms.Keys.Up) Or _
            (e.KeyCode = System.Windows.Forms.Keys.Right) Or _
            (e.KeyCode = System.Windows.Forms.Keys.Down) Or _
            (e.KeyCode = System.Windows.Forms.Keys.Enter) Then

            ' A fresh navigator is created for each navigation key. Other keys are not handled
            ' here at all.
            ax = New Navigate

            ' up-, down- or right-key changes ActiveControl to the next
            If e.KeyCode = System.Windows.Forms.Keys.Up Then
                e.Handled = ax.Up(Me.BackgroundPanel)
            End If

            If e.KeyCode = System.Windows.Forms.Keys.Down Then
                e.Handled = ax.Down(Me.BackgroundPanel)
            End If

            If e.KeyCode = System.Windows.Forms.Keys.Right Then
                e.Handled = ax.Right(Me.BackgroundPanel)
            End If

            ' left-key changes ActiveControl to the previous
            If e.KeyCode = System.Windows.Forms.Keys.Left Then
                e.Handled = ax.Left(Me.BackgroundPanel)
            End If

            ' Enter is left to a focused ComboBox. On any other control it toggles a focused
            ' CheckBox and then moves on as Right would.
            If e.KeyCode = System.Windows.Forms.Keys.Enter And Not (TypeOf DrillingHelpers.FindFocusedChild(Me.BackgroundPanel) Is System.Windows.Forms.ComboBox) Then

                ' Find out about the focused control
                ctltemp = DrillingHelpers.FindFocusedChild(Me.BackgroundPanel)

                'zijn we in checkbox?
                If TypeOf ctltemp Is System.Windows.Forms.CheckBox Then
                    CType(ctltemp, CheckBox).Checked = Not CType(ctltemp, CheckBox).Checked
                End If

                ' Enter does not advance from the control whose name matches this resource string.
                ' That control keeps focus.
                If ctltemp.Name <> Global.Resources.StringDecoder3.GetString(1261223453) Then
                    e.Handled = ax.Right(Me.BackgroundPanel)
                End If
            End If
        End If

    End Sub

End Class
End Namespace

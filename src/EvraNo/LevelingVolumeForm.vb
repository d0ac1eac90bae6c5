Imports [Shared]

Namespace EvraNo
Public Class LevelingVolumeForm

    ' curProject always references the current project
    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' Passed to ShowIndex during Load, which treats it as a volume measurement ID and not as a
    ''' combo position. When no measurement has that ID, the first entry chosen by fillCombo(0)
    ''' stays selected.
    ''' </summary>
    Public intcboVolumemetingIndex As Integer = 0
    ''' <summary>
    ''' Set to False each time a volume measurement is created in code. While it is False,
    ''' hasValidAngle runs the project-wide uniqueness check on the name. It sets the flag back to
    ''' True once the name passes, so the check runs once per new measurement.
    ''' </summary>
    Public blnVolumeNaamIsValidated As Boolean = True
    ''' <summary>
    ''' The value 10 keeps the plain numbering path. The value 5 switches on batch naming and
    ''' linking in GetNewVolumeName and AddBatchVolumeMeasurement. It also makes deleting the last
    ''' measurement close the form.
    ''' </summary>
    Public intCallingTool As Integer = 10
    ''' <summary>
    ''' The batch that new volume measurements are named after and linked to, used only when
    ''' intCallingTool is 5.
    ''' </summary>
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch

    'Variables
    ' curGroundworkVolumeMeasurement : Referentie naar de huidige Groundwork Volume Measurement
    Private curGroundworkVolumeMeasurement As New B2B6DataProjectGroundworkVolumeMeasurement
    Private curIndividualMeasuring As New B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring
    Private blnMetingGekoppeldAanCurGVMIM As Boolean = True
    ''' <summary>
    ''' The combo position last accepted after validation. VolumeIdComboBox_SelectedIndexChanged
    ''' puts the combo back to this position when the current screen fails hasValidAngle.
    ''' </summary>
    Private intSelectedIndex As Integer

    'Initialization of the form
    Private Sub LevelingVolumeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The cursor is set back to the default at the end of this handler.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        AddFocusHandlers()

        ' Both change flags stay off during setup. This stops the SelectedIndexChanged raised by
        ' fillCombo and ShowIndex from saving or switching screens before the form is filled.
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        ' ClearScreen runs before AddTextChangedHandlers, so blanking the text boxes here does not
        ' trigger the normalizing handlers.
        ClearScreen()
        AddTextChangedHandlers()
        ' A project with no volume measurements gets one with ID 1 and a default name, so the
        ' combo and the rest of the form always have a measurement to bind to.
        If curProject.GroundworkVolumeMeasurements Is Nothing Then
            ' If there are no ground work volume measurements add one
            curGroundworkVolumeMeasurement.ID = 1
            curGroundworkVolumeMeasurement.VolumeName = "Volumemeting 1"
            ' The unit is taken from the button caption as it stands at this point.
            If Me.cmdGradenGons.Text = "Grader" Then
                curGroundworkVolumeMeasurement.AngleUnit = "Gradn"
            Else
                curGroundworkVolumeMeasurement.AngleUnit = "Gons"
            End If

            ' The default name still has to pass the uniqueness check on the first validation.
            blnVolumeNaamIsValidated = False
            curProject.AddGroundworkVolumeMeasurement(curGroundworkVolumeMeasurement, False)
        End If

        ' This binds the combo to the project array and selects position 0. ShowIndex then moves
        ' the selection to the measurement whose ID equals intcboVolumemetingIndex, if there is
        ' one.
        fillCombo(0)
        ShowIndex(intcboVolumemetingIndex)
        ' The combo displays the ID member, so its Text is the ID of the selected measurement.
        ' CInt turns that text back into the key for the lookup.
        SetCurrentVolumeMeasurement(CInt(Me.VolumeIdComboBox.Text))
        fillUI()

        ' fillUI has already copied any stored AngleUnit into SharedState.strGradenGons. Reading
        ' the shared value back therefore shows the stored unit when one exists, and otherwise the
        ' unit last used in the session.
        If curGroundworkVolumeMeasurement.IndividualMeasurings Is Nothing Then
            Me.GroundLevelCheckBox.Checked = SharedState.blnMaaiveld
            Me.cmdGradenGons.Text = SharedState.strGradenGons
            Me.LevelNumberLabel.Text = "1"
        End If
        ' This runs whether or not measurings exist, so the ground-level checkbox always starts
        ' from the shared session value and not from the stored data.
        Me.GroundLevelCheckBox.Checked = SharedState.blnMaaiveld
        Me.cmdGradenGons.Text = SharedState.strGradenGons

        ' From here on, edits and combo selections by the user are handled.
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Menu = MainMenu1
    End Sub

    'Form Closing
    Private Sub LevelingVolumeForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Closing is cancelled while any per-point input still holds text, or while the name or
        ' the north angle fails validation. This keeps unfinished entries from being lost
        ' silently.
        If Me.hasValidNumber() Then
            If Me.hasValidAngle Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' The name, north direction and unit on screen are written into the current
                ' measurement before FillScreenSecondTime switches the current reference.
                Call FillWpObject()
                DeepCloner.CloneRecursive(curGroundworkVolumeMeasurement)
                ' This makes the highest-ID measurement current. It may also remove that
                ' measurement from the project, depending on the lab and checksum checks.
                Call FillScreenSecondTime()
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Else
                e.Cancel = True
            End If
            ' The input panel is disabled only when the close goes ahead.
            LocalSIP.Enabled = False
        Else
            e.Cancel = True
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default

        'standaard winmenu terug invoer 
        Menu = MainMenu1

    End Sub

    Private Sub LocalSIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocalSIP.EnabledChanged

        ' blnLocalSIPChanged is the shared guard for this handler.
        If SharedState.blnLocalSIPChanged Then
            ' Clearing the flag before setting Enabled makes any EnabledChanged that the
            ' assignment raises again take the Else branch, which only adjusts the layout. The
            ' flag is restored afterwards.
            If Me.LocalSIP.Enabled Then
                SharedState.blnLocalSIPChanged = False
                Me.LocalSIP.Enabled = False
                DrillingHelpers.EnableSipLayout(Me, pnlAchtergrond)
                SharedState.blnLocalSIPChanged = True
            ElseIf Not Me.LocalSIP.Enabled Then
                SharedState.blnLocalSIPChanged = False
                Me.LocalSIP.Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, pnlAchtergrond)
                SharedState.blnLocalSIPChanged = True
            End If
        Else
            ' When the guard is off, the panel layout simply follows the input panel state.
            If Me.LocalSIP.Enabled Then
                DrillingHelpers.EnableSipLayout(Me, pnlAchtergrond)
            Else
                DrillingHelpers.CollapseSipPanel(Me, pnlAchtergrond)
            End If
        End If

    End Sub

    Private Sub pnlAchtergrond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlAchtergrond.Click

        ' Tapping the empty background collapses the layout made room for the input panel.
        DrillingHelpers.CollapseSipPanel(Me, pnlAchtergrond)

    End Sub

    Private Sub VolumeNameTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolumeNameTextBox.GotFocus

        ' The name field is the free-text field, so the layout is prepared for the on-screen
        ' keyboard while it has focus.
        DrillingHelpers.EnableSipLayout(Me, pnlAchtergrond)

    End Sub

    Private Sub VolumeNameTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolumeNameTextBox.LostFocus

        DrillingHelpers.CollapseSipPanel(Me, pnlAchtergrond)

    End Sub

    'Switch to the selected volume measurement
    Private Sub VolumeIdComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeIdComboBox.SelectedIndexChanged

        Dim cCurTxtBoxChangedValue As Boolean

        ' The flag is False while code changes the selection, as in fillCombo and the revert
        ' below. Only selections made by the user are processed.
        If SharedState.blnComboBoxChanged = True Then
            ' The outgoing measurement must pass validation before its screen values are saved and
            ' another measurement is shown.
            If Me.hasValidAngle Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Call FillWpObject()
                ' The new current measurement is looked up by the ID shown in the combo, then the
                ' screen is cleared and refilled from it.
                SetCurrentVolumeMeasurement(CInt(Me.VolumeIdComboBox.Text))
                Call ClearScreen()
                fillUI()

                'Get new index
                intSelectedIndex = Me.VolumeIdComboBox.SelectedIndex
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Else
                'Save blnComboBoxChanged to a local variable
                cCurTxtBoxChangedValue = SharedState.blnComboBoxChanged

                'Set blnComboBoxChanged so no events are triggered
                SharedState.blnComboBoxChanged = False
                ' The failed selection is undone with the flag off, so this assignment does not
                ' re-enter the handler. The saved flag value is then restored.
                Me.VolumeIdComboBox.SelectedIndex = intSelectedIndex
                SharedState.blnComboBoxChanged = cCurTxtBoxChangedValue
            End If
        End If

        Me.Menu = MainMenu1

    End Sub

    Private Sub cmdGradenGons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGradenGons.Click

        ' Each check below runs only while blnValid is still True, so the first failure stops the
        ' unit switch.
        Dim blnValid As Boolean = True

        If blnValid Then
            ' Before leaving degrees, the north angle on screen must lie within 360. A value of
            ' 361, or 360 with a decimal digit, is rejected and the integer part gets focus.
            If Me.cmdGradenGons.Text = "Grader" Then
                If Not (Me.txtNoordOp.Text = "") Or Not (Me.txtNoordOpDec.Text = "") Then
                    If CDbl(DrillingHelpers.JoinParts("", Me.txtNoordOp.Text, Me.txtNoordOpDec.Text, "")) > 360 Then
                        MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        Me.txtNoordOp.Focus()
                        Me.txtNoordOp.SelectAll()
                        blnValid = False
                    End If
                End If
            End If
        End If

        If blnValid Then
            If Me.cmdGradenGons.Text = "Grader" Then
                If curGroundworkVolumeMeasurement.IndividualMeasurings IsNot Nothing Then
                    ' Every stored point angle must also lie within 360 before the switch. The
                    ' first one found outside that range is reported, and its row is selected.
                    For Each Waterpassing As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring In curGroundworkVolumeMeasurement.IndividualMeasurings
                        If Waterpassing.Angle <> "" Then
                            ' The stored angle is rebuilt from its integer part and first decimal
                            ' segment, joined with the shared decimal separator, so that CDbl can
                            ' parse it.
                            If CDbl(DrillingHelpers.ExtractIdentifier(Waterpassing.Angle) & SharedState.Rds & DrillingHelpers.ExtractSegment(Waterpassing.Angle, 1)) > 360 Then
                                MsgBox("" & CStr(Waterpassing.ID) & "", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                                ' This relies on IDs running 1..n in list order, which
                                ' mnuDeleteAll_Click keeps by renumbering. ID 3 selects row index
                                ' 2.
                                Me.PerformedLevelingsListBox.SelectedIndex = Waterpassing.ID - 1
                                blnValid = False
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
        End If

        If blnValid Then
            If Me.cmdGradenGons.Text = "Grader" Then
                ' The button caption and the shared unit are toggled together. hasValidAngle and
                ' ValidateIndividualMeasuring read the shared value, not the caption.
                SharedState.strGradenGons = "Gon"
                Me.cmdGradenGons.Text = SharedState.strGradenGons
                MsgBox("", MsgBoxStyle.Information, SharedState.strDialogTitle)
            Else
                SharedState.strGradenGons = "Grader"
                Me.cmdGradenGons.Text = SharedState.strGradenGons
                MsgBox("", MsgBoxStyle.Information, SharedState.strDialogTitle)
            End If
            ' The list is rebuilt because fillListBox picks the angle suffix of each row from the
            ' current shared unit.
            Me.PerformedLevelingsListBox.Items.Clear()
            fillListBox()
        End If

        Me.Menu = MainMenu1

    End Sub

    Private Sub btnAddIndividual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToevoegen.Click

        Dim currentGVMIM As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring

        ' Combo events stay ignored while the new row updates the list and labels.
        SharedState.blnComboBoxChanged = False

        ' Nothing is added while a message panel is still open.
        If SharedState.MessagePanel.IsDisposed Then
            If Me.hasValidAngle Then
                If Me.ValidateIndividualMeasuring Then

                    'New variable to save and add the values
                    currentGVMIM = New B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring

                    ' The label always holds the highest existing ID plus one. A new point
                    ' therefore gets the next number, for example 4 after IDs 1 to 3.
                    currentGVMIM.ID = CInt(Me.LevelNumberLabel.Text)

                    ' A checked ground-level box is stored as Waterline and an unchecked one as
                    ' Screw. fillListBox, mnuDelete_Click and hasDecreasingGroundLevelAngle all
                    ' test against Waterline.
                    If Me.GroundLevelCheckBox.Checked = True Then
                        currentGVMIM.Groundlevel = "Waterline"
                    Else
                        currentGVMIM.Groundlevel = "Screw"
                    End If

                    ' The integer and decimal angle boxes are joined into one angle string.
                    currentGVMIM.Angle = DrillingHelpers.JoinParts("", Me.txtHoek.Text, Me.txtHoekDec.Text, "")
                    currentGVMIM.UpperThread = Me.txtBovendraad.Text
                    currentGVMIM.LowerThread = Me.txtOnderdraad.Text

                    curGroundworkVolumeMeasurement.AddIndividualVolumeMeasuring(currentGVMIM, True)

                    'Save north direction to the volume measurement
                    If curGroundworkVolumeMeasurement.NorthDirection <> Me.txtNoordOp.Text & IIf(Me.txtNoordOpDec.Text <> "", ".", "").ToString & Me.txtNoordOpDec.Text Then
                        ' The north direction is stored as the integer part, then a point and the
                        ' decimal digit only when one was entered. For example, 45 and 5 give
                        ' 45.5, and 45 alone gives 45.
                        curGroundworkVolumeMeasurement.NorthDirection = Me.txtNoordOp.Text & IIf(Me.txtNoordOpDec.Text <> "", ".", "").ToString & Me.txtNoordOpDec.Text
                        DrillingHelpers.MarkDataChanged()
                    End If

                    'update UI
                    Me.GroundLevelCheckBox.Checked = SharedState.blnMaaiveld
                    ' The per-point inputs are cleared so hasValidNumber does not treat the saved
                    ' point as unsaved input.
                    Me.txtHoek.Text = ""
                    Me.txtHoekDec.Text = ""
                    Me.txtBovendraad.Text = ""
                    Me.txtOnderdraad.Text = ""
                    Me.PerformedLevelingsListBox.Items.Clear()

                    fillListBox()
                    DrillingHelpers.SelectLastItem(Me.PerformedLevelingsListBox)
                    ' The next point number is recomputed from the updated measurings.
                    Me.LevelNumberLabel.Text = CStr(getCurrentArrayCountIndividualMeasurings(curGroundworkVolumeMeasurement) + 1)
                    Me.GroundLevelCheckBox.Checked = SharedState.blnMaaiveld
                    ' Focus goes back to the first reading box, ready for the next point.
                    Me.txtBovendraad.Focus()
                    Me.lblAfstandEnHoogte.Visible = False
                End If
            End If
        End If

        ' Combo handling is switched back on at the end, whatever the validation outcome.
        SharedState.blnComboBoxChanged = True
        Me.Menu = MainMenu1

    End Sub

    Private Sub mnuShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToonDeHeleTekstVanDezeRegel.Click

        'Laat de inhoud zien van de geselecteerde waterpassing
        If PerformedLevelingsListBox.Text = "" Then
            ' The list has no selection, so there is nothing to show.
            MsgBox("Selecteer een waterpassing.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Exit Sub
        End If
        MsgBox(PerformedLevelingsListBox.Text, MsgBoxStyle.Information, SharedState.strDialogTitle)

    End Sub

    ''' <summary>
    ''' This handler is attached to cmdBewerkDeLaatsteRegel. It takes the last row of the list
    ''' rather than the selected one.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBewerkDeLaatsteRegel.Click

        Dim curGVMIM As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring

        ' An empty list has nothing to edit.
        If Me.PerformedLevelingsListBox.Items.Count <= 0 Then
            Me.Menu = MainMenu1
            Exit Sub
        End If

        'Update UI with the last Individual measurement
        Dim index As Integer = DrillingHelpers.ParseLabCode(Me.PerformedLevelingsListBox.Items(Me.PerformedLevelingsListBox.Items.Count - 1).ToString())

        ' getGVMIMviaID never returns Nothing. When the parsed ID matches no point, the fields
        ' below are filled from an empty object.
        curGVMIM = getGVMIMviaID(index, curGroundworkVolumeMeasurement)

        Me.LevelNumberLabel.Text = curGVMIM.ID.ToString
        ' A point that is not Waterline leaves the checkbox unchecked.
        If curGVMIM.Groundlevel = "Waterline" Then Me.GroundLevelCheckBox.Checked = True Else Me.GroundLevelCheckBox.Checked = False
        Me.txtHoek.Text = If(curGVMIM.Angle <> "", DrillingHelpers.ExtractIdentifier(curGVMIM.Angle), "")
        Me.txtHoekDec.Text = If(curGVMIM.Angle <> "", DrillingHelpers.ExtractSegment(curGVMIM.Angle, 2), "")
        ' The last point is loaded back into the inputs and removed from the measurement. Adding
        ' it again with cmdToevoegen stores the edited values under the number shown in the label.
        Me.txtBovendraad.Text = curGVMIM.UpperThread
        Me.txtOnderdraad.Text = curGVMIM.LowerThread

        'Remove from list
        curGroundworkVolumeMeasurement.DeleteIndividualVolumeMeasurement(curGVMIM, True)

        'Only to show individual measurements that are not deleted
        Me.PerformedLevelingsListBox.Items.Clear()
        ' ClearScreen is not called, so only the list is rebuilt and the loaded inputs stay on
        ' screen.
        fillListBox()

        Me.Menu = MainMenu1

    End Sub

    Private Sub mnuDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerwijderDezeRegel.Click

        Dim index As Integer
        Dim dblResult As Double
        Dim intNewId As Integer

        ' A row must be selected, because its text is parsed for the point ID.
        If PerformedLevelingsListBox.Text = "" Then
            MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Me.Menu = MainMenu1
            Exit Sub
        End If

        index = DrillingHelpers.ParseLabCode(PerformedLevelingsListBox.Text)
        ' The return value of CloseMessagePanel is compared with MsgBoxResult.Yes. Any other
        ' answer leaves the data unchanged.
        dblResult = DrillingHelpers.CloseMessagePanel(Me, "", "", SharedState.strDialogTitle)

        If dblResult = MsgBoxResult.Yes Then
            curGroundworkVolumeMeasurement.DeleteIndividualVolumeMeasurement(getGVMIMviaID(index, curGroundworkVolumeMeasurement), True)

            'Renumber the remaining measurings
            If curGroundworkVolumeMeasurement.IndividualMeasurings IsNot Nothing Then
                ' The remaining points are renumbered 1..n in list order. For example, deleting 2
                ' of 1, 2, 3 leaves 1, 2, and the next number becomes 3. cmdGradenGons_Click
                ' relies on this order.
                intNewId = 1
                For Each Waterpassing As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring In curGroundworkVolumeMeasurement.IndividualMeasurings
                    Waterpassing.ID = intNewId
                    intNewId += 1
                Next
            End If

            Me.LevelNumberLabel.Text = CStr(getCurrentArrayCountIndividualMeasurings(curGroundworkVolumeMeasurement) + 1)
            PerformedLevelingsListBox.Items.Clear()
            fillListBox()
        End If

        Me.Menu = MainMenu1
    End Sub

    Private Sub GroundLevelCheckBox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroundLevelCheckBox.CheckStateChanged

        If Me.GroundLevelCheckBox.Checked Then
            ' The choice is kept in shared state. After each add, the checkbox is reset from it,
            ' so the setting carries over to the next point and to the next time the form loads.
            SharedState.blnMaaiveld = True
        Else
            SharedState.blnMaaiveld = False
        End If
        Me.Menu = MainMenu1

    End Sub

    'Add a new volume measurement to the project
    Private Sub cmdNieuweVolumeMeting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNieuweVolumeMeting.Click

        Dim intNewId As Integer
        Dim grVolumeMeting As B2B6DataProjectGroundworkVolumeMeasurement = Nothing

        ' Both flags stay off while the screen is rebuilt for the new measurement.
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False

        ' The current measurement must validate before the new one is created, so no invalid name
        ' or north angle is left behind.
        If Me.hasValidAngle Then
            If SharedState.MessagePanel.IsDisposed Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                'Store the screen values in the current volume measurement
                Call FillWpObject()

                intNewId = 0
                If curProject.GroundworkVolumeMeasurements.Length > 0 Then
                    Call ClearScreen()
                    ' The new ID is the highest existing ID plus one, not the count plus one. For
                    ' example, IDs 1, 2 and 5 give 6.
                    intNewId = curProject.GroundworkVolumeMeasurements.Max(Function(m) m.ID) + 1
                    grVolumeMeting = New B2B6DataProjectGroundworkVolumeMeasurement
                    grVolumeMeting.ID = intNewId
                    ' GetNewVolumeName runs before AddBatchVolumeMeasurement, and both compute the
                    ' same next batch number. For intCallingTool 5, the name suffix therefore
                    ' matches the batch record ID.
                    grVolumeMeting.VolumeName = GetNewVolumeName(intNewId)

                    ' A generated name may still clash with an existing one, so it goes through
                    ' the uniqueness check.
                    blnVolumeNaamIsValidated = False
                    curProject.AddGroundworkVolumeMeasurement(grVolumeMeting, False)
                    If intCallingTool <> 10 Then
                        AddBatchVolumeMeasurement(intNewId)
                    End If

                    ' The last combo position is selected, and SetCurrentVolumeMeasurement takes
                    ' its ID from the combo text.
                    fillCombo(curProject.GroundworkVolumeMeasurements.Count - 1)
                    SetCurrentVolumeMeasurement(CInt(Me.VolumeIdComboBox.Text))
                    fillUI()

                    Me.LevelNumberLabel.Text = "1"
                    Me.GroundLevelCheckBox.Checked = SharedState.blnMaaiveld
                    Me.cmdGradenGons.Text = SharedState.strGradenGons
                    ' Remembered so a later failed switch can return to this entry.
                    intSelectedIndex = Me.VolumeIdComboBox.SelectedIndex
                    Me.lblAfstandEnHoogte.Visible = False
                End If

                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
        End If

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Me.Menu = MainMenu1
    End Sub

    'Delete the current volume measurement
    Private Sub cmdVerwijderDezeVolumemeting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerwijderDezeVolumemeting.Click

        Dim strBatchName As String
        Dim dblResult As Double

        SharedState.blnComboBoxChanged = False

        ' Only a measurement whose HandheldEditLock is not empty can be deleted, the same
        ' condition that FillWpObject needs before it writes.
        If curGroundworkVolumeMeasurement.HandheldEditLock <> "" Then
            ' When the measurement belongs to a batch, the batch name is shown before the
            ' confirmation.
            strBatchName = DrillingHelpers.BuildBatchName(curGroundworkVolumeMeasurement, curProject)
            If strBatchName <> "" Then
                MsgBox("" & strBatchName & "")
            End If

            dblResult = DrillingHelpers.CloseMessagePanel(Me, "", "", SharedState.strDialogTitle)
            If dblResult = MsgBoxResult.Yes Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' Batch links to this measurement are removed before the measurement itself.
                DrillingHelpers.RemoveBatchVolumeMeasurements(curGroundworkVolumeMeasurement, curProject)

                ' For intCallingTool 5, deleting the only measurement removes it and closes the
                ' form.
                If curProject.GroundworkVolumeMeasurements.Length = 1 And intCallingTool = 5 Then
                    curProject.DeleteGroundworkVolumeMeasurement(curGroundworkVolumeMeasurement, True)
                    Close()
                Else
                    Call ClearScreen()
                    ' The only measurement is replaced rather than deleted. The array is cleared
                    ' and a fresh measurement with ID 1 and the default name is added, so the form
                    ' keeps something to bind to.
                    If curProject.GroundworkVolumeMeasurements.Length = 1 Then
                        'The last volume measurement is replaced by an empty one
                        curGroundworkVolumeMeasurement = New B2B6DataProjectGroundworkVolumeMeasurement
                        curProject.GroundworkVolumeMeasurements = Nothing
                        curGroundworkVolumeMeasurement.ID = 1
                        curGroundworkVolumeMeasurement.VolumeName = "Volumemeting 1"
                        blnVolumeNaamIsValidated = False
                        curProject.AddGroundworkVolumeMeasurement(curGroundworkVolumeMeasurement, False)
                    Else
                        curProject.DeleteGroundworkVolumeMeasurement(curGroundworkVolumeMeasurement, True)
                    End If

                    ' The first remaining measurement becomes current after a deletion.
                    fillCombo(0)
                    SetCurrentVolumeMeasurement(CInt(Me.VolumeIdComboBox.Text))
                    fillUI()
                    intSelectedIndex = Me.VolumeIdComboBox.SelectedIndex
                    Me.lblAfstandEnHoogte.Visible = False
                End If
            End If
        End If

        SharedState.blnComboBoxChanged = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Menu = MainMenu1
    End Sub

    Private Sub mnuBestandOpslaan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBestandOpslaan.Click

        ' This uses the same checks as closing: no unsaved point input, and a valid name and north
        ' angle.
        If Me.hasValidNumber Then
            If Me.hasValidAngle Then
                Call FillWpObject()
                ' The current screen values are saved into the object first. Writing is then left
                ' to the main form's save handler.
                My.Forms.MainForm2.cmdSave_Click(sender, e)
            End If
        End If
        Me.Menu = MainMenu1
    End Sub

    'Clear the screen values
    Private Sub ClearScreen()

        ' The combo, the ground-level checkbox and the unit button keep their state. Only the
        ' name, the angles, the readings and the list are reset.
        Me.VolumeNameTextBox.Text = ""
        Me.txtNoordOp.Text = ""
        Me.txtNoordOpDec.Text = ""
        Me.LevelNumberLabel.Text = "1"
        Me.txtHoek.Text = ""
        Me.txtHoekDec.Text = ""
        Me.txtBovendraad.Text = ""
        Me.txtOnderdraad.Text = ""
        Me.PerformedLevelingsListBox.Items.Clear()

    End Sub

    'Select the combobox item of the volume measurement with this ID
    Private Sub ShowIndex(ByVal intId As Integer)

        Dim intIndex As Integer = 0

        ' The combo is bound to the project array, so a measurement's position in the array is
        ' also its combo position. When no ID matches, the selection is left unchanged.
        If Me.VolumeIdComboBox.Items.Count > 0 Then
            If curProject.GroundworkVolumeMeasurements IsNot Nothing Then
                For Each grVolumeMeting As B2B6DataProjectGroundworkVolumeMeasurement In curProject.GroundworkVolumeMeasurements
                    If grVolumeMeting.ID = intId Then
                        Me.VolumeIdComboBox.SelectedIndex = intIndex
                        Exit For
                    End If
                    intIndex += 1
                Next
            End If
        End If

    End Sub

    'Make the volume measurement with this ID the current one
    Private Sub SetCurrentVolumeMeasurement(ByVal intId As Integer)

        ' When nothing matches the ID, the previous current measurement stays current.
        If curProject.GroundworkVolumeMeasurements Is Nothing Then Exit Sub

        For Each grVolumeMeting As B2B6DataProjectGroundworkVolumeMeasurement In curProject.GroundworkVolumeMeasurements
            If grVolumeMeting.ID = intId Then
                curGroundworkVolumeMeasurement = grVolumeMeting
                Exit For
            End If
        Next

    End Sub

    Private Function getGVMIMviaID(ByVal intId As Integer, ByVal grVolumeMeting As B2B6DataProjectGroundworkVolumeMeasurement) As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring

        ' Returns this new, empty object when no point has the ID, so callers never get Nothing.
        Dim curGVMIM As New B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring

        If grVolumeMeting.IndividualMeasurings IsNot Nothing Then
            For Each Waterpassing As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring In grVolumeMeting.IndividualMeasurings
                If Waterpassing.ID = intId Then
                    curGVMIM = Waterpassing
                    Exit For
                End If
            Next
        End If

        Return curGVMIM

    End Function

    'Returns the highest ID of the individual measurings
    Private Function getCurrentArrayCountIndividualMeasurings(ByVal grVolumeMeting As B2B6DataProjectGroundworkVolumeMeasurement) As Integer

        ' Returns the highest point ID, not the count. It returns 0 when there are no points, so
        ' the next-number label starts at 1.
        Dim intCount As Integer = 0

        If grVolumeMeting.IndividualMeasurings IsNot Nothing Then
            For Each Waterpassing As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring In grVolumeMeting.IndividualMeasurings
                If Waterpassing.ID > intCount Then
                    intCount = Waterpassing.ID
                End If
            Next
        End If

        Return intCount

    End Function

    'Fill the combobox with volume measurements
    Private Sub fillCombo(ByVal intIndex As Integer)

        ' Setting the data source to Nothing first forces a rebind, so a replaced or grown project
        ' array shows up in the combo.
        Me.VolumeIdComboBox.DataSource = Nothing
        Me.VolumeIdComboBox.DataSource = curProject.GroundworkVolumeMeasurements
        Me.VolumeIdComboBox.DisplayMember = "ID"
        ' This raises SelectedIndexChanged. Callers turn blnComboBoxChanged off first so the
        ' handler ignores it.
        Me.VolumeIdComboBox.SelectedIndex = intIndex

    End Sub

    'Show the current volume measurement on the screen
    Private Sub fillUI()

        Me.VolumeNameTextBox.Text = curGroundworkVolumeMeasurement.VolumeName
        ' The stored north direction is split back into its integer and decimal boxes.
        Me.txtNoordOp.Text = DrillingHelpers.ExtractIdentifier(curGroundworkVolumeMeasurement.NorthDirection)
        Me.txtNoordOpDec.Text = DrillingHelpers.ExtractSegment(curGroundworkVolumeMeasurement.NorthDirection, 1)

        ' When the measurement has no stored unit, the button and the shared unit keep their
        ' current values.
        If curGroundworkVolumeMeasurement.AngleUnit IsNot Nothing Then
            If curGroundworkVolumeMeasurement.AngleUnit = "Gradn" Then
                Me.cmdGradenGons.Text = "Grader"
                SharedState.strGradenGons = "Grader"
            Else
                Me.cmdGradenGons.Text = "Gon"
                SharedState.strGradenGons = "Gon"
            End If
        End If

        Me.LevelNumberLabel.Text = CStr(getCurrentArrayCountIndividualMeasurings(curGroundworkVolumeMeasurement) + 1)
        ' fillListBox appends without clearing. Each caller of fillUI runs ClearScreen before it,
        ' so rows are not doubled.
        fillListBox()

    End Sub

    'Fill the listbox with the individual measurings
    Private Sub fillListBox()

        Dim strRegel As String

        ' When there are no points, the list is left exactly as the caller has it.
        If curGroundworkVolumeMeasurement.IndividualMeasurings Is Nothing Then Exit Sub

        For Each Waterpassing As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring In curGroundworkVolumeMeasurement.IndividualMeasurings
            strRegel = ""
            strRegel = strRegel & Waterpassing.ID.ToString() & ""
            strRegel &= If(Waterpassing.Groundlevel = "Waterline", "", "")
            strRegel = strRegel & Waterpassing.UpperThread & ""
            ' The middle value is the mean of the upper and lower readings. For example, 1250 and
            ' 1150 give 1200. Both readings must be stored as integer text for CInt.
            strRegel = strRegel & CStr(DrillingHelpers.ParseNumber(CStr((CInt(Waterpassing.UpperThread) + CInt(Waterpassing.LowerThread)) / 2), 0)) & ""
            strRegel = strRegel & Waterpassing.LowerThread & ""
            If Waterpassing.Angle <> "" Then
                strRegel = strRegel & "" & Waterpassing.Angle
                ' The angle suffix follows the current shared unit, not the AngleUnit stored on
                ' the measurement.
                strRegel &= If(SharedState.strGradenGons = "Grader", "", "")
            End If
            Me.PerformedLevelingsListBox.Items.Add(strRegel)
        Next

    End Sub

    'Store the screen values in the current volume measurement
    Private Sub FillWpObject()

        ' When HandheldEditLock is empty, nothing on screen is written back.
        If curGroundworkVolumeMeasurement.HandheldEditLock = "" Then Exit Sub

        ' Each value is compared first, so MarkDataChanged is called only when something actually
        ' changes.
        If curGroundworkVolumeMeasurement.VolumeName <> Me.VolumeNameTextBox.Text Then
            curGroundworkVolumeMeasurement.VolumeName = Me.VolumeNameTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        If curGroundworkVolumeMeasurement.NorthDirection <> Me.txtNoordOp.Text & IIf(Me.txtNoordOpDec.Text <> "", ".", "").ToString & Me.txtNoordOpDec.Text Then
            curGroundworkVolumeMeasurement.NorthDirection = Me.txtNoordOp.Text & IIf(Me.txtNoordOpDec.Text <> "", ".", "").ToString & Me.txtNoordOpDec.Text
            DrillingHelpers.MarkDataChanged()
        End If

        ' The stored unit is derived from the button caption: Grader is stored as Gradn, any other
        ' caption as Gons.
        If curGroundworkVolumeMeasurement.AngleUnit <> If(Me.cmdGradenGons.Text = "Grader", "Gradn", "Gons") Then
            curGroundworkVolumeMeasurement.AngleUnit = If(Me.cmdGradenGons.Text = "Grader", "Gradn", "Gons")
            DrillingHelpers.MarkDataChanged()
        End If

    End Sub

    Private Sub FillScreenSecondTime()

        Dim intMaxId As Integer
        Dim grVolumeMeting As B2B6DataProjectGroundworkVolumeMeasurement

        If curProject.GroundworkVolumeMeasurements Is Nothing Then Exit Sub

        ' The highest-ID measurement becomes current, whichever one was on screen.
        intMaxId = curProject.GroundworkVolumeMeasurements.Max(Function(m) m.ID)
        If curProject.GroundworkVolumeMeasurements IsNot Nothing Then
            For Each gvm As B2B6DataProjectGroundworkVolumeMeasurement In curProject.GroundworkVolumeMeasurements
                If gvm.ID = intMaxId Then
                    curGroundworkVolumeMeasurement = gvm
                End If
            Next
        End If

        ' When IsRecordLocked returns False for the creation date and first sample taker, a template
        ' is built. It holds only the identity, sample-taker and unit fields and the default name
        ' for this ID.
        If Not DrillingHelpers.IsRecordLocked(DrillingHelpers.ParseDateSafe(curGroundworkVolumeMeasurement.IdCreationDate), curGroundworkVolumeMeasurement.Sampletaker1) Then
            grVolumeMeting = New B2B6DataProjectGroundworkVolumeMeasurement
            grVolumeMeting.ID = curGroundworkVolumeMeasurement.ID
            grVolumeMeting.IdCreationDate = curGroundworkVolumeMeasurement.IdCreationDate
            grVolumeMeting.Sampletaker1 = curGroundworkVolumeMeasurement.Sampletaker1
            grVolumeMeting.CompanySampletaker1 = curGroundworkVolumeMeasurement.CompanySampletaker1
            grVolumeMeting.CertificatesSampletaker1 = curGroundworkVolumeMeasurement.CertificatesSampletaker1
            grVolumeMeting.Sampletaker2 = curGroundworkVolumeMeasurement.Sampletaker2
            grVolumeMeting.CompanySampletaker2 = curGroundworkVolumeMeasurement.CompanySampletaker2
            grVolumeMeting.CertificatesSampletaker2 = curGroundworkVolumeMeasurement.CertificatesSampletaker2
            grVolumeMeting.VolumeName = "Volumemeting " & CStr(curGroundworkVolumeMeasurement.ID)
            grVolumeMeting.AngleUnit = curGroundworkVolumeMeasurement.AngleUnit

            ' The current measurement is removed without marking data changed when
            ' CompareXmlChecksums returns False for the template and the measurement.
            If Not DrillingHelpers.CompareXmlChecksums(grVolumeMeting, curGroundworkVolumeMeasurement) Then
                curProject.DeleteGroundworkVolumeMeasurement(curGroundworkVolumeMeasurement, False)
            End If
        End If

    End Sub

    'Check that no individual measuring is left unsaved on the screen
    Private Function hasValidNumber() As Boolean

        Dim blnValid As Boolean = True

        ' Both validation functions call ResetEmptyTextBoxes first, before reading the inputs.
        DrillingHelpers.ResetEmptyTextBoxes(pnlAchtergrond)

        If blnValid Then
            ' Returns False when any per-point input still holds text, which would be lost. Focus
            ' goes to the first non-empty box in the order angle, decimal, upper, lower.
            If Not (Me.txtHoek.Text = "") Or Not (Me.txtHoekDec.Text = "") Or Not (Me.txtBovendraad.Text = "") Or Not (Me.txtOnderdraad.Text = "") Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                blnValid = False
                If Me.txtHoek.Text <> "" Then
                    Me.txtHoek.Focus()
                ElseIf Me.txtHoekDec.Text <> "" Then
                    Me.txtHoekDec.Focus()
                ElseIf Me.txtBovendraad.Text <> "" Then
                    Me.txtBovendraad.Focus()
                ElseIf Me.txtOnderdraad.Text <> "" Then
                    Me.txtOnderdraad.Focus()
                End If
            End If
        End If

        Return blnValid

    End Function

    'Check the volume name and the north angle
    Private Function hasValidAngle() As Boolean

        Dim blnValid As Boolean = True

        DrillingHelpers.ResetEmptyTextBoxes(pnlAchtergrond)

        If blnValid Then
            ' The checks run in a fixed order: name present, name unique, north angle present once
            ' points exist, then the range for the current unit. The first failure stops the rest.
            If Me.VolumeNameTextBox.Text = "" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.VolumeNameTextBox.Focus()
                Me.VolumeNameTextBox.SelectAll()
                blnValid = False
            End If
        End If

        If blnValid Then
            If Not blnVolumeNaamIsValidated Then
                ' Checked only while blnVolumeNaamIsValidated is False. After one pass, a later
                ' edit of the name is not checked for uniqueness again.
                If DrillingHelpers.IsGroundworkVolumeNameUnique(Me.VolumeNameTextBox.Text, curGroundworkVolumeMeasurement, curProject) Then
                    blnVolumeNaamIsValidated = True
                Else
                    MsgBox("" & Me.VolumeNameTextBox.Text & "", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.VolumeNameTextBox.Focus()
                    Me.VolumeNameTextBox.SelectAll()
                    blnValid = False
                End If
            End If
        End If

        If blnValid Then
            If curGroundworkVolumeMeasurement.IndividualMeasurings IsNot Nothing Then
                ' A north angle is required only once the measurement has at least one point.
                If Me.txtNoordOp.Text = "" And Me.txtNoordOpDec.Text = "" And curGroundworkVolumeMeasurement.IndividualMeasurings.Count > 0 Then
                    MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.txtNoordOp.Focus()
                    blnValid = False
                End If
            End If
        End If

        If blnValid Then
            ' The range follows SharedState.strGradenGons. In degrees, 361 focuses the integer
            ' box, and 360 with a decimal digit focuses the decimal box. Both fail.
            If SharedState.strGradenGons = "Grader" Then
                If Me.txtNoordOp.Text <> "" Then
                    If CDbl(DrillingHelpers.JoinParts("", Me.txtNoordOp.Text, Me.txtNoordOpDec.Text, "")) > 360 Then
                        MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        If CDbl(Me.txtNoordOp.Text) > 360 Then
                            Me.txtNoordOp.Focus()
                            Me.txtNoordOp.SelectAll()
                        ElseIf CDbl(Me.txtNoordOp.Text) = 360 And Not (Me.txtNoordOpDec.Text = "") Then
                            Me.txtNoordOpDec.Focus()
                            Me.txtNoordOpDec.SelectAll()
                        End If
                        blnValid = False
                    End If
                End If
            End If
        End If

        If blnValid Then
            If SharedState.strGradenGons = "Gon" Then
                If Me.txtNoordOp.Text <> "" Then
                    ' In gons the limit is 400. For example, 401 focuses the integer box, 400 with
                    ' a decimal digit focuses the decimal box, and 399.9 passes.
                    If CDbl(DrillingHelpers.JoinParts("", Me.txtNoordOp.Text, Me.txtNoordOpDec.Text, "")) > 400 Then
                        MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        If CDbl(Me.txtNoordOp.Text) > 400 Then
                            Me.txtNoordOp.Focus()
                            Me.txtNoordOp.SelectAll()
                        ElseIf CDbl(Me.txtNoordOp.Text) = 400 And Not (Me.txtNoordOpDec.Text = "") Then
                            Me.txtNoordOpDec.Focus()
                            Me.txtNoordOpDec.SelectAll()
                        End If
                        blnValid = False
                    End If
                End If
            End If
        End If

        Return blnValid

    End Function

    'Check the values of the individual measuring on the screen
    Private Function ValidateIndividualMeasuring() As Boolean

        Dim blnValid As Boolean = True
        Dim intMaxId As Integer
        Dim lastGVMIM As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring
        Dim dblLastAngle As Double
        Dim dblAngle As Double

        DrillingHelpers.ResetEmptyTextBoxes(pnlAchtergrond)

        If blnValid Then
            ' Both thread readings are required.
            If Me.txtBovendraad.Text = "" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.txtBovendraad.Focus()
                blnValid = False
            End If
        End If

        If blnValid Then
            If Me.txtOnderdraad.Text = "" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.txtOnderdraad.Focus()
                blnValid = False
            End If
        End If

        If blnValid Then
            If Not (Me.txtBovendraad.Text = "") And Not (Me.txtOnderdraad.Text = "") Then
                ' The lower reading may not exceed the upper one. For example, 1150 under 1250
                ' passes and 1300 under 1250 fails. Equal readings pass here.
                If CInt(Me.txtOnderdraad.Text) > CInt(Me.txtBovendraad.Text) Then
                    MsgBox("" & Me.txtOnderdraad.Text & "" & Me.txtBovendraad.Text & "", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.txtOnderdraad.Focus()
                    blnValid = False
                End If
            End If
        End If

        If blnValid Then
            ' An angle is required, but either of its two boxes is enough.
            If Me.txtHoek.Text = "" And Me.txtHoekDec.Text = "" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.txtHoek.Focus()
                blnValid = False
            End If
        End If

        If blnValid Then
            If SharedState.strGradenGons = "Grader" Then
                If Me.txtHoek.Text <> "" Then
                    ' The same range rules as the north angle apply: 360 in degrees, 400 in gons.
                    If CDbl(DrillingHelpers.JoinParts("", Me.txtHoek.Text, Me.txtHoekDec.Text, "")) > 360 Then
                        MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        If CDbl(Me.txtHoek.Text) > 360 Then
                            Me.txtHoek.Focus()
                        ElseIf CDbl(Me.txtHoek.Text) = 360 And Not (Me.txtHoekDec.Text = "") Then
                            Me.txtHoekDec.Focus()
                        End If
                        blnValid = False
                    End If
                End If
            End If
        End If

        If blnValid Then
            If SharedState.strGradenGons = "Gon" Then
                If Me.txtHoek.Text <> "" Then
                    If CDbl(DrillingHelpers.JoinParts("", Me.txtHoek.Text, Me.txtHoekDec.Text, "")) > 400 Then
                        MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        If CDbl(Me.txtHoek.Text) > 400 Then
                            Me.txtHoek.Focus()
                            Me.txtHoek.SelectAll()
                        ElseIf CDbl(Me.txtHoek.Text) = 400 And Not (Me.txtHoekDec.Text = "") Then
                            Me.txtHoekDec.Focus()
                            Me.txtHoekDec.SelectAll()
                        End If
                        blnValid = False
                    End If
                End If
            End If
        End If

        If blnValid Then
            ' The ground-level check runs only when the new point is marked as ground level and
            ' the stored Waterline angles already decrease somewhere. Then a new angle below the
            ' angle of the highest-ID point is rejected.
            If Me.GroundLevelCheckBox.Checked Then
                If hasDecreasingGroundLevelAngle(curGroundworkVolumeMeasurement) Then
                    intMaxId = DrillingHelpers.GetMaxIndividualMeasuringId(curGroundworkVolumeMeasurement)
                    lastGVMIM = getGVMIMviaID(intMaxId, curGroundworkVolumeMeasurement)
                    ' The comparison is against the highest-ID point, which may not be a
                    ' ground-level point.
                    dblLastAngle = DrillingHelpers.ParseNumber(lastGVMIM.Angle, -1)
                    dblAngle = DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts("", Me.txtHoek.Text, Me.txtHoekDec.Text, ""), -1)
                    If dblAngle < dblLastAngle Then
                        MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        Me.txtHoek.Focus()
                        If Me.txtHoek.Text = "" Then
                            ' When only the decimal box holds the angle, that box's text is
                            ' selected instead of the integer box's.
                            Me.txtHoekDec.SelectAll()
                        Else
                            Me.txtHoek.SelectAll()
                        End If
                        blnValid = False
                    End If
                End If
            End If
        End If

        Return blnValid

    End Function

    'True when an angle of a ground level measuring is smaller than the one before it
    Private Function hasDecreasingGroundLevelAngle(ByVal grVolumeMeting As B2B6DataProjectGroundworkVolumeMeasurement) As Boolean

        Dim blnFound As Boolean = False
        ' Starting at -1 means the first Waterline angle never counts as a decrease, as long as it
        ' parses to a value of -1 or more.
        Dim dblPrevious As Double = -1
        Dim dblAngle As Double

        If grVolumeMeting.IndividualMeasurings IsNot Nothing Then
            For Each Waterpassing As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring In grVolumeMeting.IndividualMeasurings
                dblAngle = DrillingHelpers.ParseNumber(Waterpassing.Angle, -1)
                ' Only Waterline points are compared, in list order. Other points are skipped
                ' without resetting the previous angle. For example, Waterline angles 10, 20, 15
                ' return True at 15.
                If Waterpassing.Groundlevel = "Waterline" Then
                    If dblAngle < dblPrevious Then
                        blnFound = True
                        Exit For
                    End If
                    dblPrevious = dblAngle
                End If
            Next
        End If

        Return blnFound

    End Function

    'Name for a new volume measurement
    Private Function GetNewVolumeName(ByVal intId As Integer) As String

        Dim strName As String = ""
        Dim batchForm As B2B6DataProjectSIKB1000BatchForm
        Dim intNumber As Integer

        ' For intCallingTool 10 the name is Volumemeting plus the ID. For 5 it is the batch name
        ' plus the next batch record number. Any other value leaves the name empty.
        If intCallingTool = 10 Then
            strName = "Volumemeting " & CStr(intId)
        End If
        If intCallingTool = 5 Then
            batchForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            intNumber = DrillingHelpers.GetSIKB1000BatchVolumeMeasurementMaxID(batchForm) + 1
            strName = curPartijkeuring.BatchName & "" & CStr(intNumber)
        End If

        Return strName

    End Function

    'Link a new volume measurement to the batch
    Private Sub AddBatchVolumeMeasurement(ByVal intId As Integer)

        Dim batchForm As B2B6DataProjectSIKB1000BatchForm
        Dim intNumber As Integer

        ' Only intCallingTool 5 creates a batch record. It gets the next batch number and stores
        ' the volume measurement ID as text, which links the two.
        If intCallingTool = 5 Then
            Dim batchVolumeMeasurement As New B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement
            batchForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            intNumber = DrillingHelpers.GetSIKB1000BatchVolumeMeasurementMaxID(batchForm) + 1
            batchVolumeMeasurement.ID = intNumber
            batchVolumeMeasurement.GroundworkVolumeMeasurementID = CStr(intId)
            batchForm.AddBatchVolumeMeasurement(batchVolumeMeasurement, True)
        End If

    End Sub

    Private Sub AddFocusHandlers()

        ' Only direct children of the background panel are hooked. The two top menus route their
        ' Popup through the same handler.
        For Each ctrl As Control In pnlAchtergrond.Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Or TypeOf ctrl Is CheckBox Or TypeOf ctrl Is ListBox Or TypeOf ctrl Is Button Then AddHandler ctrl.GotFocus, AddressOf Control_GotFocus
        Next
        AddHandler cmdToevoegen.Popup, AddressOf Control_GotFocus
        AddHandler cmdMenu.Popup, AddressOf Control_GotFocus

    End Sub

    Private Sub Control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        ' With no message panel open, the menus are enabled. While this form's panel is showing,
        ' focus goes back to its OK button and the menus stay disabled, so the panel must be
        ' answered first.
        If SharedState.MessagePanel.IsDisposed Then
            DrillingHelpers.EnableMenuItems(Me.cmdToevoegen, Me.cmdMenu)
        Else
            If SharedState.MessagePanel.Name = Me.Name & "" And SharedState.MessagePanel.Visible Then
                DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                DrillingHelpers.DisableMenuItems(Me.cmdToevoegen, Me.cmdMenu)
            End If
        End If

    End Sub

    Private Sub AddTextChangedHandlers()

        ' Every numeric box is normalized on each change.
        AddHandler txtNoordOp.TextChanged, AddressOf txtBoxOD_TextChanged
        AddHandler txtNoordOpDec.TextChanged, AddressOf txtBoxOD_TextChanged
        AddHandler txtHoek.TextChanged, AddressOf txtBoxOD_TextChanged
        AddHandler txtHoekDec.TextChanged, AddressOf txtBoxOD_TextChanged
        AddHandler txtBovendraad.TextChanged, AddressOf txtBoxOD_TextChanged
        AddHandler txtOnderdraad.TextChanged, AddressOf txtBoxOD_TextChanged
        ' The thread boxes also get the distance and height preview. It is added after
        ' normalization, so it runs on the normalized text.
        AddHandler txtBovendraad.TextChanged, AddressOf txtDraad_TextChanged
        AddHandler txtOnderdraad.TextChanged, AddressOf txtDraad_TextChanged

    End Sub

    'Update textboxes while editing
    Private Sub txtBoxOD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DrillingHelpers.NormalizeTextInput(CType(sender, TextBox))

    End Sub

    'Show distance and height from the thread readings
    Private Sub txtDraad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim strAfstand As String
        Dim strHoogte As String

        ' The preview is shown only when both readings are present and upper is strictly greater
        ' than lower. Otherwise it is hidden.
        If Not (Me.txtBovendraad.Text = "") And Not (Me.txtOnderdraad.Text = "") Then
            If CInt(Me.txtBovendraad.Text) > CInt(Me.txtOnderdraad.Text) Then
                ' The distance is the GetDifferenceInTenths result and the height is the
                ' GetAverage result divided by 1000. Each is split into an integer and a decimal
                ' segment and rejoined with the shared separator.
                strAfstand = CStr(DrillingHelpers.GetDifferenceInTenths(Me.txtBovendraad.Text, Me.txtOnderdraad.Text))
                strHoogte = CStr(DrillingHelpers.GetAverage(Me.txtBovendraad.Text, Me.txtOnderdraad.Text) / 1000)
                Me.lblAfstandEnHoogte.Text = "" & DrillingHelpers.ExtractIdentifier(strAfstand) & SharedState.Rds & DrillingHelpers.ExtractSegment(strAfstand, 2) & "" & DrillingHelpers.StripLeadingSeparator(strHoogte) & DrillingHelpers.ExtractIdentifier(strHoogte) & SharedState.Rds & DrillingHelpers.ExtractSegment(strHoogte, 2) & ""
                Me.lblAfstandEnHoogte.Visible = True
            Else
                Me.lblAfstandEnHoogte.Visible = False
            End If
        Else
            Me.lblAfstandEnHoogte.Visible = False
        End If

    End Sub

    'Navigation with the arrow keys and enter
    Private Sub LevelingVolumeForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim nav As Navigate
        Dim ctrl As Control

        ' Only arrow keys and Enter are handled. Whether each key counts as handled depends on the
        ' result the Navigate call returns.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            nav = New Navigate
            If e.KeyCode = Keys.Up Then
                e.Handled = nav.Up(pnlAchtergrond)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = nav.Down(pnlAchtergrond)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = nav.Right(pnlAchtergrond)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = nav.Left(pnlAchtergrond)
            End If
            ' Enter is left alone in the combo box. In a checkbox, Enter toggles the value and
            ' then moves on like the Right key.
            If e.KeyCode = Keys.Enter And Not TypeOf DrillingHelpers.FindFocusedChild(pnlAchtergrond) Is ComboBox Then
                ctrl = DrillingHelpers.FindFocusedChild(pnlAchtergrond)
                If TypeOf ctrl Is CheckBox Then
                    CType(ctrl, CheckBox).Checked = Not CType(ctrl, CheckBox).Checked
                End If
                e.Handled = nav.Right(pnlAchtergrond)
            End If
        End If

    End Sub

End Class
End Namespace

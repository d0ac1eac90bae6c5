Imports [Shared]

Namespace EvraNo
''' <summary>
''' Edits the GPS series measurements of curProject and drives one GPS measuring session per series.
''' The list box always has a fixed layout: index 0 is the calibration start item, the last index is
''' the calibration end item, and indexes 1 to Count-2 are the measuring points. Each item ends in
''' marker characters that the measuring and checking code reads and rewrites, so any change to how
''' items are built must keep those last characters in place.
''' </summary>
Public Class GpsMeasurementForm
    Inherits System.Windows.Forms.Form

    'Public objects
    Public curProject As New B2B6DataProject       'Current project
    ''' <summary>
    ''' Despite its name, this holds a series ID and not a combobox index: Load passes it to
    ''' SelectCboGpsSerieMeting, which compares it with each series' ID.
    ''' </summary>
    Public intcboGpsSerieMetingIndex As Integer = 0
    ''' <summary>
    ''' Chooses the batch behaviour. With 10 (the default), new series are not linked to a batch.
    ''' With 5, new series are named after curPartijkeuring and added to it, and deleting the last
    ''' series closes the form.
    ''' </summary>
    Public intCallingTool As Integer = 10

    'Partijkeuring
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    ''' <summary>
    ''' False while the current series' name still has to pass the uniqueness check in CheckInput.
    ''' It is reset to False whenever a series is created, so each new name is checked once.
    ''' </summary>
    Public blnGpsSerieMetingNaamIsValidated As Boolean = True

    'Objects private
    Private myGpsSerieMeting As New B2B6DataProjectGPSSeriesMeasurement
    ''' <summary>
    ''' The point being edited or measured. UpdateGpsMeetPunt uses its ID as the list box index of
    ''' its item.
    ''' </summary>
    Private myGpsMeetPunt As New B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint
    ''' <summary>
    ''' The calibration point chosen in CboIJklocatie. FillLboGpsMeetLocaties (for the validity
    ''' status) and CheckCalibrationResult read it, so it must be looked up again after the combobox
    ''' changes.
    ''' </summary>
    Private myMeetlocatie As New B2B6DataGPSCalibrationPoint
    ''' <summary>
    ''' Last accepted index of CboGpsSeriemetingID. The selection is put back to it when the input
    ''' check fails on a series change.
    ''' </summary>
    Private intCurColumn As Integer                             'Index of the current gps serie meting in the combobox
    ''' <summary>
    ''' Start and end values of the calibration measurement stay only in these private fields until
    ''' SaveCalibrationData copies them into the series.
    ''' </summary>
    Private dtmGpsMeetPuntStartTijd As DateTime
    Private dtmGpsMeetPuntEindTijd As DateTime
    ''' <summary>
    ''' Start coordinates of the calibration measurement. CheckCalibrationResult also uses them to
    ''' compare the measured point with the known position.
    ''' </summary>
    Private strGpsMeetPuntStartLat As String
    Private strGpsMeetPuntStartLon As String
    Private strGpsMeetPuntStartAlt As String
    Private strGpsMeetPuntEindLat As String
    Private strGpsMeetPuntEindLon As String
    Private strGpsMeetPuntEindAlt As String
    ''' <summary>
    ''' True only while an existing point is being edited. It gates UpdateGpsMeetPunt, so the
    ''' several paths that can commit an edit save it only once.
    ''' </summary>
    Private blnLocalSIPActive As Boolean = False
    ''' <summary>
    ''' Series type index seen before the last change. CboSerieType_SelectedIndexChanged uses it to
    ''' tell a real change apart and to restore the old value when the user declines.
    ''' </summary>
    Private intPrvMeetpuntType As Integer = -1
    ''' <summary>
    ''' False while code fills the controls. CboSerieType_SelectedIndexChanged uses it so that
    ''' loading a series does not clear the stored point type.
    ''' </summary>
    Private blnFormReady As Boolean


#Region "Form loads and closes"

    ''' <summary>
    ''' Loads the chosen series into the controls. The order matters: calibration points are loaded
    ''' before the series data, because the series data is matched against those combobox items.
    ''' </summary>
    Private Sub GpsMeasurementForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set cursor to wait
        Cursor.Current = Cursors.WaitCursor

        ' Hooks every input control, and both menus, so that the menu state follows the shared
        ' message panel.
        AddFocusHandlers()

        ' Clearing the shared change flags makes the SelectedIndexChanged handlers skip their
        ' logic while the controls are filled below. They are set back to True at the end of Load.
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        SharedState.blnListBoxChanged = False
        blnFormReady = False

        ' Clears the name fields and the list box, so no items remain from an earlier use of this
        ' form instance.
        ClearFormTextboxes()

        PrepareForm()

        'If no gps serie meting, create one
        If curProject.GPSSeriesMeasurements Is Nothing Then
            ' A project without series gets series 1 with an empty name. The name flag is cleared
            ' so CheckInput demands a name before anything is saved.
            Me.myGpsSerieMeting.ID = 1
            Me.myGpsSerieMeting.GPSSeriesMeasurementName = ""
            blnGpsSerieMetingNaamIsValidated = False
            curProject.AddGpsSeriesMeasurement(Me.myGpsSerieMeting, False)
        End If

        'If no kalibration points, create one
        If SharedState.myB2B6Data.GPSCalibrationPoints Is Nothing Then
            ' Without calibration points, the user is informed and point 1 is added to the shared
            ' data, so CboIJklocatie always has at least one item to select.
            MsgBox("", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
            Me.myMeetlocatie.CalibrationPointId = 1
            Me.myMeetlocatie.CalibrationPointName = "IJklocatie2"
            SharedState.myB2B6Data.AddGpsCalibrationPoint(Me.myMeetlocatie, False)
        End If

        'Fill IJk Locatie combobox
        FillCboIJklocatie()

        'Fill current project with data
        FillCboGpsSerieMeting(0)
        ' Selects the series whose ID equals intcboGpsSerieMetingIndex. If no ID matches, the
        ' selection made by FillCboGpsSerieMeting(0) stays.
        SelectCboGpsSerieMeting(Me.intcboGpsSerieMetingIndex)

        'Get the selected serie meting
        Me.myGpsSerieMeting = DrillingHelpers.FindGpsSeriesById(CInt(Me.CboGpsSeriemetingID.Text), Me.curProject)

        ' Must come after the series is looked up, because FillCboMeetpunten adds the series'
        ' stored point type to the list.
        FillCboSerieType()

        'Fill GpsSerieMeting data
        FillMyFormWithGpsSerieMetingData()

        'Set data of kalibration point
        Me.myMeetlocatie = DrillingHelpers.FindCalibrationPoint(DrillingHelpers.ParseLabCode(Me.CboIJklocatie.Text), SharedState.myB2B6Data)

        ' For a series without points, the next-point number and name proposed by
        ' FillMyFormWithGpsSerieMetingData are blanked.
        If Me.myGpsSerieMeting.GPSMeasuringPoints Is Nothing Then
            Me.LblGpsMetingNr.Text = ""
            Me.TxtMeetlocatieNaam.Text = ""
        End If

        ' Turning the change flags back on only after all filling is done keeps the handlers from
        ' treating loaded values as user edits.
        Me.CboGpsSeriemetingID.Focus()
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        SharedState.blnListBoxChanged = True
        blnFormReady = True

        'Reset cursor
        Cursor.Current = Cursors.Default

        ' Every handler ends by assigning MainMenu1 again, so the form keeps showing its own menu
        ' after dialogs or the message panel.
        Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' The close goes ahead only when three checks pass in turn: a running GPS session may be
    ''' stopped, the pre-close check passes, and the input is valid. Any refusal sets e.Cancel and
    ''' keeps the form open.
    ''' </summary>
    Private Sub GpsMeasurementForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        'Check for pending input
        CheckPendingInput()

        ' If the end item shows an open session, the user is asked first, and declining cancels
        ' the close.
        If CheckStopGpsMeting() Then

            If CheckBeforeClose() Then

                'Check and save data if necessary
                If CheckAndSaveData() Then

                    'Set cursor to wait
                    Cursor.Current = Cursors.WaitCursor

                    'Copy gps serie meting data to current project
                    SaveMyGpsSerieMetingData()
                    DeepCloner.CloneRecursive(myGpsSerieMeting)

                    'Reset cursor
                    Cursor.Current = Cursors.Default

                    ' Turns off the soft input panel, so it does not stay open after the form has
                    ' gone.
                    LocalSIP.Enabled = False

                Else

                    'Cancel close
                    e.Cancel = True

                End If

            Else

                'Cancel close
                e.Cancel = True

            End If

        Else

            'Cancel close
            e.Cancel = True

        End If

        'Reset menus
        Menu = MainMenu1

    End Sub

#End Region

#Region "Buttons, Textboxes, Combo's and listboxes"

    ''' <summary>
    ''' Switching series first validates the current one and writes it back. If validation fails,
    ''' the combobox is put back on the previous series.
    ''' </summary>
    Private Sub CboGpsSeriemetingID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboGpsSeriemetingID.SelectedIndexChanged

        Dim blnTempComboBoxChanged As Boolean

        ' Handlers that check blnFormReady treat the reload below as loading, not as a user edit.
        blnFormReady = False

        ' Skipped when the selection was changed by code that cleared the flag, such as the reset
        ' below or the fills during Load.
        If SharedState.blnComboBoxChanged Then

            'Check and save data if necessary
            If CheckAndSaveData() Then

                'Set cursor to wait
                Cursor.Current = Cursors.WaitCursor

                'Copy gps serie meting data to current project
                SaveMyGpsSerieMetingData()

                'Select new serie meting for current gps serie meting number
                Me.myGpsSerieMeting = DrillingHelpers.FindGpsSeriesById(CInt(Me.CboGpsSeriemetingID.Text), Me.curProject)

                ' The list box and fields are cleared before the new series is shown, so no items
                ' of the old series remain.
                ClearFormTextboxes()

                'Fill in Serie meting data of newly selected gps serie meting
                FillMyFormWithGpsSerieMetingData()

                'Get meetlocatie information
                Me.myMeetlocatie = DrillingHelpers.FindCalibrationPoint(DrillingHelpers.ParseLabCode(Me.CboIJklocatie.Text), SharedState.myB2B6Data)

                'Save Cbo index
                intCurColumn = Me.CboGpsSeriemetingID.SelectedIndex

                'Reset cursor
                Cursor.Current = Cursors.Default

            Else

                'Don't change selection if the user selects the cancel button
                blnTempComboBoxChanged = SharedState.blnComboBoxChanged
                ' The flag is cleared while the old index is restored, so this handler does not
                ' run its save-and-switch logic again for that change. The saved flag value is
                ' then put back.
                SharedState.blnComboBoxChanged = False
                Me.CboGpsSeriemetingID.SelectedIndex = intCurColumn
                SharedState.blnComboBoxChanged = blnTempComboBoxChanged

            End If

        End If

        'Return focus to the combobox
        Me.CboGpsSeriemetingID.Focus()

        ' Marks the form as ready again once the new series is shown.
        blnFormReady = True

        Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Changing the calibration point redraws the list, because each point's status is computed
    ''' against myMeetlocatie.
    ''' </summary>
    Private Sub CboIJklocatie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIJklocatie.SelectedIndexChanged

        'Get selected meetlocatie
        Me.myMeetlocatie = DrillingHelpers.FindCalibrationPoint(DrillingHelpers.ParseLabCode(Me.CboIJklocatie.Text), SharedState.myB2B6Data)

        'Fill gps meetpunt list
        FillLboGpsMeetLocaties()

        Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Changing the series type resets the series' point type and reloads the point-type list,
    ''' because each series type has its own list.
    ''' </summary>
    Private Sub CboSerieType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboSerieType.SelectedIndexChanged

        Dim dblResult As Double
        Dim blnTempComboBoxChanged As Boolean

        If SharedState.blnComboBoxChanged Then

            ' Runs only on a real change. Setting the same index again, for example when restoring
            ' it, does nothing.
            If Me.CboSerieType.SelectedIndex <> intPrvMeetpuntType Then

                ' With points already in the list, the user must confirm. Yes clears the point
                ' type and reloads the types; No or Cancel restores the previous type.
                If Me.LboGpsMeetLocaties.Items.Count > 0 Then

                    dblResult = DrillingHelpers.CloseMessagePanel(Me, "", "", SharedState.strDialogTitle)

                    If dblResult = vbYes Then
                        Me.myGpsSerieMeting.GPSMeasurementPointType = ""
                        FillCboMeetpunten()
                    End If

                    If dblResult = vbCancel Or dblResult = vbNo Then

                        'Change back to last serie type
                        blnTempComboBoxChanged = SharedState.blnComboBoxChanged
                        SharedState.blnComboBoxChanged = False
                        ' The restore runs with the change flag off, so the type confirmation is
                        ' not shown a second time.
                        Me.CboSerieType.SelectedIndex = intPrvMeetpuntType
                        SharedState.blnComboBoxChanged = blnTempComboBoxChanged

                    End If

                Else

                    ' During loading the stored point type is kept; only a user change
                    ' (blnFormReady True) clears it before the types are reloaded.
                    If blnFormReady Then
                        Me.myGpsSerieMeting.GPSMeasurementPointType = ""
                    End If

                    FillCboMeetpunten()

                End If

            End If

        End If

        'Save current serie type for comparing later
        intPrvMeetpuntType = Me.CboSerieType.SelectedIndex

    End Sub

    ''' <summary>
    ''' Leaving the name box while editing a point saves the edit at once.
    ''' </summary>
    Private Sub TxtMeetlocatieNaam_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMeetlocatieNaam.LostFocus

        If blnLocalSIPActive Then
            UpdateGpsMeetPunt()
        End If

    End Sub

    'Adds a new meetpunt or saves the edited one
    Private Sub CmdToevoegen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdToevoegen.Click

        Dim blnNieuw As Boolean
        Dim i As Integer
        Dim intID As Integer
        Dim strItem As String
        Dim myMeetpunt As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint

        ' The flag is cleared during the add, so combobox events caused by this code do not
        ' trigger their handlers. It is set back at the end.
        SharedState.blnComboBoxChanged = False

        ' Acts only when no shared message panel is open, so a pending question blocks adding.
        If SharedState.MessagePanel.IsDisposed Then

            If CheckMeetpuntInput() Then

                ' Tells adding a new point apart from saving an edit: if the number in
                ' LblGpsMetingNr already belongs to a listed item, the edit path is used.
                blnNieuw = True

                'Check if the meetpunt number is already in the list
                For i = 1 To Me.LboGpsMeetLocaties.Items.Count - 1
                    ' The number is read back from the item text with ParseLabCode and compared as
                    ' a string with the label.
                    If CStr(DrillingHelpers.ParseLabCode(Me.LboGpsMeetLocaties.Items(i).ToString())) = Me.LblGpsMetingNr.Text Then
                        blnNieuw = False
                        Exit For
                    End If
                Next

                If blnNieuw Then

                    myMeetpunt = New B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint
                    ' The new point's ID comes from the number label, which SetNextMeetpuntValues
                    ' fills with the highest ID plus one.
                    myMeetpunt.ID = CInt(Me.LblGpsMetingNr.Text)
                    myMeetpunt.GPSMeasuringPointName = Me.TxtMeetlocatieNaam.Text
                    Me.myGpsSerieMeting.AddGPSMeasuringPoint(myMeetpunt, True)

                    ' The first point needs the calibration items around it. For example, an empty
                    ' list gets start and end (Count 2), and the point is then inserted at index
                    ' 1, giving start, point 1, end.
                    If Me.LboGpsMeetLocaties.Items.Count = 0 Then
                        AddIJklocatieItems()
                    End If

                    intID = myMeetpunt.ID
                    strItem = intID.ToString() & "" & myMeetpunt.GPSMeasuringPointName & ""
                    ' Inserting at Count-1 places each new point just before the end item, which
                    ' keeps the fixed list layout.
                    Me.LboGpsMeetLocaties.Items.Insert(Me.LboGpsMeetLocaties.Items.Count - 1, strItem)

                    Me.LblGpsMetingNr.Text = ""
                    Me.TxtMeetlocatieNaam.Text = ""

                    ' Proposes the number and name of the next point right away.
                    SetNextMeetpuntValues()

                Else

                    ' Saves the edit; UpdateGpsMeetPunt does nothing unless edit mode is active.
                    UpdateGpsMeetPunt()

                End If

                ' Selects the newly added point, which now sits at Count-2, directly before the
                ' end item.
                If blnNieuw And Me.CmdGpsMetingen.Text = "" Then
                    Me.LboGpsMeetLocaties.SelectedIndex = Me.LboGpsMeetLocaties.Items.Count - 2
                End If

            End If

        End If

        ' Resets the caption that CmdBewerkDitMeetpunt changes for edit mode.
        Me.CmdToevoegen.Text = ""

        DrillingHelpers.CollapseSipPanel(Me, Me.PnlAchtergrond)

        SharedState.blnComboBoxChanged = True

        Menu = MainMenu1

    End Sub

    'Starts the gps measuring or measures the selected point
    Private Sub CmdGpsMetingen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdGpsMetingen.Click

        ' List box events caused by the measuring steps below are not treated as user changes.
        SharedState.blnListBoxChanged = False

        If CheckInput() Then

            ' The caption, which StartGpsMeting and StopGpsMeting set, decides whether this click
            ' measures the selected item or first starts a session.
            If Me.CmdGpsMetingen.Text <> "" Then

                MeasureSelectedPoint()

            ElseIf Me.LboGpsMeetLocaties.Items.Count <= 0 Then

                ' A session cannot start without points; the list is empty until a first point has
                ' been added.
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

            Else

                ' Changes the layout to measuring mode and selects the start item, then tells the
                ' user which calibration location to measure first.
                StartGpsMeting()

                MsgBox("" & Me.CboIJklocatie.Text & "", MsgBoxStyle.Information, SharedState.strDialogTitle)

            End If

        End If

        SharedState.blnListBoxChanged = True

        Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Stop asks for confirmation when the session looks unfinished; otherwise it returns to the
    ''' edit layout at once.
    ''' </summary>
    Private Sub CmdStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdStop.Click

        CheckStopGpsMeting()

        Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Any new selection in the list leaves edit mode for the add button caption.
    ''' </summary>
    Private Sub LboGpsMeetLocaties_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LboGpsMeetLocaties.SelectedIndexChanged

        Me.CmdToevoegen.Text = ""

    End Sub

    ''' <summary>
    ''' Picking the entry for a new type swaps the combobox for TxtMeetpunten in the same place.
    ''' TxtMeetpunten_LostFocus swaps them back.
    ''' </summary>
    Private Sub CboMeetpunten_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboMeetpunten.SelectedIndexChanged

        'Set cursor to wait
        Cursor.Current = Cursors.WaitCursor

        ' Skipped while code fills the combobox, so loading never opens the text box.
        If SharedState.blnComboBoxChanged Then

            'Show the textbox for a new meetpunt type
            If Me.CboMeetpunten.Text = "" Then

                Me.TxtMeetpunten.Text = ""
                Me.CboMeetpunten.Visible = False
                ' The TabIndex values are swapped so that keyboard navigation reaches the visible
                ' text box instead of the hidden combobox.
                Me.TxtMeetpunten.TabIndex = Me.CboMeetpunten.TabIndex
                Me.CboMeetpunten.TabIndex = 1000
                Me.TxtMeetpunten.Visible = True

            End If

            If Me.CboMeetpunten.Text = "" Then
                Me.TxtMeetpunten.Text = ""
            End If

            ' Focus goes to the panel first, so the following Focus call moves focus from a
            ' neutral control.
            Me.PnlAchtergrond.Focus()

            If Me.CboMeetpunten.Text = "" Then
                Me.TxtMeetpunten.Focus()
            Else
                Me.CboMeetpunten.Focus()
            End If

        End If

        'Reset cursor
        Cursor.Current = Cursors.Default

        Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Leaving the text box commits a new point type. A name that is not yet in the list is added
    ''' to the combobox and to the shared type array of the series type, so it is offered again next
    ''' time.
    ''' </summary>
    Private Sub TxtMeetpunten_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMeetpunten.LostFocus

        Dim blnGevonden As Boolean = False

        ' The flag is cleared while items and the selection change here, so
        ' CboMeetpunten_SelectedIndexChanged does not reopen the text box.
        SharedState.blnComboBoxChanged = False

        DrillingHelpers.CollapseSipPanel(Me, Me.PnlAchtergrond)

        'Check if the new meetpunt type is already in the list
        For Each objItem As Object In Me.CboMeetpunten.Items
            ' Exact, case-sensitive comparison with each existing entry.
            If objItem.ToString() = Me.TxtMeetpunten.Text Then blnGevonden = True
        Next

        Me.TxtMeetpunten.Visible = False
        Me.CboMeetpunten.Visible = True

        ' Empty input and names already in the list change nothing.
        If Not blnGevonden And Not (Me.TxtMeetpunten.Text = "") Then

            ' The trailing item is removed and added again after the new name, so it stays last in
            ' the list.
            Me.CboMeetpunten.Items.Remove("")
            Me.CboMeetpunten.Items.Add(Me.TxtMeetpunten.Text)

            If Me.CboSerieType.Text = "" Then
                ' ReDim Preserve grows the shared array by one slot and keeps its contents. For
                ' example, UBound 3 becomes 4 and the new name is stored at index 4.
                ReDim Preserve SharedState.arrGPSMeetpuntenPunten(UBound(SharedState.arrGPSMeetpuntenPunten) + 1)
                SharedState.arrGPSMeetpuntenPunten(UBound(SharedState.arrGPSMeetpuntenPunten)) = Me.TxtMeetpunten.Text
            End If

            If Me.CboSerieType.Text = "" Then
                ReDim Preserve SharedState.arrGPSMeetpuntenLijn(UBound(SharedState.arrGPSMeetpuntenLijn) + 1)
                SharedState.arrGPSMeetpuntenLijn(UBound(SharedState.arrGPSMeetpuntenLijn)) = Me.TxtMeetpunten.Text
            End If

            If Me.CboSerieType.Text = "" Then
                ReDim Preserve SharedState.arrGPSMeetpuntenOmtrek(UBound(SharedState.arrGPSMeetpuntenOmtrek) + 1)
                SharedState.arrGPSMeetpuntenOmtrek(UBound(SharedState.arrGPSMeetpuntenOmtrek)) = Me.TxtMeetpunten.Text
            End If

            ' Restores the trailing item and selects the new name.
            Me.CboMeetpunten.Items.Add("")
            Me.CboMeetpunten.SelectedItem = Me.TxtMeetpunten.Text

        End If

        ' Puts the combobox back into the navigation order in place of the hidden text box.
        Me.CboMeetpunten.TabIndex = Me.TxtMeetpunten.TabIndex
        Me.TxtMeetpunten.TabIndex = 1004
        ' Resets the text box content for the next time it is shown.
        Me.TxtMeetpunten.Text = "(blanco)"

        If Me.CboMeetpunten.Text = "" Then Me.CboMeetpunten.Text = ""

        ' Turns combobox event handling back on once the swap is finished.
        SharedState.blnComboBoxChanged = True

    End Sub

#End Region

#Region "Meetpunten"

    'Edits meetpunt
    Private Sub CmdBewerkDitMeetpunt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdBewerkDitMeetpunt.Click

        ' Loads the selected point into the name fields for editing. The add button then saves the
        ' edit instead of adding a point.
        Dim intSelectedIndex As Integer

        ' Proceeds only when an item is selected and its text passes the NormalizeLabName checks.
        If Me.LboGpsMeetLocaties.Text = "" Or DrillingHelpers.NormalizeLabName(Me.LboGpsMeetLocaties.Text) = "" Or DrillingHelpers.NormalizeLabName(Me.LboGpsMeetLocaties.Text) = "" Then

            MsgBox("Selecteer een meetpunt.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

        Else

            ' Turns on edit mode, which UpdateGpsMeetPunt requires.
            blnLocalSIPActive = True

            ' The parsed point number is also its list index, because index 0 holds the
            ' calibration start item; point 3 therefore sits at index 3.
            intSelectedIndex = DrillingHelpers.ParseLabCode(Me.LboGpsMeetLocaties.Text)
            myGpsMeetPunt = DrillingHelpers.FindGpsMeasuringPoint(intSelectedIndex, Me.myGpsSerieMeting)

            DrillingHelpers.ClearListBoxSelection(Me.LboGpsMeetLocaties)
            ' Reselects the item, so later reads of the list refer to the edited point.
            Me.LboGpsMeetLocaties.SelectedIndex = intSelectedIndex

            'Fill in selected data
            Me.LblGpsMetingNr.Text = CStr(myGpsMeetPunt.ID)
            Me.TxtMeetlocatieNaam.Text = myGpsMeetPunt.GPSMeasuringPointName

            'Set focus on meetpunt name and select text
            Me.TxtMeetlocatieNaam.Focus()
            Me.TxtMeetlocatieNaam.SelectAll()

            ' The new caption signals that the add button now saves the edit.
            Me.CmdToevoegen.Text = ("Opslaan meetpunt")

        End If

    End Sub

    'Deletes meetpunt
    Private Sub CmdVerwijderDitMeetpunt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdVerwijderDitMeetpunt.Click

        'Dim objects
        Dim intSelectedIndex As Integer
        ' Deletes the selected point and renumbers the rest, so IDs stay 1..n and keep matching
        ' their list positions.
        Dim i As Integer
        Dim dblResult As Double

        'Check selection
        If Me.LboGpsMeetLocaties.SelectedIndex = 0 Or Me.LboGpsMeetLocaties.SelectedIndex = Me.LboGpsMeetLocaties.Items.Count - 1 Then

            ' The calibration items at index 0 and Count-1 cannot be deleted.
            MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

        ElseIf Me.LboGpsMeetLocaties.Text = ("(blanco)") Then

            MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

        Else

            'Save list index
            intSelectedIndex = DrillingHelpers.ParseLabCode(Me.LboGpsMeetLocaties.Text)

            'Ask for confirmation before deleting
            dblResult = DrillingHelpers.CloseMessagePanel(Me, "Gegevens verwijderen ?" & Me.LboGpsMeetLocaties.Text & "", "", SharedState.strDialogTitle)

            ' Deletion happens only after Yes in the shared message panel.
            If dblResult = vbYes Then

                ' Three items means start, one point and end. Deleting that point clears both the
                ' list and the series' point array.
                If Me.LboGpsMeetLocaties.Items.Count = 3 Then

                    'Last meetpunt, clear the list
                    Me.LboGpsMeetLocaties.Items.Clear()
                    Me.LblGpsMetingNr.Text = ""
                    Me.TxtMeetlocatieNaam.Text = ""
                    ' Setting the point array to Nothing makes FillLboGpsMeetLocaties show an
                    ' empty list for this series next time.
                    Me.myGpsSerieMeting.GPSMeasuringPoints = Nothing

                Else

                    'Delete
                    Me.myGpsSerieMeting.DeleteGPSMeasuringPoint(DrillingHelpers.FindGpsMeasuringPoint(DrillingHelpers.ParseLabCode(Me.LboGpsMeetLocaties.Text), Me.myGpsSerieMeting), True)
                    ' After the delete, the remaining IDs are renumbered, so the loop below can
                    ' look up points by position.
                    DrillingHelpers.RenumberMeasuringPoints(Me.myGpsSerieMeting)

                    ' The next free number is the new highest ID plus one.
                    Me.LblGpsMetingNr.Text = CStr(DrillingHelpers.GetMaxMeasuringPointId(Me.myGpsSerieMeting) + 1)

                    ' When the proposed name still equals the old proposal, based on the highest ID
                    ' plus two, it is moved to the highest ID plus one.
                    If Me.TxtMeetlocatieNaam.Text = ("" & CStr(DrillingHelpers.GetMaxMeasuringPointId(Me.myGpsSerieMeting) + 2)) Then

                        Me.TxtMeetlocatieNaam.Text = ("" & CStr(DrillingHelpers.GetMaxMeasuringPointId(Me.myGpsSerieMeting) + 1))

                    End If

                    'Remove deleted meetpunt item
                    Me.LboGpsMeetLocaties.Items.Remove(Me.LboGpsMeetLocaties.SelectedItem)

                    'Fill listbox with new meetpunt numbers
                    For i = 1 To Me.LboGpsMeetLocaties.Items.Count - 2

                        ' Rewrites each point item with its new number and name. The last two
                        ' characters of the old text are kept, so the point's markers survive. For
                        ' example, with four items left, the loop covers indexes 1 and 2.
                        Me.LboGpsMeetLocaties.Items(i) = (CStr(i) & " " & (DrillingHelpers.FindGpsMeasuringPoint(i, Me.myGpsSerieMeting).GPSMeasuringPointName) & " " & Mid(Me.LboGpsMeetLocaties.Items(i).ToString, Len(Me.LboGpsMeetLocaties.Items(i).ToString) - 1, 2))

                    Next

                End If

            End If

        End If

        Menu = MainMenu1

    End Sub

#End Region

#Region "IJklocatie"

    'Edits ijk locatie
    Private Sub CmdBewerkDeGpsIJklocatie_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdBewerkDeGpsIJklocatie.Click

        ' Opens the calibration dialog for the selected point, then reloads the combobox and list
        ' from the shared calibration data. The series is written back first, so nothing entered
        ' is lost.
        Dim intIJklocatieID As Integer

        ' Runs only when the series input is valid.
        If CheckInput() Then

            ' The form values are copied into the series before the dialog opens.
            SaveMyGpsSerieMetingData()

            intIJklocatieID = 0

            ' The dialog receives the current point ID, and this code reads IntIDIJklocatie back
            ' after the dialog closes.
            Using frmIJklocatie As New CalibrationForm
                frmIJklocatie.IntIDIJklocatie = DrillingHelpers.ParseLabCode(Me.CboIJklocatie.Text)
                frmIJklocatie.ShowDialog()
                intIJklocatieID = frmIJklocatie.IntIDIJklocatie
            End Using

            'Refill IJk locatie combobox
            Me.CboIJklocatie.Items.Clear()
            ' The items were cleared first; FillCboIJklocatie only adds items and then selects the
            ' first.
            FillCboIJklocatie()

            'Get selected meetlocatie
            myMeetlocatie = DrillingHelpers.FindCalibrationPoint(intIJklocatieID, SharedState.myB2B6Data)
            ' Shows the point ID and name read back from the calibration dialog.
            Me.CboIJklocatie.Text = CStr(myMeetlocatie.CalibrationPointId) & "" & myMeetlocatie.CalibrationPointName

            ' The list is rebuilt, because each point's status depends on the calibration point.
            FillLboGpsMeetLocaties()

        End If

        Menu = MainMenu1

    End Sub

#End Region

#Region "Serie Metingen"

    'Creates new gps serie meting
    Private Sub CmdNieuweGpsSerieMeting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdNieuweGpsSerieMeting.Click

        ' Adds a series numbered one above the highest existing ID, links it to the batch when one
        ' is used, and shows it.
        Dim intNewID As Integer
        Dim myNewGpsSerieMeting As B2B6DataProjectGPSSeriesMeasurement

        ' All change flags are off while the form is rebuilt, so no handler treats the rebuild as
        ' user input.
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        blnFormReady = False

        ' The current series is validated and written back before another series replaces it on
        ' the form.
        If CheckAndSaveData() Then

            'Set cursor to wait
            Cursor.Current = Cursors.WaitCursor

            SaveMyGpsSerieMetingData()

            intNewID = 0

            ' Nothing happens unless the project already holds at least one series.
            If curProject.GPSSeriesMeasurements.Length > 0 Then

                ClearFormTextboxes()

                ' For example, with series IDs 1 and 3, the new ID is 4.
                intNewID = DrillingHelpers.GetMaxGpsSeriesId(curProject) + 1

                myNewGpsSerieMeting = New B2B6DataProjectGPSSeriesMeasurement
                myNewGpsSerieMeting.ID = intNewID
                myNewGpsSerieMeting.GPSSeriesMeasurementName = GetNewGpsSerieMetingName(intNewID)
                ' The generated name has not yet been checked for uniqueness, so CheckInput will
                ' check it.
                blnGpsSerieMetingNaamIsValidated = False
                curProject.AddGpsSeriesMeasurement(myNewGpsSerieMeting, False)

                ' The link to the batch is made only when intCallingTool is not 10;
                ' AddGpsSerieMetingToBatch itself acts only when it is 5.
                If intCallingTool <> 10 Then
                    AddGpsSerieMetingToBatch(intNewID)
                End If

                ' Rebinds the combobox and selects the last entry of the series array.
                FillCboGpsSerieMeting(curProject.GPSSeriesMeasurements.Count() - 1)

                ' The combobox shows series IDs, so its text converts to the ID of the selected
                ' series.
                Me.myGpsSerieMeting = DrillingHelpers.FindGpsSeriesById(CInt(Me.CboGpsSeriemetingID.Text), Me.curProject)

                FillMyFormWithGpsSerieMetingData()

                Me.myMeetlocatie = DrillingHelpers.FindCalibrationPoint(DrillingHelpers.ParseLabCode(Me.CboIJklocatie.Text), SharedState.myB2B6Data)

                Me.LblGpsMetingNr.Text = ""
                Me.TxtMeetlocatieNaam.Text = ""

                ' The new position becomes the fallback if a later switch away from this series
                ' fails validation.
                intCurColumn = Me.CboGpsSeriemetingID.SelectedIndex

            End If

            'Reset cursor
            Cursor.Current = Cursors.Default

        End If

        ' Focus and the flags are restored even when validation failed and nothing was created.
        Me.CboGpsSeriemetingID.Focus()
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        blnFormReady = True

        Menu = MainMenu1

    End Sub

    Private Sub CmdVerwijderDezeGpsSerieMeting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdVerwijderDezeGpsSerieMeting.Click

        'Dim objects
        Dim dblResult As Double
        ' Deletes the current series after confirmation, unless a batch uses it. At least one
        ' series always stays in the project.
        Dim strPartijNaam As String

        ' Combobox events caused by the rebuild below do not trigger the series-switch logic.
        SharedState.blnComboBoxChanged = False
        blnFormReady = False

        ' When the series belongs to a batch, the batch name is reported.
        strPartijNaam = DrillingHelpers.GetBatchNameForSeries(myGpsSerieMeting, curProject)

        ' Any result other than the helper's empty value (no batch) shows the message and keeps
        ' the series; only an unused series gets the delete confirmation.
        If strPartijNaam <> Global.Resources.StringDecoder2.Decode(1261222983) Then
            MsgBox("Serie meting kan niet worden verwijderd!" & vbCrLf & strPartijNaam & "", MsgBoxStyle.OkOnly, Nothing)
        Else
            ' The shared message panel returns the button the user pressed, compared below with
            ' vbYes.
            dblResult = DrillingHelpers.CloseMessagePanel(Me, "Laatste serie meting verwijderen?", "", SharedState.strDialogTitle)
        End If

        If dblResult = vbYes Then

            'Set cursor to wait
            Cursor.Current = Cursors.WaitCursor

            ' Batch references are removed before the series itself is deleted.
            DrillingHelpers.RemoveFromBatches(myGpsSerieMeting, curProject)

            ' For intCallingTool 5, deleting the only series closes the form, and the Closing
            ' handler then runs its checks.
            If curProject.GPSSeriesMeasurements.Length = 1 And intCallingTool = 5 Then

                curProject.DeleteGpsSeriesMeasurement(myGpsSerieMeting, True)
                Close()

            Else

                ClearFormTextboxes()

                ' Deleting the only series replaces the whole array with a new series 1, so the
                ' project never ends up without one.
                If curProject.GPSSeriesMeasurements.Length = 1 Then

                    'Replace the last gps serie meting with a new one
                    myGpsSerieMeting = New B2B6DataProjectGPSSeriesMeasurement
                    ' The array is set to Nothing first, so AddGpsSeriesMeasurement starts a new
                    ' one.
                    curProject.GPSSeriesMeasurements = Nothing
                    myGpsSerieMeting.ID = 1
                    myGpsSerieMeting.GPSSeriesMeasurementName = ("GPS1")
                    blnGpsSerieMetingNaamIsValidated = False
                    curProject.AddGpsSeriesMeasurement(myGpsSerieMeting, False)

                Else

                    curProject.DeleteGpsSeriesMeasurement(myGpsSerieMeting, True)

                End If

                ' After the delete, the form shows the first series.
                FillCboGpsSerieMeting(0)

                myGpsSerieMeting = DrillingHelpers.FindGpsSeriesById(CInt(Me.CboGpsSeriemetingID.Text), Me.curProject)

                FillMyFormWithGpsSerieMetingData()

                myMeetlocatie = DrillingHelpers.FindCalibrationPoint(DrillingHelpers.ParseLabCode(Me.CboIJklocatie.Text), SharedState.myB2B6Data)

                intCurColumn = Me.CboGpsSeriemetingID.SelectedIndex

            End If

        End If

        SharedState.blnComboBoxChanged = True
        blnFormReady = True

        'Reset cursor
        Cursor.Current = Cursors.Default

        Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Writes the form into the series, then runs the main form's save handler, so the saved file
    ''' includes the latest edits.
    ''' </summary>
    Private Sub CmdBestandOpslaan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdBestandOpslaan.Click

        If CheckAndSaveData() Then

            ' Form values go into the series before the save.
            SaveMyGpsSerieMetingData()

            My.Forms.MainForm2.cmdSave_Click(sender, e)

        End If

        Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Shows the GPS settings and then resets the receiver, so the changed settings take effect.
    ''' </summary>
    Private Sub CmdGpsSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdGpsSettings.Click

        Using frmSettings As New GpsSettingsForm
            frmSettings.ShowDialog()
            ' Runs even when the dialog was closed without changes.
            DrillingHelpers.ResetReceiver()
        End Using

        Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Opens the drawing for the current series after validating and writing it back.
    ''' </summary>
    Private Sub CmdGpsGrafischeWeergave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdGpsGrafischeWeergave.Click

        If CheckAndSaveData() Then

            SaveMyGpsSerieMetingData()

            ' CheckGpsGrid always returns True, so the drawing opens even after its grid message
            ' has led the user to the settings.
            If CheckGpsGrid() Then

                Using frmTekening As New frmDraw
                    frmTekening.strTekeningType = ""
                    frmTekening.curGpsSerieMeting = myGpsSerieMeting
                    frmTekening.ShowDialog()
                End Using

            End If

        End If

    End Sub

#End Region

#Region "Datafill form"

    'Clear all textboxes on gps S&G form
    Private Sub ClearFormTextboxes()

        ' Clears only the name fields and the list. The comboboxes keep their items.
        Me.TxtNaam.Text = ""
        Me.TxtMeetlocatieNaam.Text = ""
        Me.LblGpsMetingNr.Text = ""
        ' Clearing the list matters: every check that reads list items or Items.Count treats an
        ' empty list as a series without points.
        Me.LboGpsMeetLocaties.Items.Clear()

    End Sub

    'Selects the gps serie meting with the given ID in the combobox
    Private Sub SelectCboGpsSerieMeting(ByVal intID As Integer)

        ' i counts positions in the series array, which match the combobox positions because the
        ' combobox is bound to that array.
        Dim i As Integer = 0

        If Me.CboGpsSeriemetingID.Items.Count > 0 Then

            If Me.curProject.GPSSeriesMeasurements IsNot Nothing Then

                For Each mySerieMeting As B2B6DataProjectGPSSeriesMeasurement In Me.curProject.GPSSeriesMeasurements

                    ' Matches by ID. For example, IDs 1, 4, 5 with intID 4 select index 1.
                    If mySerieMeting.ID = intID Then
                        Me.CboGpsSeriemetingID.SelectedIndex = i
                        Exit For
                    End If

                    i += 1

                Next

            End If

        End If

    End Sub

    'Fills combobox with IJk locaties
    Private Sub FillCboIJklocatie()

        ' Each item is the point ID followed by its name; ParseLabCode later recovers the ID from
        ' this text.
        If SharedState.myB2B6Data.GPSCalibrationPoints IsNot Nothing Then

            For Each myIJklocatie As B2B6DataGPSCalibrationPoint In SharedState.myB2B6Data.GPSCalibrationPoints
                Me.CboIJklocatie.Items.Add(CStr(myIJklocatie.CalibrationPointId) & "" & myIJklocatie.CalibrationPointName)
            Next

        End If

        ' Selecting index 0 raises CboIJklocatie_SelectedIndexChanged, which sets myMeetlocatie
        ' and rebuilds the list.
        If Me.CboIJklocatie.Items.Count > 0 Then
            Me.CboIJklocatie.SelectedIndex = 0
        End If

    End Sub

    'Fills combobox with serie types
    Private Sub FillCboSerieType()

        ' The position of these three entries is the index that intPrvMeetpuntType stores.
        Me.CboSerieType.Items.Add("")
        Me.CboSerieType.Items.Add("")
        Me.CboSerieType.Items.Add("")
        ' Selects the first type before the point types are filled, because FillCboMeetpunten
        ' branches on the series type text.
        Me.CboSerieType.SelectedIndex = 0

        ' Fills the point types that match the selected series type.
        FillCboMeetpunten()

    End Sub

    'Fills combobox with meetpunt types of the selected serie type
    Private Sub FillCboMeetpunten()

        ' Rebuilds the point-type combobox from the shared array of the current series type. The
        ' series' stored type is added when missing, so a stored value can always be selected.
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        ' Initialises the shared type arrays before they are read below.
        DrillingHelpers.InitializeMeasuringPointLists()

        Me.CboMeetpunten.Items.Clear()
        ' The list always opens with this entry.
        Me.CboMeetpunten.Items.Add("")

        If Me.CboSerieType.Text = "" Then

            ' The loops start at index 1, so element 0 of each shared array is never listed.
            For i = 1 To UBound(SharedState.arrGPSMeetpuntenPunten)
                Me.CboMeetpunten.Items.Add(SharedState.arrGPSMeetpuntenPunten(i))
            Next

            ' A stored type not found in the list is added to the combobox and also to the shared
            ' array, so it stays available for later fills.
            If Not DrillingHelpers.ComboContainsItem(Me.CboMeetpunten, Me.myGpsSerieMeting.GPSMeasurementPointType, False) Then
                Me.CboMeetpunten.Items.Add(Me.myGpsSerieMeting.GPSMeasurementPointType)
                ReDim Preserve SharedState.arrGPSMeetpuntenPunten(UBound(SharedState.arrGPSMeetpuntenPunten) + 1)
                SharedState.arrGPSMeetpuntenPunten(UBound(SharedState.arrGPSMeetpuntenPunten)) = Me.myGpsSerieMeting.GPSMeasurementPointType
            End If

        End If

        If Me.CboSerieType.Text = "" Then

            For j = 1 To UBound(SharedState.arrGPSMeetpuntenLijn)
                Me.CboMeetpunten.Items.Add(SharedState.arrGPSMeetpuntenLijn(j))
            Next

            If Not DrillingHelpers.ComboContainsItem(Me.CboMeetpunten, Me.myGpsSerieMeting.GPSMeasurementPointType, False) Then
                Me.CboMeetpunten.Items.Add(Me.myGpsSerieMeting.GPSMeasurementPointType)
                ReDim Preserve SharedState.arrGPSMeetpuntenLijn(UBound(SharedState.arrGPSMeetpuntenLijn) + 1)
                SharedState.arrGPSMeetpuntenLijn(UBound(SharedState.arrGPSMeetpuntenLijn)) = Me.myGpsSerieMeting.GPSMeasurementPointType
            End If

        End If

        If Me.CboSerieType.Text = "" Then

            For k = 1 To UBound(SharedState.arrGPSMeetpuntenOmtrek)
                Me.CboMeetpunten.Items.Add(SharedState.arrGPSMeetpuntenOmtrek(k))
            Next

            If Not DrillingHelpers.ComboContainsItem(Me.CboMeetpunten, Me.myGpsSerieMeting.GPSMeasurementPointType, False) Then
                Me.CboMeetpunten.Items.Add(Me.myGpsSerieMeting.GPSMeasurementPointType)
                ReDim Preserve SharedState.arrGPSMeetpuntenOmtrek(UBound(SharedState.arrGPSMeetpuntenOmtrek) + 1)
                SharedState.arrGPSMeetpuntenOmtrek(UBound(SharedState.arrGPSMeetpuntenOmtrek)) = Me.myGpsSerieMeting.GPSMeasurementPointType
            End If

        End If

        ' This trailing item is what TxtMeetpunten_LostFocus removes and adds again to keep it
        ' last.
        Me.CboMeetpunten.Items.Add("")
        Me.CboMeetpunten.Text = "(blanco)"

    End Sub

    'Fills combobox with seriemetingnummers
    Private Sub FillCboGpsSerieMeting(ByVal intIndexCombobox As Integer)

        ' The DataSource is set to Nothing first so the combobox binds again to the current array,
        ' including series just added or removed.
        Me.CboGpsSeriemetingID.DataSource = Nothing
        Me.CboGpsSeriemetingID.DataSource = Me.curProject.GPSSeriesMeasurements
        ' With ID as the display member, the combobox text is the series ID; many callers convert
        ' it with CInt.
        Me.CboGpsSeriemetingID.DisplayMember = "ID"
        ' The index must be valid for the array; 0 selects the first series.
        Me.CboGpsSeriemetingID.SelectedIndex = intIndexCombobox

    End Sub

    ''' <summary>
    ''' Copies the current series into the controls. The calibration combobox must already be filled
    ''' so its ID can be matched.
    ''' </summary>
    Private Sub FillMyFormWithGpsSerieMetingData()

        Dim i As Integer

        'Fill text
        Me.TxtNaam.Text = Me.myGpsSerieMeting.GPSSeriesMeasurementName

        'Set IJklocatie based on incoming value
        If Me.myGpsSerieMeting.GPSCalibrationPointID <> "" Then

            ' The calibration selection changes only when an item's parsed ID equals the stored
            ' ID, compared as strings. Otherwise the current selection stays.
            If Me.CboIJklocatie.Items.Count > 0 Then

                'Loopt combobox af en zoekt waarde waar de ID overeenkomt
                For i = 0 To Me.CboIJklocatie.Items.Count - 1

                    ' For example, a stored ID of "2" selects the item whose text parses to 2.
                    If CStr(DrillingHelpers.ParseLabCode(Me.CboIJklocatie.Items(i).ToString())) = Me.myGpsSerieMeting.GPSCalibrationPointID Then
                        Me.CboIJklocatie.SelectedIndex = i
                        Exit For
                    End If

                Next

            End If

        End If

        'Set serie type and meetpunt types based on this seriemeting input
        Me.CboSerieType.Text = Me.myGpsSerieMeting.GPSSeriesType
        ' FillCboMeetpunten reads the series type set just above, so these two lines must stay in
        ' this order.
        FillCboMeetpunten()
        ' The stored point type is set after the list is refilled, so it is not lost in the
        ' rebuild.
        Me.CboMeetpunten.Text = Me.myGpsSerieMeting.GPSMeasurementPointType

        'Fill number and name of the next meetpunt
        Me.LblGpsMetingNr.Text = CStr(DrillingHelpers.GetMaxMeasuringPointId(Me.myGpsSerieMeting) + 1)
        ' The next-point number is the highest ID plus one; GetNextMeetpuntNaam proposes a unique
        ' name.
        Me.TxtMeetlocatieNaam.Text = GetNextMeetpuntNaam()

        'Fill gps meetpunt list
        FillLboGpsMeetLocaties()

    End Sub

    ''' <summary>
    ''' Writes form values back into myGpsSerieMeting and marks the data changed only for fields
    ''' that really differ, so saving an unchanged form flags nothing.
    ''' </summary>
    Private Sub SaveMyGpsSerieMetingData()

        ' Each field is compared first, so MarkDataChanged runs only on a real difference.
        If myGpsSerieMeting.GPSSeriesMeasurementName <> Me.TxtNaam.Text Then
            myGpsSerieMeting.GPSSeriesMeasurementName = Me.TxtNaam.Text
            DrillingHelpers.MarkDataChanged()
        End If

        ' The calibration ID is stored as the string form of the parsed combobox ID.
        If myGpsSerieMeting.GPSCalibrationPointID <> CStr(DrillingHelpers.ParseLabCode(Me.CboIJklocatie.Text)) Then
            myGpsSerieMeting.GPSCalibrationPointID = CStr(DrillingHelpers.ParseLabCode(Me.CboIJklocatie.Text))
            DrillingHelpers.MarkDataChanged()
        End If

        If myGpsSerieMeting.GPSSeriesType <> Me.CboSerieType.Text Then
            myGpsSerieMeting.GPSSeriesType = Me.CboSerieType.Text
            DrillingHelpers.MarkDataChanged()
        End If

        ' The point-type text is stored as shown, including any placeholder entry.
        If myGpsSerieMeting.GPSMeasurementPointType <> Me.CboMeetpunten.Text Then
            myGpsSerieMeting.GPSMeasurementPointType = Me.CboMeetpunten.Text
            DrillingHelpers.MarkDataChanged()
        End If

    End Sub

    'Fills the list with the meetpunten of the gps serie meting
    Private Sub FillLboGpsMeetLocaties()

        ' Rebuilds the list from the series' points. Each item gets ID, name, a coordinate marker
        ' and a status marker, and the calibration start and end items are placed around them.
        Dim strItem As String
        Dim strCoordinaten As String
        Dim strStatus As String

        ' A series without points leaves the list empty, and no calibration items are added.
        Me.LboGpsMeetLocaties.Items.Clear()

        ' Points are listed in array order, so item i matches point ID i only while IDs stay
        ' renumbered 1..n.
        If Me.myGpsSerieMeting.GPSMeasuringPoints IsNot Nothing Then

            For Each myMeetpunt As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint In Me.myGpsSerieMeting.GPSMeasuringPoints

                strItem = ""

                ' The coordinate marker depends on whether both latitude and longitude are filled.
                If Not myMeetpunt.Lattitude = "" And Not myMeetpunt.Longitude = "" Then
                    strCoordinaten = ""
                Else
                    strCoordinaten = ""
                End If

                ' The status is computed against myMeetlocatie, which must already refer to the
                ' chosen calibration point.
                If DrillingHelpers.IsMeasurementValid(myMeetpunt, Me.myGpsSerieMeting, Me.myMeetlocatie) Then
                    strStatus = ""
                Else
                    strStatus = ""
                End If

                ' The marker characters at the end of this text are what MeasureSelectedPoint,
                ' CheckAllPointsMeasured and CheckStopGpsMeting later read and replace.
                strItem = strItem & myMeetpunt.ID.ToString() & "" & myMeetpunt.GPSMeasuringPointName & "" & strCoordinaten & strStatus
                Me.LboGpsMeetLocaties.Items.Add(strItem)

            Next

            ' Adding start and end after the points gives the layout start, points, end.
            AddIJklocatieItems()

            'Mark the start of the IJklocatie as measured
            If Not Me.myGpsSerieMeting.GPSCalibrationPointStartMeasuredLattitude = "" And Not Me.myGpsSerieMeting.GPSCalibrationPointStartMeasuredLongitude = "" Then
                ' A start measurement stored in the series replaces the last two characters of
                ' item 0. The end item is handled the same way below.
                Me.LboGpsMeetLocaties.Items(0) = Mid(Me.LboGpsMeetLocaties.Items(0).ToString, 1, Len(Me.LboGpsMeetLocaties.Items(0).ToString) - 2) & ""
            End If

            'Mark the end of the IJklocatie as measured
            If Not Me.myGpsSerieMeting.GPSCalibrationPointEndMeasuredLattitude = "" And Not Me.myGpsSerieMeting.GPSCalibrationPointEndMeasuredLongitude = "" Then
                Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.Items.Count - 1) = Mid(Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.Items.Count - 1).ToString, 1, Len(Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.Items.Count - 1).ToString) - 2) & ""
            End If

            ' Starts with no selection, so no point is edited or measured by mistake.
            DrillingHelpers.ClearListBoxSelection(Me.LboGpsMeetLocaties)

        End If

    End Sub

    'Adds the start and end of the IJklocatie to the list
    Private Sub AddIJklocatieItems()

        ' Insert at 0 and append keep the points between the two calibration items.
        Me.LboGpsMeetLocaties.Items.Insert(0, "" & Me.CboIJklocatie.Text & "")
        Me.LboGpsMeetLocaties.Items.Add("" & Me.CboIJklocatie.Text & "")

    End Sub

    'Fills number and name of the next meetpunt
    Private Sub SetNextMeetpuntValues()

        ' Proposes the highest ID plus one and a unique name for the next point.
        Me.LblGpsMetingNr.Text = CStr(DrillingHelpers.GetMaxMeasuringPointId(Me.myGpsSerieMeting) + 1)
        Me.TxtMeetlocatieNaam.Text = GetNextMeetpuntNaam()

    End Sub

    'Returns the name for a new gps serie meting
    Private Function GetNewGpsSerieMetingName(ByVal intID As Integer) As String

        ' Starts with "(blanco)"; an intCallingTool value other than 10 or 5 returns it unchanged.
        Dim strNaam As String = "(blanco)"
        Dim myPartijForm As B2B6DataProjectSIKB1000BatchForm
        Dim intNr As Integer

        ' Without a batch, the name is built from the series ID.
        If intCallingTool = 10 Then
            strNaam = "" & CStr(intID)
        End If

        ' With a batch, the name uses the batch name and the next batch series number.
        If intCallingTool = 5 Then
            myPartijForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            ' For example, a batch form whose highest series number is 2 gives number 3.
            intNr = DrillingHelpers.GetBatchGpsSeriesMeasurementMaxID(myPartijForm) + 1
            strNaam = curPartijkeuring.BatchName & "" & CStr(intNr)
        End If

        Return strNaam

    End Function

    'Links the new gps serie meting to the partijkeuring
    Private Sub AddGpsSerieMetingToBatch(ByVal intID As Integer)

        ' For intCallingTool 5, adds a link record to the batch form of curPartijkeuring, numbered
        ' one above its highest link ID, that refers to the series ID.
        Dim myPartijForm As B2B6DataProjectSIKB1000BatchForm
        Dim intNr As Integer
        Dim myPartijSerieMeting As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement

        ' Any other value adds nothing.
        If intCallingTool = 5 Then

            myPartijSerieMeting = New B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement
            myPartijForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            ' Uses the same numbering rule as GetNewGpsSerieMetingName, so the name and the link
            ' get the same number when called in turn.
            intNr = DrillingHelpers.GetBatchGpsSeriesMeasurementMaxID(myPartijForm) + 1
            myPartijSerieMeting.ID = intNr
            ' The link stores the series ID as a string.
            myPartijSerieMeting.GpsSeriesMeasurementID = CStr(intID)
            ' GetOrCreateForm supplies the batch form that the link is added to.
            myPartijForm.AddBatchGpsSeriemeting(myPartijSerieMeting, True)

        End If

    End Sub

    'Saves the edited meetpunt
    Private Sub UpdateGpsMeetPunt()

        ' Saves the name of the point in edit mode and rewrites its list item. The item index is
        ' the point's ID, relying on IDs 1..n matching the list positions.
        Dim strStatus As String

        ' Without edit mode nothing happens, so a second call after a save is harmless.
        If blnLocalSIPActive Then

            ' Takes the last five characters of the old item. For example, with an item 20
            ' characters long, Mid starts at 16 and takes characters 16 to 20.
            strStatus = Mid(Me.LboGpsMeetLocaties.Items(myGpsMeetPunt.ID).ToString, Len(Me.LboGpsMeetLocaties.Items(myGpsMeetPunt.ID)) - 4, 5)

            myGpsMeetPunt.GPSMeasuringPointName = Me.TxtMeetlocatieNaam.Text

            ' The item index comes from the number label, which CmdBewerkDitMeetpunt set to the
            ' point's ID.
            Me.LboGpsMeetLocaties.Items(CInt(Me.LblGpsMetingNr.Text)) = (CStr(Me.myGpsMeetPunt.ID) & (". ") & Me.myGpsMeetPunt.GPSMeasuringPointName & " " & strStatus)
            ' Keeps the edited point selected.
            Me.LboGpsMeetLocaties.SelectedIndex = myGpsMeetPunt.ID

            Me.LblGpsMetingNr.Text = ""
            ' The fields are cleared and then filled again with the next-point proposal.
            Me.TxtMeetlocatieNaam.Text = "(blanco)"

            SetNextMeetpuntValues()

            ' Leaves edit mode so later LostFocus events do not save again.
            blnLocalSIPActive = False

        End If

    End Sub

    'Returns the name for the next meetpunt
    Private Function GetNextMeetpuntNaam() As String

        ' Picks a name for the next point from two numbers: one taken from the last point's name
        ' and one found by searching for a free name. The larger is used.
        Dim intNr As Integer
        Dim intVolgNr As Integer
        Dim intTeller As Integer
        Dim intVolgend As Integer
        Dim strKandidaat As String
        Dim strNaam As String = ""
        Dim strLaatsteNaam As String

        ' The last point is the one with the highest ID.
        strLaatsteNaam = DrillingHelpers.FindGpsMeasuringPoint(DrillingHelpers.GetMaxMeasuringPointId(myGpsSerieMeting), myGpsSerieMeting).GPSMeasuringPointName

        ' Only names of at least two characters whose first character matches the checked value
        ' are parsed. The rest of the name plus one becomes intVolgNr.
        If Len(strLaatsteNaam) >= 2 Then
            If Mid(strLaatsteNaam, 1, 1) = "" Then
                intVolgNr = DrillingHelpers.ParseIntegerSafe(Mid(strLaatsteNaam, 2, Len(strLaatsteNaam) - 1)) + 1
            End If
        End If

        ' The search starts at the highest ID plus one.
        intVolgend = DrillingHelpers.GetMaxMeasuringPointId(myGpsSerieMeting) + 1
        strKandidaat = "" & CStr(intVolgend)
        intTeller = intVolgend
        intNr = intTeller

        'Search for a unique name
        Do While Not DrillingHelpers.IsGpsMeasuringPointNameUnique(strKandidaat, myGpsSerieMeting)
            ' Counts up until IsGpsMeasuringPointNameUnique accepts the candidate.
            intTeller += 1
            strKandidaat = "" & CStr(intTeller)
            ' intNr starts at the first candidate number and follows the counter here.
            intNr = intTeller
        Loop

        ' The larger number wins. For example, intVolgNr 8 and intNr 0 give 8; intVolgNr 3 and
        ' intNr 6 give 6.
        If intVolgNr <= intNr Then
            strNaam = "" & CStr(intNr)
        Else
            strNaam = "" & CStr(intVolgNr)
        End If

        Return strNaam

    End Function

    'Empty preparation step of the form
    Private Sub PrepareForm()

    End Sub

#End Region

#Region "GPS meting"

    'Prepares the form for measuring
    Private Sub StartGpsMeting()

        ' Measuring mode locks the series and calibration choices and hides the edit fields, so
        ' the list being measured cannot change during the session.
        Me.CboGpsSeriemetingID.Enabled = False
        Me.CboIJklocatie.Enabled = False
        Me.LblSerieType.Visible = False
        Me.CboSerieType.Visible = False
        Me.LblMeetpunten.Visible = False
        Me.CboMeetpunten.Visible = False
        Me.LblMeetpunt.Visible = False
        Me.LblGpsMetingNr.Visible = False
        Me.TxtMeetlocatieNaam.Visible = False
        ' Moves the list up and makes it taller: 71 + 174 = 245, the top of CmdGpsMetingen, times
        ' the pixel factor.
        Me.LblGpsMeetpunten.Top = 56 * SharedState.intPixelFactor
        Me.LboGpsMeetLocaties.Top = 71 * SharedState.intPixelFactor
        Me.LboGpsMeetLocaties.Height = 174 * SharedState.intPixelFactor
        ' Setting the caption switches CmdGpsMetingen_Click to measuring the selected item.
        Me.CmdGpsMetingen.Text = ""
        Me.CmdStop.Visible = True
        ' Measuring always begins at the calibration start item.
        Me.LboGpsMeetLocaties.SelectedIndex = 0

    End Sub

    'Returns the form to the default layout
    Private Sub StopGpsMeting()

        ' Undoes StartGpsMeting: 127 + 114 = 241 puts the list back just above the button.
        Me.CboGpsSeriemetingID.Enabled = True
        Me.CboIJklocatie.Enabled = True
        Me.LblSerieType.Visible = True
        Me.CboSerieType.Visible = True
        Me.LblMeetpunten.Visible = True
        Me.CboMeetpunten.Visible = True
        Me.LblMeetpunt.Visible = True
        Me.LblGpsMetingNr.Visible = True
        Me.TxtMeetlocatieNaam.Visible = True
        Me.LblGpsMeetpunten.Top = 110 * SharedState.intPixelFactor
        Me.LboGpsMeetLocaties.Top = 127 * SharedState.intPixelFactor
        Me.LboGpsMeetLocaties.Height = 114 * SharedState.intPixelFactor
        Me.CmdGpsMetingen.Text = ""
        Me.CmdStop.Visible = False
        ' Clears the selection.
        Me.LboGpsMeetLocaties.SelectedIndex = -1

    End Sub

    'Measures the selected item of the list
    Private Sub MeasureSelectedPoint()

        ' Takes one GPS position for the selected item. Start and end go into private fields;
        ' points are written straight to their objects. The selection then moves on, and after the
        ' last item the calibration check and save run.
        Dim i As Integer
        Dim blnOpslaan As Boolean
        Dim dblAfstand As Double
        Dim strAfstand As String
        Dim dblResult As Double

        ' When the start item's marker character matches the checked value and another item is
        ' selected, a message is shown and the start item is selected again.
        If Mid(Me.LboGpsMeetLocaties.Items(0).ToString, Len(Me.LboGpsMeetLocaties.Items(0).ToString) - 1, 1) = "" And Not Me.LboGpsMeetLocaties.SelectedIndex = 0 Then

            MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Me.LboGpsMeetLocaties.SelectedIndex = 0

        ElseIf DrillingHelpers.CheckRequiredFilesExist() Then

            ' The position dialog leaves its result in SharedState; blnLatLonAccepted tells
            ' whether a position was taken.
            Using frmPositie As New GpsPositionForm
                frmPositie.blnShowOkGpsTestMessage = False
                frmPositie.ShowDialog()
            End Using

            ' Only an accepted position is used, and the flag is reset at the end so each
            ' measurement needs a new acceptance.
            If SharedState.blnLatLonAccepted Then

                'Start of the IJklocatie
                If DrillingHelpers.NormalizeLabName(Me.LboGpsMeetLocaties.SelectedItem.ToString()) = "" Then

                    ' The start time and coordinates are kept in private fields and reach the
                    ' series only through SaveCalibrationData.
                    dtmGpsMeetPuntStartTijd = DateTime.Now
                    strGpsMeetPuntStartLat = DrillingHelpers.ParseCoordinateText(SharedState.strLatitude)
                    strGpsMeetPuntStartLon = DrillingHelpers.ParseCoordinateText(SharedState.strLongitude)
                    strGpsMeetPuntStartAlt = SharedState.strAltitude

                    Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.SelectedIndex) = Mid(Me.LboGpsMeetLocaties.SelectedItem.ToString(), 1, Len(Me.LboGpsMeetLocaties.SelectedItem.ToString()) - 2) & ""

                    ' A new start measurement rewrites the last character of every point item, so
                    ' every point must be measured again in this round.
                    For i = 1 To Me.LboGpsMeetLocaties.Items.Count - 2
                        Me.LboGpsMeetLocaties.Items(i) = Mid(Me.LboGpsMeetLocaties.Items(i).ToString(), 1, Len(Me.LboGpsMeetLocaties.Items(i).ToString()) - 1) & ""
                    Next

                End If

                'Meetpunt
                If Not (DrillingHelpers.NormalizeLabName(Me.LboGpsMeetLocaties.SelectedItem.ToString()) = "") And Not (DrillingHelpers.NormalizeLabName(Me.LboGpsMeetLocaties.SelectedItem.ToString()) = "") Then

                    ' The point is found from the number in the selected item text, and
                    ' coordinates, altitude and time go straight into the series.
                    myGpsMeetPunt = DrillingHelpers.FindGpsMeasuringPoint(DrillingHelpers.ParseLabCode(Me.LboGpsMeetLocaties.Text), myGpsSerieMeting)
                    myGpsMeetPunt.Lattitude = DrillingHelpers.ParseCoordinateText(SharedState.strLatitude)
                    myGpsMeetPunt.Longitude = DrillingHelpers.ParseCoordinateText(SharedState.strLongitude)
                    myGpsMeetPunt.Altitude = SharedState.strAltitude
                    myGpsMeetPunt.GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)

                    ' Replaces the last two characters of the item with the measured marker.
                    Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.SelectedIndex) = Mid(Me.LboGpsMeetLocaties.SelectedItem.ToString(), 1, Len(Me.LboGpsMeetLocaties.SelectedItem.ToString()) - 2) & ""

                End If

                'End of the IJklocatie
                If DrillingHelpers.NormalizeLabName(Me.LboGpsMeetLocaties.SelectedItem.ToString()) = "" Then

                    ' The end values are kept like the start values until the series is saved.
                    dtmGpsMeetPuntEindTijd = DateTime.Now
                    strGpsMeetPuntEindLat = DrillingHelpers.ParseCoordinateText(SharedState.strLatitude)
                    strGpsMeetPuntEindLon = DrillingHelpers.ParseCoordinateText(SharedState.strLongitude)
                    strGpsMeetPuntEindAlt = SharedState.strAltitude

                    Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.SelectedIndex) = Mid(Me.LboGpsMeetLocaties.SelectedItem.ToString(), 1, Len(Me.LboGpsMeetLocaties.SelectedItem.ToString()) - 2) & ""

                End If

                ' Moves on to the next item until the end item has been measured.
                If Me.LboGpsMeetLocaties.SelectedIndex < Me.LboGpsMeetLocaties.Items.Count - 1 Then

                    'Move to the next item
                    Me.LboGpsMeetLocaties.SelectedIndex = Me.LboGpsMeetLocaties.SelectedIndex + 1

                Else

                    ' Keeps the end item selected while the result is checked.
                    Me.LboGpsMeetLocaties.SelectedIndex = Me.LboGpsMeetLocaties.Items.Count - 1

                    ' Stops here if any point is still unmeasured; CheckAllPointsMeasured selects
                    ' that point.
                    If CheckAllPointsMeasured() Then

                        blnOpslaan = True

                        'Deviation between start and end of the IJklocatie
                        dblAfstand = DrillingHelpers.CalculateDistance(strGpsMeetPuntStartLat, strGpsMeetPuntStartLon, strGpsMeetPuntEindLat, strGpsMeetPuntEindLon)
                        ' The distance text is built from two helper-extracted parts of the
                        ' number, joined by SharedState.Rds.
                        strAfstand = DrillingHelpers.ExtractIdentifier(CStr(dblAfstand)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblAfstand), 2)

                        ' A start-to-end deviation of 2 or more needs confirmation. Yes discards
                        ' this round, any other answer keeps it. Below 2 the deviation is only
                        ' reported.
                        If dblAfstand >= 2 Then

                            dblResult = DrillingHelpers.CloseMessagePanel(Me, "" & strAfstand & "", "", SharedState.strDialogTitle)

                            ' Yes means the round is not stored, and the session stays in
                            ' measuring mode.
                            If dblResult = vbYes Then
                                blnOpslaan = False
                            Else
                                blnOpslaan = True
                            End If

                        Else

                            MsgBox("" & strAfstand & "", MsgBoxStyle.Information, SharedState.strDialogTitle)

                        End If

                        ' Saving also ends the session: the result is checked and reported, the
                        ' calibration data is stored, and the layout is reset.
                        If blnOpslaan Then
                            CheckCalibrationResult()
                            Me.LboGpsMeetLocaties.Focus()
                            SaveCalibrationData()
                            StopGpsMeting()
                        End If

                    End If

                End If

                ' Reset even when nothing was saved, so the next click must take a new position.
                SharedState.blnLatLonAccepted = False

            End If

        End If

    End Sub

    'Asks to stop the gps meting
    Private Function CheckStopGpsMeting() As Boolean

        ' Returns False only when the user declines to stop an unfinished session. An empty list
        ' returns True without changing the layout.
        Dim blnResult As Boolean
        Dim dblResult As Double

        ' True by default, so an empty list allows closing.
        blnResult = True

        If Me.LboGpsMeetLocaties.Items.Count > 0 Then

            ' The second-to-last character of the end item decides whether the user must confirm.
            If Mid(Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.Items.Count - 1).ToString(), Len(Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.Items.Count - 1).ToString()) - 1, 1) = "" Then

                dblResult = DrillingHelpers.CloseMessagePanel(Me, "", "", SharedState.strDialogTitle)

                If dblResult = vbYes Then
                    StopGpsMeting()
                    blnResult = True
                End If

                ' No and Cancel both keep the session running.
                If dblResult = vbCancel Or dblResult = vbNo Then
                    blnResult = False
                End If

            Else

                ' No confirmation is needed, so the layout goes back to edit mode at once.
                StopGpsMeting()
                blnResult = True

            End If

        End If

        Return blnResult

    End Function

    'Checks if all meetpunten are measured
    Private Function CheckAllPointsMeasured() As Boolean

        ' Scans the point items in order. The first one whose marker character matches the checked
        ' value is selected and reported, and the end item's last two characters are rewritten.
        Dim blnResult As Boolean
        Dim i As Integer

        blnResult = True

        ' Only the points are scanned; indexes 0 and Count-1 are the calibration items.
        For i = 1 To Me.LboGpsMeetLocaties.Items.Count - 2

            ' Reads the second-to-last character, the same position that MeasureSelectedPoint
            ' writes.
            If Mid(Me.LboGpsMeetLocaties.Items(i).ToString(), Len(Me.LboGpsMeetLocaties.Items(i).ToString()) - 1, 1) = "" Then

                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.LboGpsMeetLocaties.SelectedIndex = i
                blnResult = False

                ' Rewrites the end item's marker, since the end measurement is not valid while a
                ' point is missing.
                Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.Items.Count - 1) = Mid(Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.Items.Count - 1).ToString(), 1, Len(Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.Items.Count - 1).ToString()) - 2) & ""

                Exit For

            End If

        Next

        Return blnResult

    End Function

    'Checks the measured IJklocatie against its known coordinates
    Private Function CheckCalibrationResult() As Boolean

        ' Checks the measurement against the calibration point's known coordinates and the
        ' start-to-end deviation, then shows one message. All items are re-marked only when no
        ' calibration problem was found.
        Dim dblAfstand As Double
        Dim i As Integer
        Dim blnResult As Boolean = True
        Dim strKop As String = ""
        Dim strIJklocatie As String = ""
        Dim strAfwijking As String = ""

        ' Missing known coordinates are reported and make the result False.
        If myMeetlocatie.RealLattitude = "" Or myMeetlocatie.RealLongitude = "" Then
            strIJklocatie = ""
            blnResult = False
        End If

        ' The known-position check needs both values; a start position more than 2000 away by
        ' CalculateDistance is reported with the point's ID and name.
        If myMeetlocatie.RealLattitude IsNot Nothing And myMeetlocatie.RealLongitude IsNot Nothing Then

            If DrillingHelpers.CalculateDistance(myMeetlocatie.RealLattitude, myMeetlocatie.RealLongitude, strGpsMeetPuntStartLat, strGpsMeetPuntStartLon) > 2000 Then
                strIJklocatie &= ""
                strIJklocatie = strIJklocatie & "" & CStr(myMeetlocatie.CalibrationPointId) & " " & myMeetlocatie.CalibrationPointName & ""
                blnResult = False
            End If

        End If

        ' The same start-to-end distance as in MeasureSelectedPoint, recomputed here for the
        ' message.
        dblAfstand = DrillingHelpers.CalculateDistance(strGpsMeetPuntStartLat, strGpsMeetPuntStartLon, strGpsMeetPuntEindLat, strGpsMeetPuntEindLon)

        ' A deviation of 2 or more adds the formatted distance to the message.
        If dblAfstand >= 2 Then
            ' Lets the user interface process pending events before the message is built.
            Application.DoEvents()
            strAfwijking &= ""
            strAfwijking = strAfwijking & "" & DrillingHelpers.ExtractIdentifier(CStr(dblAfstand)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblAfstand), 2) & ""
            strAfwijking &= ""
        End If

        ' The text collected in strIJklocatie chooses the branch: an information message that also
        ' re-marks every item, or a warning listing the problems.
        If strIJklocatie = "" Then

            ' Setting SelectedIndex each time makes SelectedItem point at item i, whose last two
            ' characters are then replaced.
            For i = 0 To Me.LboGpsMeetLocaties.Items.Count - 1
                Me.LboGpsMeetLocaties.SelectedIndex = i
                Me.LboGpsMeetLocaties.Items(Me.LboGpsMeetLocaties.SelectedIndex) = Mid(Me.LboGpsMeetLocaties.SelectedItem.ToString(), 1, Len(Me.LboGpsMeetLocaties.SelectedItem.ToString()) - 2) & ""
            Next

            strIJklocatie = ""
            ' The information message includes any deviation text.
            MsgBox(strIJklocatie & strAfwijking, MsgBoxStyle.Information, SharedState.strDialogTitle)

        Else

            ' The warning starts with strKop, then the calibration problems and any deviation
            ' text.
            MsgBox(strKop & strIJklocatie & strAfwijking, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

        End If

        Return blnResult

    End Function

    'Saves the measured IJklocatie in the gps serie meting
    Private Sub SaveCalibrationData()

        ' Copies the calibration ID, start and end times, coordinates and altitudes into the
        ' series. Only here do the private measurement fields reach the data.
        myGpsSerieMeting.GPSCalibrationPointID = DrillingHelpers.ParseLabCode(Me.CboIJklocatie.Text).ToString()
        myGpsSerieMeting.GPSValidationMeasuringStartTime = DrillingHelpers.FormatDateTimeWithSeconds(dtmGpsMeetPuntStartTijd)
        myGpsSerieMeting.GPSCalibrationPointStartMeasuredLattitude = strGpsMeetPuntStartLat
        myGpsSerieMeting.GPSCalibrationPointStartMeasuredLongitude = strGpsMeetPuntStartLon
        myGpsSerieMeting.GPSCalibrationPointStartMeasuredAltitude = strGpsMeetPuntStartAlt
        myGpsSerieMeting.GPSValidationMeasuringEndTime = DrillingHelpers.FormatDateTimeWithSeconds(dtmGpsMeetPuntEindTijd)
        myGpsSerieMeting.GPSCalibrationPointEndMeasuredLattitude = strGpsMeetPuntEindLat
        myGpsSerieMeting.GPSCalibrationPointEndMeasuredLongitude = strGpsMeetPuntEindLon
        myGpsSerieMeting.GPSCalibrationPointEndMeasuredAltitude = strGpsMeetPuntEindAlt
        ' Marks the data changed, so the measurement is included in the next save.
        DrillingHelpers.MarkDataChanged()

    End Sub

#End Region

#Region "Checks"

    ''' <summary>
    ''' Only validates by calling CheckInput. Callers write the form back themselves with
    ''' SaveMyGpsSerieMetingData when it returns True.
    ''' </summary>
    Private Function CheckAndSaveData() As Boolean

        Dim blnResult As Boolean

        blnResult = True

        ' Each check runs only while the earlier ones passed, so only the first error is shown.
        If blnResult Then
            If Not CheckInput() Then
                blnResult = False
            End If
        End If

        Return blnResult

    End Function

    ''' <summary>
    ''' Validates the series fields in order: name present, name unique (once per new series), then
    ''' series type and point type, which are required only when the list has items.
    ''' </summary>
    Private Function CheckInput() As Boolean

        Dim blnResult As Boolean

        blnResult = True

        ' ResetEmptyTextBoxes is applied to the panel before the fields are checked.
        DrillingHelpers.ResetEmptyTextBoxes(Me.PnlAchtergrond)

        If blnResult Then

            ' An empty name stops the check and selects the name for correction.
            If Me.TxtNaam.Text = "" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.TxtNaam.Focus()
                Me.TxtNaam.SelectAll()
                blnResult = False
            End If

        End If

        If blnResult Then

            ' The uniqueness check is skipped once it has passed, so later validations of the same
            ' series do not repeat it.
            If Not blnGpsSerieMetingNaamIsValidated Then

                ' Compares the name with the other series in curProject.
                If DrillingHelpers.IsGpsSeriesNameUnique(Me.TxtNaam.Text, myGpsSerieMeting, curProject) Then
                    blnGpsSerieMetingNaamIsValidated = True
                Else
                    MsgBox("" & Me.TxtNaam.Text & "", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.TxtNaam.Focus()
                    Me.TxtNaam.SelectAll()
                    blnResult = False
                End If

            End If

        End If

        If blnResult Then

            ' A series without points may keep an empty series type.
            If Me.CboSerieType.Text = "" And Me.LboGpsMeetLocaties.Items.Count > 0 Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.CboSerieType.Focus()
                blnResult = False
            End If

        End If

        If blnResult Then

            ' The same rule applies to the point type.
            If Me.CboMeetpunten.Text = "" And Me.LboGpsMeetLocaties.Items.Count > 0 Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.CboMeetpunten.Focus()
                blnResult = False
            End If

        End If

        Return blnResult

    End Function

    ''' <summary>
    ''' Validates a point before it is added: series type, point type (not "(blanco)"), a name, and
    ''' a name not used in this series. The first failure gets focus.
    ''' </summary>
    Private Function CheckMeetpuntInput() As Boolean

        Dim blnResult As Boolean

        blnResult = True

        If blnResult Then

            ' A point cannot be added while this series type check fails.
            If Me.CboSerieType.Text = "" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.CboSerieType.Focus()
                blnResult = False
            End If

        End If

        If blnResult Then

            ' "(blanco)" is the text FillCboMeetpunten leaves when no point type is chosen.
            If Me.CboMeetpunten.Text = "(blanco)" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.CboMeetpunten.Focus()
                blnResult = False
            End If

        End If

        If blnResult Then

            ' The point name must not be empty.
            If Me.TxtMeetlocatieNaam.Text = "" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.TxtMeetlocatieNaam.Focus()
                Me.TxtMeetlocatieNaam.SelectAll()
                blnResult = False
            End If

        End If

        If blnResult Then

            ' Rejects a name already used by another point of this series; the point being edited
            ' (the number in LblGpsMetingNr) keeps its own name.
            If Not DrillingHelpers.IsGpsMeasuringPointNameUnique(Me.TxtMeetlocatieNaam.Text, myGpsSerieMeting, DrillingHelpers.FindGpsMeasuringPoint(DrillingHelpers.ParseIntegerSafe(Me.LblGpsMetingNr.Text), myGpsSerieMeting)) Then
                MsgBox("" & Me.TxtMeetlocatieNaam.Text & "", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.TxtMeetlocatieNaam.Focus()
                Me.TxtMeetlocatieNaam.SelectAll()
                blnResult = False
            End If

        End If

        Return blnResult

    End Function

    ''' <summary>
    ''' Always returns True after resetting the empty text boxes.
    ''' </summary>
    Private Function CheckBeforeClose() As Boolean

        Dim blnResult As Boolean = True

        ' Runs ResetEmptyTextBoxes on the panel before the form closes.
        DrillingHelpers.ResetEmptyTextBoxes(Me.PnlAchtergrond)

        Return blnResult

    End Function

    'Checks if a grid is set for the gps
    Private Function CheckGpsGrid() As Boolean

        ' Always returns True. When the first seven characters of the grid setting match the
        ' checked value, the user gets a message and the settings dialog first.
        Dim blnResult As Boolean

        blnResult = True

        If blnResult Then

            ' Mid takes the first seven characters, or fewer if the setting is shorter.
            If Mid(SharedState.GpsGrid, 1, 7) = "" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                ' Calls the settings handler directly, which also resets the receiver afterwards.
                CmdGpsSettings_Click(New Object, New EventArgs)
            End If

        End If

        Return blnResult

    End Function

    'Checks for a pending input
    Private Sub CheckPendingInput()

        ' Moving focus away from TxtMeetpunten raises its LostFocus handler, so a typed point type
        ' is saved before the close checks run.
        If Me.TxtMeetpunten.Focused Then
            Me.CmdGpsMetingen.Focus()
        End If

    End Sub

#End Region

#Region "Menu jump"

    ''' <summary>
    ''' Only these control types, plus both menus' Popup events, get the handler; controls added to
    ''' the panel later are not hooked.
    ''' </summary>
    Private Sub AddFocusHandlers()

        For Each myControl As Control In Me.PnlAchtergrond.Controls
            ' Labels are left out because they do not take focus.
            If TypeOf myControl Is TextBox Or TypeOf myControl Is ComboBox Or TypeOf myControl Is CheckBox Or TypeOf myControl Is ListBox Or TypeOf myControl Is Button Then
                AddHandler myControl.GotFocus, AddressOf Controls_GotFocus
            End If
        Next

        ' Opening a menu runs the same check, so menus are disabled while this form's message
        ' panel is shown.
        AddHandler Me.CmdToevoegen.Popup, AddressOf Controls_GotFocus
        AddHandler Me.CmdMenu.Popup, AddressOf Controls_GotFocus

    End Sub

    ''' <summary>
    ''' Enables the menus when no message panel exists. When this form's panel is visible, focus
    ''' goes to its OK button and the menus are disabled.
    ''' </summary>
    Private Sub Controls_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        ' A disposed panel means no question is pending.
        If SharedState.MessagePanel.IsDisposed Then

            DrillingHelpers.EnableMenuItems(Me.CmdToevoegen, Me.CmdMenu)

        ElseIf SharedState.MessagePanel.Name = Me.Name & "" And SharedState.MessagePanel.Visible Then

            ' The panel is recognised by its name, built from this form's name.
            DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
            DrillingHelpers.DisableMenuItems(Me.CmdToevoegen, Me.CmdMenu)

        End If

    End Sub

    ''' <summary>
    ''' Tapping the panel background collapses the soft input panel layout.
    ''' </summary>
    Private Sub PnlAchtergrond_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PnlAchtergrond.Click

        DrillingHelpers.CollapseSipPanel(Me, Me.PnlAchtergrond)

    End Sub

    ''' <summary>
    ''' Any name text box getting focus switches to the layout with the soft input panel.
    ''' </summary>
    Private Sub TextBoxes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNaam.GotFocus, TxtMeetlocatieNaam.GotFocus, TxtMeetpunten.GotFocus

        DrillingHelpers.EnableSipLayout(Me, Me.PnlAchtergrond)

    End Sub

    ''' <summary>
    ''' Leaving a text box collapses that layout again.
    ''' </summary>
    Private Sub TextBoxes_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNaam.LostFocus, TxtMeetlocatieNaam.LostFocus, TxtMeetpunten.LostFocus

        DrillingHelpers.CollapseSipPanel(Me, Me.PnlAchtergrond)

    End Sub

    ''' <summary>
    ''' Changing LocalSIP.Enabled raises this event again, so the shared flag is cleared around the
    ''' change to stop the handler from running itself.
    ''' </summary>
    Private Sub LocalSIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocalSIP.EnabledChanged

        ' When the flag is set, the handler disables the panel itself and then adjusts the layout.
        If SharedState.blnLocalSIPChanged Then

            If Me.LocalSIP.Enabled Then
                ' With the flag cleared, disabling the panel below does not run this branch a
                ' second time.
                SharedState.blnLocalSIPChanged = False
                Me.LocalSIP.Enabled = False
                DrillingHelpers.EnableSipLayout(Me, Me.PnlAchtergrond)
                SharedState.blnLocalSIPChanged = True
            ElseIf Not Me.LocalSIP.Enabled Then
                SharedState.blnLocalSIPChanged = False
                Me.LocalSIP.Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, Me.PnlAchtergrond)
                SharedState.blnLocalSIPChanged = True
            End If

        Else

            ' With the flag off, the layout simply follows the panel's state.
            If Me.LocalSIP.Enabled Then
                DrillingHelpers.EnableSipLayout(Me, Me.PnlAchtergrond)
            Else
                DrillingHelpers.CollapseSipPanel(Me, Me.PnlAchtergrond)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Arrow keys move focus within the panel through Navigate. Enter does the same as Right,
    ''' except on a combobox, where the key is left to the control.
    ''' </summary>
    Private Sub GpsMeasurementForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim myNavigate As Navigate
        Dim myControl As Control

        ' Other keys are left unhandled.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then

            'Moves between objects
            myNavigate = New Navigate

            If e.KeyCode = Keys.Up Then
                e.Handled = myNavigate.Up(Me.PnlAchtergrond)
            End If

            If e.KeyCode = Keys.Down Then
                e.Handled = myNavigate.Down(Me.PnlAchtergrond)
            End If

            If e.KeyCode = Keys.Right Then
                e.Handled = myNavigate.Right(Me.PnlAchtergrond)
            End If

            If e.KeyCode = Keys.Left Then
                e.Handled = myNavigate.Left(Me.PnlAchtergrond)
            End If

            ' Enter is passed on when a combobox has focus.
            If e.KeyCode = Keys.Enter And Not TypeOf DrillingHelpers.FindFocusedChild(Me.PnlAchtergrond) Is ComboBox Then

                myControl = DrillingHelpers.FindFocusedChild(Me.PnlAchtergrond)

                If TypeOf myControl Is CheckBox Then
                    ' Enter also toggles a focused check box before focus moves on.
                    CType(myControl, CheckBox).Checked = Not CType(myControl, CheckBox).Checked
                End If

                ' The key counts as handled only when Navigate reports that focus moved.
                e.Handled = myNavigate.Right(Me.PnlAchtergrond)

            End If

        End If

    End Sub

#End Region
End Class
End Namespace

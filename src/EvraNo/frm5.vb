Imports [Shared]

Namespace EvraNo

Public Class frm5

    ''' <summary>
    ''' Public so the opening code can hand in the project before Load runs; every batch lookup, add
    ''' and delete on this screen goes through it.
    ''' </summary>
    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' The batch shown on screen, reassigned from the combobox ID on load, selection change, new
    ''' and delete; Save_input_to_Object writes the name and times back into it.
    ''' </summary>
    Private curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    Private curSieveTest As New B2B6DataProjectSIKB1000BatchFormSieveTest
    ''' <summary>
    ''' Refetched after the plan screen closes; Toon_StatusMonsternamePlan compares it with a fresh
    ''' empty plan to choose the button caption.
    ''' </summary>
    Private curPlan As New B2B6DataProjectSIKB1000BatchPlan
    ''' <summary>
    ''' Holds the start and end times and sample takers of the shown batch; Save_input_to_Object
    ''' attaches it to curPartijkeuring.Form, or sets that to Nothing while it is still a default
    ''' form.
    ''' </summary>
    Private curForm As New B2B6DataProjectSIKB1000BatchForm
    ''' <summary>
    ''' Obtained from curForm, so it must be refreshed whenever curForm is replaced by another
    ''' batch's form.
    ''' </summary>
    Private CurDefinition As New B2B6DataProjectSIKB1000BatchFormDefinition
    ''' <summary>
    ''' False right after a batch is created with a generated name, which makes Check_Save_SUCCESFUL
    ''' run the name-uniqueness test; set back to True once a name passes it.
    ''' </summary>
    Private blnSaveChecksuccesful As Boolean = True
    Private blnSaveRowChecksuccesful As Boolean = True
    ''' <summary>
    ''' Last combobox index that passed validation; SelectedIndexChanged restores it when the user
    ''' tries to leave a batch that fails the checks.
    ''' </summary>
    Private intSelectedIndex As Integer
    Private txtbxCheckNumberInput(18) As TextBox
    Private lblCheckNumberInput(27) As Label
    ''' <summary>
    ''' Receives the GetBatchProgressStatus result in both status routines that compare it with
    ''' "Gereed" and "Afgerond".
    ''' </summary>
    Private Zoekstring As String
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'Dit aanroept is vereist voor de Windows Form Designer.
        InitializeComponent()

        'Voeg alle initialisaties achter de aanroep InitializeComponent toe.

    End Sub
#End Region

    ''' <summary>
    ''' Closing is cancelled when validation fails, so the user stays on the screen to correct the
    ''' name or times; the input panel and menu are reset in both cases.
    ''' </summary>
    Private Sub frm5_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Check_Save_SUCCESFUL() = True Then
            Cursor.Current = Cursors.WaitCursor
            ' The screen values must be written into the batch before the unchanged-batch cleanup,
            ' because that cleanup compares the stored batch with a rebuilt default copy.
            Save_input_to_Object()
            DeepCloner.CloneRecursive(curPartijkeuring)
            Verwijder_Ongewijzigde_Partijkeuring()
            Cursor.Current = Cursors.Default
        Else
            e.Cancel = True
        End If
        LocalSipPanel.Enabled = False
        Cursor.Current = Cursors.Default
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Both shared change flags are off while loading, because setting the combobox DataSource and
    ''' SelectedIndex raises SelectedIndexChanged, which would otherwise validate and save a
    ''' half-loaded screen.
    ''' </summary>
    Private Sub frm5_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Koppel_GotFocus_Handlers()
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        Initialisatie_Form_51()
        DrillingHelpers.FillInspectionMethods()
        ' A project without batches gets one with ID 1 and name "Partijkeuring1"; clearing
        ' blnSaveChecksuccesful makes the first save check that this name is unique.
        If curProject.SIKB1000Batches Is Nothing Then
            curPartijkeuring.ID = 1
            curPartijkeuring.BatchName = "Partijkeuring1"
            blnSaveChecksuccesful = False
            curProject.AddSIKB1000Batch(curPartijkeuring, False)
        End If
        Set_curPartijkeuring_ComboboxIndex_Datasource(0)
        ' DisplayMember is "ID", so the combobox text is the batch ID and CInt turns it back into
        ' the key for FindBatchById.
        curPartijkeuring = DrillingHelpers.FindBatchById(CInt(InspectionIdComboBox.Text), curProject)
        curPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
        curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        ' The definition is fetched from curForm, so this has to follow GetOrCreateForm.
        CurDefinition = DrillingHelpers.GetOrCreateDefinition(curForm)
        DrillingHelpers.RunLabUpdate()
        ' Replaces the placeholder name and times set by Initialisatie_Form_51 with the stored
        ' values of the selected batch.
        Toon_curPartijkeuring()
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Acts only while blnComboBoxChanged is True, so selection changes made by code with the flag
    ''' off are ignored.
    ''' </summary>
    Private Sub InspectionIdComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InspectionIdComboBox.SelectedIndexChanged
        Dim blnComboBoxValue As Boolean
        If SharedState.blnComboBoxChanged Then
            If Check_Save_SUCCESFUL() Then
                Cursor.Current = Cursors.WaitCursor
                ' The edits must be saved into the old curPartijkeuring and curForm before they
                ' are replaced below; reversing the order would write the old screen values into
                ' the newly selected batch.
                Save_input_to_Object()
                curPartijkeuring = DrillingHelpers.FindBatchById(CInt(InspectionIdComboBox.Text), curProject)
                curPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
                curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
                CurDefinition = DrillingHelpers.GetOrCreateDefinition(curForm)
                ' Reset first because Toon_curPartijkeuring only disables the Now buttons and
                ' never re-enables them; without this a batch without times would inherit disabled
                ' buttons.
                Initialisatie_Form_51()
                Toon_curPartijkeuring()
                intSelectedIndex = InspectionIdComboBox.SelectedIndex
                Cursor.Current = Cursors.Default
            Else
                ' The flag is saved and cleared so that putting the old index back does not
                ' re-enter this handler and run validation again, then restored.
                blnComboBoxValue = SharedState.blnComboBoxChanged
                SharedState.blnComboBoxChanged = False
                InspectionIdComboBox.SelectedIndex = intSelectedIndex
                SharedState.blnComboBoxChanged = blnComboBoxValue
            End If
        End If
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Shows the project summary of type 5 for the current batch; the status captions are refreshed
    ''' afterwards since they read the plan and batch.
    ''' </summary>
    Private Sub ViewSampleNamePlanItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewSampleNamePlanItem.Click
        Cursor.Current = Cursors.WaitCursor
        Using screen2 As New ProjectInfoForm
            screen2.curProject = curProject
            screen2.curPartijkeuring = curPartijkeuring
            screen2.intSamenvattingType = 5
            screen2.ShowDialog()
        End Using
        Toon_StatusVeldwerkzaamheden()
        Me.Menu = mnuMain
    End Sub

    Private Sub SamplePlanStatusItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SamplePlanStatusItem.Click
        Dim strBeschrijving As String
        ' An empty description means the plan has no changes, which picks the first message.
        strBeschrijving = DrillingHelpers.BuildBatchDescription(curProject, curPartijkeuring)
        If strBeschrijving = "" Then
            MsgBox("Er zijn geen wijzigingen in het monsternameplan.", MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            MsgBox("Wijzigingen in het monsternameplan: " & strBeschrijving & ".", MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If
        Me.Menu = mnuMain
    End Sub

    Private Sub ShowSamplePlanChangesItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowSamplePlanChangesItem.Click
        DrillingHelpers.ShowBatchPlanReport(curPlan)
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Both flags are cleared so rebinding the combobox below does not trigger
    ''' SelectedIndexChanged; a new batch is only made when validation passes and no message panel
    ''' is open.
    ''' </summary>
    Private Sub NewInspectionItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewInspectionItem.Click
        Dim intMaxSIKB1000PartijkeuringIndex As Integer
        Dim newPartijkeuringBatch As B2B6DataProjectSIKB1000Batch
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        If Check_Save_SUCCESFUL() Then
            If SharedState.MessagePanel.IsDisposed Then
                Cursor.Current = Cursors.WaitCursor
                Save_input_to_Object()
                intMaxSIKB1000PartijkeuringIndex = 0
                If curProject.SIKB1000Batches.Length > 0 Then
                    Initialisatie_Form_51()
                    ' New ID is the highest existing ID plus one, so IDs 1, 2 and 5 give 6 and the
                    ' name "Partijkeuring6"; gaps left by deleted batches are never reused.
                    intMaxSIKB1000PartijkeuringIndex = curProject.SIKB1000Batches.Max(Function(batch) batch.ID) + 1
                    newPartijkeuringBatch = New B2B6DataProjectSIKB1000Batch
                    newPartijkeuringBatch.ID = intMaxSIKB1000PartijkeuringIndex
                    newPartijkeuringBatch.BatchName = "Partijkeuring" & intMaxSIKB1000PartijkeuringIndex
                    ' The generated name has not been checked yet, so the next save must test its
                    ' uniqueness.
                    blnSaveChecksuccesful = False
                    curProject.AddSIKB1000Batch(newPartijkeuringBatch, False)
                    ' Index Count - 1 selects the last entry of the rebound list, which the new
                    ' batch is expected to be.
                    Set_curPartijkeuring_ComboboxIndex_Datasource(curProject.SIKB1000Batches.Count() - 1)
                    curPartijkeuring = DrillingHelpers.FindBatchById(CInt(InspectionIdComboBox.Text), curProject)
                    curPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
                    curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
                    CurDefinition = DrillingHelpers.GetOrCreateDefinition(curForm)
                    Toon_curPartijkeuring()
                    intSelectedIndex = InspectionIdComboBox.SelectedIndex
                End If
                Cursor.Current = Cursors.Default
            End If
        End If
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Batches whose HandheldEditLock is "True" cannot be deleted here; otherwise linked sample
    ''' barcodes are listed first and the user must answer Yes to continue.
    ''' </summary>
    Private Sub DeleteInspectionItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteInspectionItem.Click
        Dim dblReturnValue As Double
        Dim strBarcodes As String
        SharedState.blnComboBoxChanged = False
        If curPartijkeuring.HandheldEditLock <> "True" Then
            strBarcodes = DrillingHelpers.GetBatchBarcodes(curPartijkeuring, curProject)
            If strBarcodes <> "" Then
                MsgBox("Let op: de monsters met barcode " & strBarcodes & " worden ook gewist!", MsgBoxStyle.Information, SharedState.strDialogTitle)
            End If
            dblReturnValue = DrillingHelpers.CloseMessagePanel(Me, "Bent u zeker om deze partijkeuring te wissen?", "Ja|Nee|Annuleren", SharedState.strDialogTitle)
            If dblReturnValue = MsgBoxResult.Yes Then
                Initialisatie_Form_51()
                Cursor.Current = Cursors.WaitCursor
                ' Deleting the only batch does not leave the project empty: the array is cleared
                ' and a fresh batch with ID 1 and the default name takes its place, so the screen
                ' always has a batch to show.
                If curProject.SIKB1000Batches.Length = 1 Then
                    curPartijkeuring = New B2B6DataProjectSIKB1000Batch
                    curProject.SIKB1000Batches = Nothing
                    curPartijkeuring.ID = 1
                    curPartijkeuring.BatchName = "Partijkeuring1"
                    blnSaveChecksuccesful = False
                    curProject.AddSIKB1000Batch(curPartijkeuring, False)
                Else
                    curProject.DeleteSIKB1000Batch(curPartijkeuring, True)
                End If
                ' After either branch the first batch in the list becomes the current one and all
                ' derived objects are refetched for it.
                Set_curPartijkeuring_ComboboxIndex_Datasource(0)
                curPartijkeuring = DrillingHelpers.FindBatchById(CInt(InspectionIdComboBox.Text), curProject)
                curPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
                curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
                CurDefinition = DrillingHelpers.GetOrCreateDefinition(curForm)
                Toon_curPartijkeuring()
                intSelectedIndex = InspectionIdComboBox.SelectedIndex
            End If
        End If
        SharedState.blnComboBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = mnuMain
    End Sub

#Region "Programma tijd"
    ''' <summary>
    ''' The label times are parsed into the time dialog and read back afterwards; a label reading
    ''' "-" means no time is set, and its Now button is enabled again so the user can stamp it
    ''' later.
    ''' </summary>
    Private Sub ChangeStartEndTimeItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChangeStartEndTimeItem.Click
        Cursor.Current = Cursors.WaitCursor
        Using objEditSIKB1000PlanObject As New frm501
            objEditSIKB1000PlanObject.curPartijkeuring = curPartijkeuring
            objEditSIKB1000PlanObject.dtmStartTijd = DrillingHelpers.ParseCompactDate(StartTimeLabel.Text, "dd-MM-yy HH:mm")
            objEditSIKB1000PlanObject.dtmEindTijd = DrillingHelpers.ParseCompactDate(EndTimeLabel.Text, "dd-MM-yy HH:mm")
            objEditSIKB1000PlanObject.ShowDialog()
            StartTimeLabel.Text = DrillingHelpers.FormatCompactDate(objEditSIKB1000PlanObject.dtmStartTijd, "dd-MM-yy HH:mm")
            EndTimeLabel.Text = DrillingHelpers.FormatCompactDate(objEditSIKB1000PlanObject.dtmEindTijd, "dd-MM-yy HH:mm")
            If StartTimeLabel.Text = "-" Then NowStartTimeButton.Enabled = True
            If EndTimeLabel.Text = "-" Then NowEndTimeButton.Enabled = True
            ' If validation fails, the new times stay in the labels only and reach the batch at
            ' the next successful save.
            If Check_Save_SUCCESFUL() Then Save_input_to_Object()
            Cursor.Current = Cursors.Default
        End Using
        Toon_StatusVeldwerkzaamheden()
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Clearing the start time while an end time is set fails the "start first" rule in
    ''' Check_Save_SUCCESFUL, so in that case the cleared value is not saved yet.
    ''' </summary>
    Private Sub DeleteStartTimeItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteStartTimeItem.Click
        StartTimeLabel.Text = "-"
        NowStartTimeButton.Enabled = True
        If Check_Save_SUCCESFUL() Then
            Save_input_to_Object()
        End If
        Toon_StatusVeldwerkzaamheden()
        Me.Menu = mnuMain
    End Sub

    Private Sub DeleteEndTimeItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteEndTimeItem.Click
        EndTimeLabel.Text = "-"
        NowEndTimeButton.Enabled = True
        If Check_Save_SUCCESFUL() Then
            Save_input_to_Object()
        End If
        Toon_StatusVeldwerkzaamheden()
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Only stamps an empty start time, so an existing time is never overwritten; the text looks
    ''' like "dd-MM-yy HH:mm u", which the fixed Mid positions in Check_Save_SUCCESFUL rely on.
    ''' </summary>
    Private Sub NowStartTimeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NowStartTimeButton.Click
        If StartTimeLabel.Text = "-" Then
            StartTimeLabel.Text = DrillingHelpers.FormatCompactDate(Now, "dd-MM-yy HH:mm") & " u"
            NowStartTimeButton.Enabled = False
            If Check_Save_SUCCESFUL() Then
                Save_input_to_Object()
            End If
        End If
        Toon_StatusVeldwerkzaamheden()
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Same as the start time: only an empty end time is stamped, and the button is then disabled
    ''' until the time is cleared.
    ''' </summary>
    Private Sub NowEndTimeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NowEndTimeButton.Click
        If EndTimeLabel.Text = "-" Then
            EndTimeLabel.Text = DrillingHelpers.FormatCompactDate(Now, "dd-MM-yy HH:mm") & " u"
            NowEndTimeButton.Enabled = False
            If Check_Save_SUCCESFUL() Then
                Save_input_to_Object()
            End If
        End If
        Toon_StatusVeldwerkzaamheden()
        Me.Menu = mnuMain
    End Sub
#End Region

#Region "Koppelingen"
    ''' <summary>
    ''' The four link items share one pattern: validate, save, open the item list with a different
    ''' strMeetitems key, then refetch curForm because the list works on curPartijkeuring directly.
    ''' </summary>
    Private Sub LinkDrillingLogsItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkDrillingLogsItem.Click
        If Check_Save_SUCCESFUL() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New MeasureItemsForm
                objListBoxSelectItem.Text = "Koppel boorstaten"
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.strMeetitems = "Boorstaten"
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        End If
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Same link flow with the key "Waterpasstaten".
    ''' </summary>
    Private Sub LinkLevelingItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLevelingItem.Click
        If Check_Save_SUCCESFUL() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New MeasureItemsForm
                objListBoxSelectItem.Text = "Koppel waterpasstaten"
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.strMeetitems = "Waterpasstaten"
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        End If
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Same link flow with the key "Volumemetingen".
    ''' </summary>
    Private Sub LinkVolumeMeasuresItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkVolumeMeasuresItem.Click
        If Check_Save_SUCCESFUL() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New MeasureItemsForm
                objListBoxSelectItem.Text = "Koppel volumemetingen"
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.strMeetitems = "Volumemetingen"
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        End If
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Same link flow with the key "GpsSerieMetingen".
    ''' </summary>
    Private Sub LinkGpsSeriesItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkGpsSeriesItem.Click
        If Check_Save_SUCCESFUL() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New MeasureItemsForm
                objListBoxSelectItem.Text = "Koppel GPS-seriemetingen"
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.strMeetitems = "GpsSerieMetingen"
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        End If
        Me.Menu = mnuMain
    End Sub
#End Region

    ''' <summary>
    ''' The screen values are written into the batch before the main form's save handler is called,
    ''' so the file holds the latest name and times.
    ''' </summary>
    Private Sub SaveFileItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveFileItem.Click
        If Check_Save_SUCCESFUL() Then
            Save_input_to_Object()
            My.Forms.MainForm2.cmdSave_Click(sender, e)
            Me.Menu = mnuMain
        End If
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Opens the plan editor without validation; curPlan is refetched afterwards because the editor
    ''' works on curPartijkeuring and may have given it a new plan.
    ''' </summary>
    Private Sub EditSampleNameButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditSampleNameButton.Click
        Cursor.Current = Cursors.WaitCursor
        Using objEditPlan As New BatchPlanForm
            objEditPlan.curProject = curProject
            objEditPlan.curPartijkeuring = curPartijkeuring
            objEditPlan.ShowDialog()
            Cursor.Current = Cursors.Default
        End Using
        curPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
        Toon_StatusVeldwerkzaamheden()
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' When IsSupportedUnit returns True for the batch's measure unit, a message is shown instead
    ''' of the compartment screen; otherwise it follows the usual gate, save, dialog and refresh
    ''' flow.
    ''' </summary>
    Private Sub MeasureCompartmentsButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeasureCompartmentsButton.Click
        If DrillingHelpers.IsSupportedUnit(DrillingHelpers.GetSIKB1000BatchMethod(curPartijkeuring)) Then
            MsgBox("Het inmeten van de vakken is niet mogelijk voor deze partij.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        ElseIf Check_Gereed_Voor_Metingen() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New SmartFieldForm5
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            ' Reset to False after every child screen returns, here and in the handlers below.
            SharedState.blnCloseCallingForm = False
            curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            Me.Menu = mnuMain
        End If
    End Sub

    ''' <summary>
    ''' Child screens share this pattern: Check_Gereed_Voor_Metingen may ask for confirmation, the
    ''' input is saved so the child sees current data, and curForm and the captions are refreshed
    ''' after it closes.
    ''' </summary>
    Private Sub BoringSieveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BoringSieveButton.Click
        If Check_Gereed_Voor_Metingen() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New SieveTestForm
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            SharedState.blnCloseCallingForm = False
            curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            Toon_StatusVeldwerkzaamheden()
        End If
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Besides curForm, the definition is refetched here because the definition screen edits it.
    ''' </summary>
    Private Sub FieldDefinitionButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FieldDefinitionButton.Click
        If Check_Gereed_Voor_Metingen() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New BatchDefinitionForm
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            SharedState.blnCloseCallingForm = False
            curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            CurDefinition = DrillingHelpers.GetOrCreateDefinition(curForm)
            Toon_StatusVeldwerkzaamheden()
        End If
        Me.Menu = mnuMain
    End Sub

    Private Sub AdditivesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdditivesButton.Click
        If Check_Gereed_Voor_Metingen() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New SmartFieldForm6
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            SharedState.blnCloseCallingForm = False
            curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            Toon_StatusVeldwerkzaamheden()
        End If
        Me.Menu = mnuMain
    End Sub

    Private Sub SampleListButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SampleListButton.Click
        If Check_Gereed_Voor_Metingen() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New SampleEntryForm3
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            SharedState.blnCloseCallingForm = False
            curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            Toon_StatusVeldwerkzaamheden()
        End If
        Me.Menu = mnuMain
    End Sub

    Private Sub PositionMeasuresButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PositionMeasuresButton.Click
        If Check_Gereed_Voor_Metingen() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New BatchMeasurementForm
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            SharedState.blnCloseCallingForm = False
            curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
            Toon_StatusVeldwerkzaamheden()
        End If
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Unlike the other buttons, curForm and the captions are refreshed even when the gate check
    ''' fails.
    ''' </summary>
    Private Sub ToolsActivitiesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolsActivitiesButton.Click
        If Check_Gereed_Voor_Metingen() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New BatchToolsForm
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            SharedState.blnCloseCallingForm = False
        End If
        curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        Toon_StatusVeldwerkzaamheden()
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' The signing gate asks for confirmation for a missing start time and for a missing end time.
    ''' </summary>
    Private Sub ReadyToSignButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadyToSignButton.Click
        If Check_Gereed_Voor_Ondertekenen() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            Using objListBoxSelectItem As New BatchSignatureForm
                objListBoxSelectItem.curProject = curProject
                objListBoxSelectItem.curPartijkeuring = curPartijkeuring
                objListBoxSelectItem.ShowDialog()
                Cursor.Current = Cursors.Default
            End Using
            SharedState.blnCloseCallingForm = False
        End If
        curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        Toon_StatusVeldwerkzaamheden()
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Shows the batch summary after a save, without the extra confirmations of the measurement
    ''' gate.
    ''' </summary>
    Private Sub FieldworkStatusButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FieldworkStatusButton.Click
        If Check_Save_SUCCESFUL() Then
            Cursor.Current = Cursors.WaitCursor
            Save_input_to_Object()
            DrillingHelpers.ShowBatchSummary(curPartijkeuring)
            SharedState.blnCloseCallingForm = False
        End If
        Me.Menu = mnuMain
    End Sub

#Region "Precedures voor Initialisatie_To_ObjectvariabeleDefinities"
    ''' <summary>
    ''' Placeholder values; the normal flows call Toon_curPartijkeuring next, which replaces them,
    ''' and the Now buttons are enabled again here because that routine only disables them.
    ''' </summary>
    Private Sub Initialisatie_Form_51()
        NameTextBox.Text = "Batch1"
        StartTimeLabel.Text = "-"
        EndTimeLabel.Text = "-"
        NowStartTimeButton.Enabled = True
        NowEndTimeButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Setting DataSource to Nothing first forces the list to rebind to the changed batch array;
    ''' assigning SelectedIndex raises SelectedIndexChanged, which is why callers switch
    ''' blnComboBoxChanged off around this call.
    ''' </summary>
    Private Sub Set_curPartijkeuring_ComboboxIndex_Datasource(ByVal TellerStartWaarde As Integer)
        InspectionIdComboBox.DataSource = Nothing
        InspectionIdComboBox.DataSource = curProject.SIKB1000Batches
        InspectionIdComboBox.DisplayMember = "ID"
        InspectionIdComboBox.SelectedIndex = TellerStartWaarde
    End Sub

    ''' <summary>
    ''' A Now button is disabled only when its time is present, so a stored time cannot be
    ''' overwritten with the current time.
    ''' </summary>
    Private Sub Toon_curPartijkeuring()
        NameTextBox.Text = curPartijkeuring.BatchName
        StartTimeLabel.Text = DrillingHelpers.FormatCompactDate(DrillingHelpers.ParseDateSafe(curForm.StartTime), "dd-MM-yy HH:mm")
        If StartTimeLabel.Text <> "-" Then
            NowStartTimeButton.Enabled = False
        End If
        EndTimeLabel.Text = DrillingHelpers.FormatCompactDate(DrillingHelpers.ParseDateSafe(curForm.EndTime), "dd-MM-yy HH:mm")
        If EndTimeLabel.Text <> "-" Then
            NowEndTimeButton.Enabled = False
        End If
        Toon_StatusVeldwerkzaamheden()
    End Sub
#End Region

#Region "Statusweergave"
    ''' <summary>
    ''' The plan caption must be set first, because Toon_StatusVeldwerk reads EditSampleNameButton's
    ''' text to detect an empty plan.
    ''' </summary>
    Private Sub Toon_StatusVeldwerkzaamheden()
        Toon_StatusMonsternamePlan()
        Toon_StatusProefboringen()
        Toon_StatusBijmengingen()
        Toon_StatusVeldwerk()
    End Sub

    ''' <summary>
    ''' "(leeg)" needs the checksum comparison of curPlan with a new empty plan to return False and
    ''' all three project location fields to be empty; otherwise an empty BuildBatchDescription
    ''' gives the plain caption and any description gives "(gewijzigd)".
    ''' </summary>
    Private Sub Toon_StatusMonsternamePlan()
        Dim newPlan As B2B6DataProjectSIKB1000BatchPlan
        newPlan = New B2B6DataProjectSIKB1000BatchPlan
        If Not DrillingHelpers.CompareXmlChecksums(newPlan, curPlan) And curProject.LocationAddress1 = "" And curProject.LocationAddress2 = "" And curProject.LocationCity = "" Then
            EditSampleNameButton.Text = "Monsternameplan (leeg)"
        ElseIf DrillingHelpers.BuildBatchDescription(curProject, curPartijkeuring) = "" Then
            If DrillingHelpers.BuildBatchDescription(curProject, curPartijkeuring) = "" Then
                EditSampleNameButton.Text = "Monsternameplan"
            End If
        Else
            EditSampleNameButton.Text = "Monsternameplan (gewijzigd)"
        End If
    End Sub

    ''' <summary>
    ''' First match wins: no plan, then ready (valid input and both times set), then busy (form
    ''' differs from the default), else empty.
    ''' </summary>
    Private Sub Toon_StatusVeldwerk()
        FieldworkStatusButton.Text = "Status veldwerk"
        ' Takes the last six characters: "Monsternameplan (leeg)" has 22 characters, so Mid(text,
        ' 17, 6) yields "(leeg)".
        If Mid(EditSampleNameButton.Text, Len(EditSampleNameButton.Text) - 5, 6) = "(leeg)" Then
            FieldworkStatusButton.Text = "Veldwerk (geen plan)"
        ElseIf DrillingHelpers.ValidateBatchInput(curPartijkeuring) And Not (StartTimeLabel.Text = "-") And Not (EndTimeLabel.Text = "-") Then
            FieldworkStatusButton.Text = "Veldwerk gereed"
        ElseIf Not DrillingHelpers.IsDefaultForm(curForm) Then
            FieldworkStatusButton.Text = "Veldwerk bezig"
        Else
            FieldworkStatusButton.Text = "Veldwerk (leeg)"
        End If
    End Sub

    ''' <summary>
    ''' Only "Gereed" counts as finished for the drilling caption.
    ''' </summary>
    Private Sub Toon_StatusProefboringen()
        Zoekstring = DrillingHelpers.GetBatchProgressStatus(curPartijkeuring)
        If Zoekstring = "Gereed" Then
            BoringSieveButton.Text = "Boringen (gereed)"
        Else
            BoringSieveButton.Text = "Boringen"
        End If
    End Sub

    ''' <summary>
    ''' The additives caption accepts "Afgerond" as well as "Gereed".
    ''' </summary>
    Private Sub Toon_StatusBijmengingen()
        Zoekstring = DrillingHelpers.GetBatchProgressStatus(curPartijkeuring)
        If Zoekstring = "Gereed" Or Zoekstring = "Afgerond" Then
            AdditivesButton.Text = "Bijmengingen (gereed)"
        Else
            AdditivesButton.Text = "Bijmengingen"
        End If
    End Sub
#End Region

#Region "Procedures voor Bestand_OpslaanNaarXMLFormaat"
    ''' <summary>
    ''' Nothing is written while HandheldEditLock is "True"; otherwise each field is written and
    ''' MarkDataChanged called only when the screen value differs, so opening and closing the screen
    ''' without edits flags no change.
    ''' </summary>
    Private Sub Save_input_to_Object()
        If curPartijkeuring.HandheldEditLock <> "True" Then
            If curPartijkeuring.BatchName <> NameTextBox.Text Then
                curPartijkeuring.BatchName = NameTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If
            Dim blnStartTijdGewijzigd As Boolean = False
            ' Stored and shown times are compared as parsed DateTimes rather than as text, since
            ' the label and the stored value use different formats.
            If DateTime.Compare(DrillingHelpers.ParseDateSafe(curForm.StartTime), DrillingHelpers.ParseCompactDate(StartTimeLabel.Text, "dd-MM-yy HH:mm")) <> 0 Then
                curForm.StartTime = DrillingHelpers.FormatDateTimeWithSeconds(DrillingHelpers.ParseCompactDate(StartTimeLabel.Text, "dd-MM-yy HH:mm"))
                DrillingHelpers.MarkDataChanged()
                blnStartTijdGewijzigd = True
            End If
            ' A changed start time also copies sample taker 1 from row 1 of strMonsternemersArray,
            ' and sample taker 2 from row 2 only when entry (11, 1) is "True".
            If blnStartTijdGewijzigd Then
                curForm.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                curForm.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                curForm.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
                If SharedState.strMonsternemersArray(11, 1) = "True" Then
                    curForm.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                    curForm.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                    curForm.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
                End If
            End If
            If DateTime.Compare(DrillingHelpers.ParseDateSafe(curForm.EndTime), DrillingHelpers.ParseCompactDate(EndTimeLabel.Text, "dd-MM-yy HH:mm")) <> 0 Then
                curForm.EndTime = DrillingHelpers.FormatDateTimeWithSeconds(DrillingHelpers.ParseCompactDate(EndTimeLabel.Text, "dd-MM-yy HH:mm"))
                DrillingHelpers.MarkDataChanged()
            End If
            ' The form is attached first and removed again when it is still a default form, so an
            ' untouched batch carries no form.
            curPartijkeuring.Form = curForm
            If DrillingHelpers.IsDefaultForm(curForm) Then
                curPartijkeuring.Form = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the batch with the highest ID, which is the most recently created one under the
    ''' max-plus-one rule in NewInspectionItem_Click.
    ''' </summary>
    Private Sub Verwijder_Ongewijzigde_Partijkeuring()
        Dim intMaxID As Integer
        Dim newPartijkeuringBatch As B2B6DataProjectSIKB1000Batch
        intMaxID = curProject.SIKB1000Batches.Max(Function(batch) batch.ID)
        If curProject.SIKB1000Batches IsNot Nothing Then
            For Each objBatch As B2B6DataProjectSIKB1000Batch In curProject.SIKB1000Batches
                If objBatch.ID = intMaxID Then
                    curPartijkeuring = objBatch
                End If
            Next
        End If
        ' When IsRecordLocked is False, a copy is rebuilt from only the ID, creation date, sample
        ' takers and default name; if CompareXmlChecksums of that copy and the batch returns
        ' False, the batch is deleted.
        If Not DrillingHelpers.IsRecordLocked(DrillingHelpers.ParseDateSafe(curPartijkeuring.IdCreationDate), curPartijkeuring.Sampletaker1) Then
            newPartijkeuringBatch = New B2B6DataProjectSIKB1000Batch
            newPartijkeuringBatch.ID = curPartijkeuring.ID
            newPartijkeuringBatch.IdCreationDate = curPartijkeuring.IdCreationDate
            newPartijkeuringBatch.Sampletaker1 = curPartijkeuring.Sampletaker1
            newPartijkeuringBatch.CompanySampletaker1 = curPartijkeuring.CompanySampletaker1
            newPartijkeuringBatch.CertificatesSampletaker1 = curPartijkeuring.CertificatesSampletaker1
            newPartijkeuringBatch.Sampletaker2 = curPartijkeuring.Sampletaker2
            newPartijkeuringBatch.CompanySampletaker2 = curPartijkeuring.CompanySampletaker2
            newPartijkeuringBatch.CertificatesSampletaker2 = curPartijkeuring.CertificatesSampletaker2
            newPartijkeuringBatch.BatchName = "Partijkeuring" & curPartijkeuring.ID
            If Not DrillingHelpers.CompareXmlChecksums(newPartijkeuringBatch, curPartijkeuring) Then
                curProject.DeleteSIKB1000Batch(curPartijkeuring, False)
            End If
        End If
    End Sub
#End Region

#Region "Controles"
    ''' <summary>
    ''' Runs the checks in order and stops at the first failure: name present, name unique (only
    ''' while blnSaveChecksuccesful is False), start time before end time, end date not before start
    ''' date, and same-day start minute not after end minute.
    ''' </summary>
    Private Function Check_Save_SUCCESFUL() As Boolean
        Dim strMsg() As String
        Dim blnCheck As Boolean
        blnCheck = True
        DrillingHelpers.ResetEmptyTextBoxes(BackgroundPanel)
        If blnCheck = True Then
            If NameTextBox.Text = "" Then
                MsgBox("Vul een naam in voor deze partijkeuring!", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                NameTextBox.Focus()
                NameTextBox.SelectAll()
                blnCheck = False
            End If
        End If
        If blnCheck = True Then
            If Not blnSaveChecksuccesful Then
                If DrillingHelpers.IsBatchNameUnique(NameTextBox.Text, curPartijkeuring, curProject) Then
                    blnSaveChecksuccesful = True
                Else
                    MsgBox("De naam " & NameTextBox.Text & " is al in gebruik!", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    NameTextBox.Focus()
                    NameTextBox.SelectAll()
                    blnCheck = False
                End If
            End If
        End If
        If blnCheck = True Then
            ' An end time without a start time is rejected, which also guarantees the date
            ' comparison below never parses a "-" start label.
            If StartTimeLabel.Text = "-" And Not (EndTimeLabel.Text = "-") Then
                MsgBox("Vul eerst de starttijd in!", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                NowEndTimeButton.Focus()
                blnCheck = False
            End If
        End If
        If blnCheck = True Then
            If Not (EndTimeLabel.Text = "-") Then
                ' A negative day difference means the end date lies before the start date; the
                ' message quotes the first eight characters of each label, the date part.
                If DateDiff(DateInterval.Day, DrillingHelpers.ParseCompactDate(StartTimeLabel.Text, "dd-MM-yy HH:mm"), DrillingHelpers.ParseCompactDate(EndTimeLabel.Text, "dd-MM-yy HH:mm")) < 0 Then
                    ReDim strMsg(4)
                    strMsg(0) = "De startdatum ("
                    strMsg(1) = Mid(StartTimeLabel.Text, 1, 8)
                    strMsg(2) = ") ligt na de einddatum ("
                    strMsg(3) = Mid(EndTimeLabel.Text, 1, 8)
                    strMsg(4) = ")!"
                    MsgBox(String.Concat(strMsg), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    blnCheck = False
                End If
            End If
        End If
        If blnCheck = True Then
            If Not (StartTimeLabel.Text = "-") And Not (EndTimeLabel.Text = "-") Then
                ' Labels sharing their first eight characters are on the same date, so only the
                ' clock times are compared: "14:30 u" against "09:15 u" gives 14*60+30 = 870
                ' against 9*60+15 = 555, and 870 > 555 is rejected.
                If Mid(StartTimeLabel.Text, 1, 8) = Mid(EndTimeLabel.Text, 1, 8) Then
                    Dim dblEindMinuten As Double = 60 * CInt(Mid(EndTimeLabel.Text, 10, 2)) + CInt(Mid(EndTimeLabel.Text, 13, 2))
                    Dim dblStartMinuten As Double = 60 * CInt(Mid(StartTimeLabel.Text, 10, 2)) + CInt(Mid(StartTimeLabel.Text, 13, 2))
                    If dblStartMinuten > dblEindMinuten Then
                        ReDim strMsg(4)
                        strMsg(0) = "De starttijd ("
                        strMsg(1) = Mid(StartTimeLabel.Text, 10, 5)
                        strMsg(2) = ") ligt na de eindtijd ("
                        strMsg(3) = Mid(EndTimeLabel.Text, 10, 5)
                        strMsg(4) = ")!"
                        MsgBox(String.Concat(strMsg), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        blnCheck = False
                    End If
                End If
            End If
        End If
        Return blnCheck
    End Function

    ''' <summary>
    ''' After the save checks, a changed plan and a missing start time each need a Yes answer; No or
    ''' Cancel moves focus to the start-time Now button and blocks the child screen.
    ''' </summary>
    Private Function Check_Gereed_Voor_Metingen() As Boolean
        Dim blnCheck As Boolean
        Dim strBeschrijving As String
        Dim dblAntwoord As Double
        Dim dblAntwoordStartTijd As Double
        blnCheck = True
        If blnCheck = True Then
            If Not Check_Save_SUCCESFUL() Then
                blnCheck = False
            End If
        End If
        If blnCheck = True Then
            strBeschrijving = DrillingHelpers.BuildBatchDescription(curProject, curPartijkeuring)
            If strBeschrijving <> "" Then
                dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, "Het monsternameplan is gewijzigd: " & strBeschrijving & ". Toch doorgaan?", "Ja|Nee|Annuleren", SharedState.strDialogTitle)
                If dblAntwoord = MsgBoxResult.Cancel Or dblAntwoord = MsgBoxResult.No Then
                    NowStartTimeButton.Focus()
                    blnCheck = False
                End If
                If dblAntwoord = MsgBoxResult.Yes Then
                    blnCheck = True
                End If
            End If
        End If
        If blnCheck = True Then
            If StartTimeLabel.Text = "-" Then
                dblAntwoordStartTijd = DrillingHelpers.CloseMessagePanel(Me, "Er is nog geen starttijd ingevuld. Toch doorgaan?", "Ja|Nee|Annuleren", SharedState.strDialogTitle)
                If dblAntwoordStartTijd = MsgBoxResult.Cancel Or dblAntwoordStartTijd = MsgBoxResult.No Then
                    NowStartTimeButton.Focus()
                    blnCheck = False
                End If
                If dblAntwoordStartTijd = MsgBoxResult.Yes Then
                    blnCheck = True
                End If
            End If
        End If
        Return blnCheck
    End Function

    ''' <summary>
    ''' Same gate as for measurements, but without the plan question and with an extra confirmation
    ''' for a missing end time.
    ''' </summary>
    Private Function Check_Gereed_Voor_Ondertekenen() As Boolean
        Dim blnCheck As Boolean
        Dim dblAntwoordStartTijd As Double
        Dim dblAntwoordEindTijd As Double
        blnCheck = True
        If blnCheck = True Then
            If Not Check_Save_SUCCESFUL() Then
                blnCheck = False
            End If
        End If
        If blnCheck = True Then
            If StartTimeLabel.Text = "-" Then
                dblAntwoordStartTijd = DrillingHelpers.CloseMessagePanel(Me, "Er is nog geen starttijd ingevuld. Toch doorgaan?", "Ja|Nee|Annuleren", SharedState.strDialogTitle)
                If dblAntwoordStartTijd = MsgBoxResult.Cancel Or dblAntwoordStartTijd = MsgBoxResult.No Then
                    NowStartTimeButton.Focus()
                    blnCheck = False
                End If
                If dblAntwoordStartTijd = MsgBoxResult.Yes Then
                    blnCheck = True
                End If
            End If
        End If
        If blnCheck = True Then
            If EndTimeLabel.Text = "-" Then
                dblAntwoordEindTijd = DrillingHelpers.CloseMessagePanel(Me, "Er is nog geen eindtijd ingevuld. Toch doorgaan?", "Ja|Nee|Annuleren", SharedState.strDialogTitle)
                If dblAntwoordEindTijd = MsgBoxResult.Cancel Or dblAntwoordEindTijd = MsgBoxResult.No Then
                    NowEndTimeButton.Focus()
                    blnCheck = False
                End If
                If dblAntwoordEindTijd = MsgBoxResult.Yes Then
                    blnCheck = True
                End If
            End If
        End If
        Return blnCheck
    End Function
#End Region

#Region "Procedures voor DropdownMenusysteem"
    ''' <summary>
    ''' Only direct children of BackgroundPanel get the handler; the two menu popups are hooked too,
    ''' so opening a menu also checks for an open message panel.
    ''' </summary>
    Private Sub Koppel_GotFocus_Handlers()
        Dim ctl As Control
        For Each ctl In BackgroundPanel.Controls
            If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Or TypeOf ctl Is CheckBox Or TypeOf ctl Is ListBox Or TypeOf ctl Is Button Then
                AddHandler ctl.GotFocus, AddressOf Control_GotFocus
            End If
        Next
        AddHandler NextMenuItem.Popup, AddressOf Control_GotFocus
        AddHandler MenuCommand.Popup, AddressOf Control_GotFocus
    End Sub

    ''' <summary>
    ''' While this form's message panel, named after the form plus "pnlMessage", is visible, focus
    ''' goes to its OK button and the menus are disabled; once the panel is disposed the menus are
    ''' enabled again.
    ''' </summary>
    Private Sub Control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If SharedState.MessagePanel.IsDisposed Then
            DrillingHelpers.EnableMenuItems(NextMenuItem, MenuCommand)
        ElseIf SharedState.MessagePanel.Name = Me.Name & "pnlMessage" And SharedState.MessagePanel.Visible Then
            DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
            DrillingHelpers.DisableMenuItems(NextMenuItem, MenuCommand)
        End If
    End Sub

    Private Sub BackgroundPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub NameTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
    End Sub

    Private Sub NameTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    ''' <summary>
    ''' With the shared flag set, the input panel is forced back to disabled; the flag is cleared
    ''' around each assignment so any EnabledChanged raised by it takes the plain Else branch
    ''' instead of recursing, and is set again afterwards.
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
#End Region

    ''' <summary>
    ''' KeyPreview is on, so the form sees keys before its controls; arrows move focus within
    ''' BackgroundPanel and e.Handled takes Navigate's result.
    ''' </summary>
    Private Sub frm5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim objNavigate As Navigate
        Dim objControl As Control
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            objNavigate = New Navigate
            If e.KeyCode = Keys.Up Then
                e.Handled = objNavigate.Up(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = objNavigate.Down(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = objNavigate.Right(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = objNavigate.Left(BackgroundPanel)
            End If
            ' Enter acts as Right except on a ComboBox, which keeps Enter for itself; a focused
            ' CheckBox is toggled before focus moves on.
            If e.KeyCode = Keys.Enter And Not (TypeOf DrillingHelpers.FindFocusedChild(BackgroundPanel) Is ComboBox) Then
                objControl = DrillingHelpers.FindFocusedChild(BackgroundPanel)
                If TypeOf objControl Is CheckBox Then
                    CType(objControl, CheckBox).Checked = Not CType(objControl, CheckBox).Checked
                End If
                e.Handled = objNavigate.Right(BackgroundPanel)
            End If
        End If
    End Sub

End Class
End Namespace

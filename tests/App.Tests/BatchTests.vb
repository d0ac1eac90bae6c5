Imports System.IO
Imports [Shared]
Imports EvraNo

''' <summary>
''' Batch inspection (issues 11, 12 and 13): frm5 opened as MainMenuForm opens it, and the batch
''' screens reached through frm5's buttons, the way a user works them. With the placeholder decoder
''' many steps stop on a hidden text; those tests assert what the program does there.
''' </summary>
Public Class BatchTests

#Region "Helpers"

    ''' <summary>Exceptions that reached the window thread's ThreadException during the run.</summary>
    Private Shared ReadOnly Thrown As New List(Of Exception)

    ''' <summary>
    ''' Runs the body behind the start's checks: Start hides and disposes the message panel once its
    ''' checks pass.
    ''' </summary>
    Private Shared Sub RunBatch(ByVal body As Action)
        TestHost.Run(Sub()
                         Thrown.Clear()
                         Dim onThread As Threading.ThreadExceptionEventHandler = Sub(o, ev) Thrown.Add(ev.Exception)
                         AddHandler Application.ThreadException, onThread
                         Dim filespec As String = SharedState.strFilespec
                         Try
                             SharedState.MessagePanel.Visible = False
                             SharedState.MessagePanel.Dispose()
                             body()
                         Finally
                             SharedState.strFilespec = filespec
                             RemoveHandler Application.ThreadException, onThread
                         End Try
                     End Sub)
    End Sub

    ''' <summary>
    ''' The next modal form is handed to driver; a form that driver leaves open is force-closed, so
    ''' a screen that refuses to close cannot hang the run. Returns whether it was left open.
    ''' </summary>
    Private Shared Function Drive(Of T As Form)(ByVal driver As Action(Of T)) As Func(Of Boolean)
        Dim leftOpen As Boolean = False
        ' The driver runs from the form's own message loop, not inside the host's timer tick, so
        ' the boxes it opens in turn are answered too.
        TestHost.Answer(Sub(f) f.BeginInvoke(New Action(Sub()
                                                            Try
                                                                driver(CType(f, T))
                                                            Catch ex As Exception
                                                                Thrown.Add(ex)
                                                            End Try
                                                            If Not f.IsDisposed AndAlso f.Visible Then
                                                                leftOpen = True
                                                                ForceClose(f)
                                                            End If
                                                        End Sub)))
        Return Function() leftOpen
    End Function

    ''' <summary>
    ''' Ends a screen whose Closing handler refuses to close: the handler is taken off and the
    ''' screen closed, after the test has read what it needs.
    ''' </summary>
    Private Shared Sub ForceClose(ByVal f As Form)
        Dim key = GetType(Form).GetField("ClosingEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim events = CType(GetType(System.ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), System.ComponentModel.EventHandlerList)
        events.RemoveHandler(key, events(key))
        f.Close()
    End Sub

    ''' <summary>
    ''' Runs action and stops the window thread when action has not returned within the given
    ''' time: with the placeholder decoder several screens never return from a text change
    ''' (NormalizeTextInput changes the text again for ever, see the report). The stop lands in the
    ''' screen's own code and reaches ThreadException (Thrown); the screen is left to the Drive
    ''' queued for it. Returns whether it had to stop.
    ''' </summary>
    Private Shared Function Stopped(ByVal seconds As Double, ByVal action As Action) As Boolean
        Dim ui = Threading.Thread.CurrentThread
        Dim gate As New Object
        Dim finished As Boolean = False
        Dim aborted As Boolean = False
        Dim watchdog As New Threading.Timer(Sub(o)
                                                SyncLock gate
                                                    If Not finished Then
                                                        aborted = True
                                                        ui.Abort()
                                                    End If
                                                End SyncLock
                                            End Sub, Nothing, CInt(seconds * 1000), Threading.Timeout.Infinite)
        Try
            action()
        Catch ex As Threading.ThreadAbortException
            Thrown.Add(ex)
            Threading.Thread.ResetAbort()
        End Try
        SyncLock gate
            finished = True
        End SyncLock
        watchdog.Dispose()
        ' A stop swallowed by the window code's own catch, or still waiting in native code, is
        ' cancelled here so it cannot land in a later step.
        If aborted Then
            Try
                TestHost.Pump(300)
                If (Threading.Thread.CurrentThread.ThreadState And Threading.ThreadState.AbortRequested) <> 0 Then Threading.Thread.ResetAbort()
            Catch ex As Threading.ThreadAbortException
                Threading.Thread.ResetAbort()
            End Try
        End If
        Return aborted
    End Function

    ''' <summary>
    ''' A project with one batch (no plan), in the data set. frm5 can show only a batch whose plan
    ''' is empty: for any other plan its status caption runs ValidateBatchInput, which stops on a
    ''' hidden text (CInt of the empty sub-section text).
    ''' </summary>
    Private Shared Function NewProjectWithBatch(ByRef batch As B2B6DataProjectSIKB1000Batch) As B2B6DataProject
        Dim proj As New B2B6DataProject
        proj.ID = 1
        proj.ProjectNumber = "P-1"
        SharedState.myB2B6Data.AddProject(proj, False)
        batch = New B2B6DataProjectSIKB1000Batch
        batch.ID = 1
        batch.BatchName = "Partij Noord"
        proj.AddSIKB1000Batch(batch, False)
        Return proj
    End Function

    ''' <summary>
    ''' frm5 opened as MainMenuForm's batch button opens it.
    ''' </summary>
    Private Shared Function OpenBatchScreen(ByVal proj As B2B6DataProject) As frm5
        Dim f As New frm5
        f.curProject = proj
        f.Show()
        TestHost.Pump(100)
        Return f
    End Function

    ''' <summary>frm5's gate before a child screen: "plan changed" and "no start time" both answered Yes.</summary>
    Private Shared Sub PassMeasurementGate()
        TestHost.AnswerPanel(6)
        TestHost.AnswerPanel(6)
    End Sub

#End Region

#Region "Issue 11: batches, links, plan, signatures, tools, frm5's buttons"

    ''' <summary>
    ''' Job 11.1: a project without batches gets "Partijkeuring1"; New adds "Partijkeuring2" and
    ''' shows it; its name is edited; Delete (answered Yes) removes the shown batch. The start time
    ''' label shows "-" (no time) until Now shows the time; the time is not stored
    ''' (ParseCompactDate reads it back only for a hidden format). Closing the screen stops in the
    ''' unchanged-batch cleanup (IsRecordLocked).
    ''' </summary>
    <Fact>
    Public Sub BatchesNewRenameDeleteAndTimes()
        RunBatch(Sub()
                     Dim proj As New B2B6DataProject
                     proj.ID = 1
                     SharedState.myB2B6Data.AddProject(proj, False)
                     Dim f = OpenBatchScreen(proj)
                     Assert.Equal("Partijkeuring1", proj.SIKB1000Batches.Single().BatchName)
                     Assert.Equal("-", f.StartTimeLabel.Text)

                     f.NewInspectionItem.PerformClick()
                     Assert.Equal({"Partijkeuring1", "Partijkeuring2"}, proj.SIKB1000Batches.Select(Function(b) b.BatchName).ToArray())
                     Assert.Equal("Partijkeuring2", f.NameTextBox.Text)

                     f.NameTextBox.Text = "Partij Zuid"
                     f.InspectionIdComboBox.SelectedIndex = 0
                     Assert.Equal("Partij Zuid", proj.SIKB1000Batches(1).BatchName)
                     Assert.Equal("Partijkeuring1", f.NameTextBox.Text)

                     f.NowStartTimeButton.PerformClick()
                     Assert.StartsWith(Now.ToString("dd-MM-yy"), f.StartTimeLabel.Text)
                     Assert.Null(proj.SIKB1000Batches(0).Form)

                     TestHost.Answer(DialogResult.OK)
                     TestHost.AnswerPanel(6)
                     f.DeleteInspectionItem.PerformClick()
                     Assert.Equal({"Partij Zuid"}, proj.SIKB1000Batches.Select(Function(b) b.BatchName).ToArray())
                     Assert.Single(TestHost.Panels)
                     Assert.Empty(Thrown)

                     ' Closing stops in IsRecordLocked: DateDiff gets its interval as a hidden text.
                     f.Close()
                     Assert.True(f.Visible)
                     Assert.Contains(Thrown, Function(x) TypeOf x Is ArgumentException AndAlso x.StackTrace.Contains("IsRecordLocked"))
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 11.2: each link item of frm5 opens MeasureItemsForm with its kind; it lists the
    ''' project's items of that kind and links the ticked one to the batch.
    ''' </summary>
    <Theory>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    <InlineData(4)>
    Public Sub LinkProjectItemsToBatch(ByVal kind As Integer)
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     Dim item As MenuItem = Nothing
                     Dim f = OpenBatchScreen(proj)
                     Select Case kind
                         Case 1
                             proj.AddSIKB2000Drilling(New B2B6DataProjectSIKB2000Drilling With {.ID = 1, .DrillingName = "B1"}, False)
                             proj.AddSIKB2000Drilling(New B2B6DataProjectSIKB2000Drilling With {.ID = 2, .DrillingName = "B2"}, False)
                             item = f.LinkDrillingLogsItem
                         Case 2
                             proj.AddLevelList(New B2B6DataProjectLevelList With {.ID = 1, .LevelListName = "B1"}, False)
                             proj.AddLevelList(New B2B6DataProjectLevelList With {.ID = 2, .LevelListName = "B2"}, False)
                             item = f.LinkLevelingItem
                         Case 3
                             proj.AddGroundworkVolumeMeasurement(New B2B6DataProjectGroundworkVolumeMeasurement With {.ID = 1, .VolumeName = "B1"}, False)
                             proj.AddGroundworkVolumeMeasurement(New B2B6DataProjectGroundworkVolumeMeasurement With {.ID = 2, .VolumeName = "B2"}, False)
                             item = f.LinkVolumeMeasuresItem
                         Case 4
                             proj.AddGpsSeriesMeasurement(New B2B6DataProjectGPSSeriesMeasurement With {.ID = 1, .GPSSeriesMeasurementName = "B1"}, False)
                             proj.AddGpsSeriesMeasurement(New B2B6DataProjectGPSSeriesMeasurement With {.ID = 2, .GPSSeriesMeasurementName = "B2"}, False)
                             item = f.LinkGpsSeriesItem
                     End Select
                     Dim listed As String() = Nothing
                     Drive(Of MeasureItemsForm)(Sub(m)
                                                    listed = m.ItemsListBox.Items.Cast(Of String).ToArray()
                                                    m.ItemsListBox.SetItemChecked(1, True)
                                                    m.OkMenuItem.PerformClick()
                                                End Sub)
                     item.PerformClick()
                     Assert.Equal({"B1", "B2"}, listed)
                     Dim form = batch.Form
                     Dim linked As String = Nothing
                     Select Case kind
                         Case 1 : linked = form.BatchDrillings.Single().SIKB2000DrillingID
                         Case 2 : linked = form.BatchLevelLists.Single().LevelListID
                         Case 3 : linked = form.BatchVolumeMeasurements.Single().GroundworkVolumeMeasurementID
                         Case 4 : linked = form.BatchGpsSeriesMeasurements.Single().GpsSeriesMeasurementID
                     End Select
                     Assert.Equal("2", linked)
                     Assert.Empty(Thrown)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 11.5 (tools): frm5's tools button, behind its gate, opens BatchToolsForm; the tools
    ''' typed there are stored in the batch's form.
    ''' </summary>
    <Fact>
    Public Sub ToolsAreStoredInTheBatch()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Drive(Of BatchToolsForm)(Sub(t)
                                                  t.ManualToolTextBox.Text = "Schep"
                                                  t.MechanicalToolTextBox.Text = "Graafmachine"
                                                  t.MechanicalToolDiameterTextBox.Text = "60"
                                                  t.OkMenuItem.PerformClick()
                                              End Sub)
                     f.ToolsActivitiesButton.PerformClick()
                     Assert.Equal("Schep", batch.Form.Tools.ManualTool)
                     Assert.Equal("Graafmachine", batch.Form.Tools.MechanicalTool)
                     Assert.Equal("60", batch.Form.Tools.MechanicalToolDiameter)
                     Assert.Equal(2, TestHost.Panels.Count)
                     Assert.Empty(Thrown)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 11.6 (save): frm5's save item writes the screen into the batch and calls MainForm2's
    ''' save; FileSave then refuses, because GetParentPath splits the path on a hidden separator
    ''' (the message names its placeholder instead of the folder).
    ''' </summary>
    <Fact>
    Public Sub SaveFileFromBatchScreen()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     SharedState.strFilespec = Path.Combine(TestHost.Folder, "data.xml")
                     Dim f = OpenBatchScreen(proj)
                     f.NameTextBox.Text = "Partij Oost"
                     TestHost.Answer(DialogResult.OK)
                     f.SaveFileItem.PerformClick()
                     Assert.Equal("Partij Oost", batch.BatchName)
                     Assert.Contains(TestHost.Dialogs, Function(d) d.Contains("strfout8" & [Shared].StringDecoder2.DecodeString(490695368)))
                     Assert.False(File.Exists(SharedState.strFilespec))
                     Assert.Empty(Thrown)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 11.1 (times): frm5 opens with "-" (no time) in both labels; the start time set in the
    ''' time dialog (frm501, which gets the batch) and the end time stamped with Now are shown on
    ''' the labels, and the save checks pass. The times are not stored: ParseCompactDate reads the
    ''' labels back only for a hidden format.
    ''' </summary>
    <Fact>
    Public Sub TimeDialogAndNowButtonShowTheTimesOnTheLabels()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     Dim f = OpenBatchScreen(proj)
                     Assert.Equal({"-", "-"}, {f.StartTimeLabel.Text, f.EndTimeLabel.Text})
                     Dim shownName As String = Nothing
                     Drive(Of frm501)(Sub(t)
                                          shownName = t.BatchNameLabel.Text
                                          t.StartTimePicker.Checked = True
                                          t.StartTimePicker.Value = New Date(2024, 3, 5, 9, 7, 0)
                                          t.OkMenuItem.PerformClick()
                                      End Sub)
                     f.ChangeStartEndTimeItem.PerformClick()
                     f.NowEndTimeButton.PerformClick()
                     Assert.Equal("Partij Noord", shownName)
                     Assert.StartsWith("05-03-24 09:07", f.StartTimeLabel.Text)
                     Assert.StartsWith(Now.ToString("dd-MM-yy"), f.EndTimeLabel.Text)
                     Assert.Empty(Thrown)
                     Assert.Null(batch.Form)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 11.3: frm5's plan button opens BatchPlanForm on the batch. Its load fills the tab
    ''' boxes after their TextChanged handlers are attached, and NormalizeTextInput then changes
    ''' the text again for ever (StripLineBreaks starts from a hidden empty text): the load never
    ''' returns and the plan is left as it was.
    ''' </summary>
    <Fact>
    Public Sub SamplingPlanLoadStopsInTheTextNormaliser()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     ' A data file with an extra lab, loaded as MainForm2 loads it.
                     SharedState.myB2B6Data.AdditionalLabs = {"Lab Oost"}
                     DrillingHelpers.LoadAdditionalLabs()
                     Dim f = OpenBatchScreen(proj)
                     Drive(Of Form)(Sub(p) p.Close())
                     Assert.True(Stopped(5, Sub() f.EditSampleNameButton.PerformClick()))
                     Dim trace = String.Join(vbLf, Thrown.Select(Function(x) x.ToString()))
                     Assert.Contains("BatchPlanForm.OnTextBoxChanged", trace)
                     Assert.Contains("DrillingHelpers.NormalizeTextInput", trace)
                     Assert.Null(batch.Plan)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Jobs 11.4 and 11.5: frm5's sign button opens BatchSignatureForm on an unsigned batch; the
    ''' project leader and the sample taker each sign on the pad (frmS1), the signatures are
    ''' stored as PNG, shown again, and kept with the sign dates when the screen closes; reopened,
    ''' the project leader's signature is removed.
    ''' </summary>
    <Fact>
    Public Sub ProjectLeaderAndSampleTakerSignTheBatchForm()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     proj.ProjectLeader = "J. de Vries"
                     Dim f = OpenBatchScreen(proj)
                     Dim shownAgain As Image = Nothing
                     Dim signButtonShown As Boolean
                     Dim draw As Action(Of frmS1) = Sub(pad)
                                                        Dim mouse = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                        mouse.Invoke(pad.PictureBox1, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)})
                                                        GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pad.PictureBox1, New Object() {New MouseEventArgs(MouseButtons.Left, 0, 80, 60, 0)})
                                                        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pad.PictureBox1, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 80, 60, 0)})
                                                        pad.Close()
                                                    End Sub
                     PassMeasurementGate()
                     Drive(Of BatchSignatureForm)(Sub(s)
                                                      Drive(Of frmS1)(draw)
                                                      s.ProjectLeaderDateCoverButton.PerformClick()
                                                      Drive(Of frmS1)(draw)
                                                      s.SampleTakerDateCoverButton.PerformClick()
                                                      signButtonShown = s.ProjectLeaderSignButton.Visible AndAlso s.SampleTakerSignButton.Visible AndAlso Not s.SampleTakerDateCoverButton.Visible
                                                      Drive(Of frmS1)(Sub(pad)
                                                                          shownAgain = pad.PictureBox1.Image
                                                                          pad.Close()
                                                                      End Sub)
                                                      s.ProjectLeaderSignButton.PerformClick()
                                                      s.Close()
                                                  End Sub)
                     f.ReadyToSignButton.PerformClick()
                     Assert.Empty(Thrown)
                     Assert.True(signButtonShown)
                     Assert.NotNull(shownAgain)
                     For Each signature In {batch.Form.SignatureProjectLeader, batch.Form.SignatureSampleTaker1}
                         Assert.Equal({&H89, &H50, &H4E, &H47}, Convert.FromBase64String(signature).Take(4).Select(Function(b) CInt(b)).ToArray())
                     Next
                     Assert.Equal({DrillingHelpers.FormatDateOnly(Today), DrillingHelpers.FormatDateOnly(Today)}, {batch.Form.SignDateProjectLeader, batch.Form.SignDateSampleTaker1})

                     PassMeasurementGate()
                     Drive(Of BatchSignatureForm)(Sub(s)
                                                      s.RemoveProjectLeaderSignMenuItem.PerformClick()
                                                      s.Close()
                                                  End Sub)
                     f.ReadyToSignButton.PerformClick()
                     Assert.Equal("", batch.Form.SignatureProjectLeader)
                     Assert.Equal("Niet ingevuld", batch.Form.SignDateProjectLeader)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 11.6: each of frm5's buttons, behind its gate, opens its screen on the shown batch (the
    ''' plan and sieve screens, which never finish their load, have tests of their own).
    ''' </summary>
    <Theory>
    <InlineData("MeasureCompartmentsButton", "SmartFieldForm5")>
    <InlineData("FieldDefinitionButton", "BatchDefinitionForm")>
    <InlineData("AdditivesButton", "SmartFieldForm6")>
    <InlineData("SampleListButton", "SampleEntryForm3")>
    <InlineData("PositionMeasuresButton", "BatchMeasurementForm")>
    <InlineData("ToolsActivitiesButton", "BatchToolsForm")>
    <InlineData("ReadyToSignButton", "BatchSignatureForm")>
    Public Sub BatchScreenButtonsOpenTheirScreens(ByVal buttonName As String, ByVal screenName As String)
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim opened As Form = Nothing
                     Drive(Of Form)(Sub(s) opened = s)
                     Dim button = CType(GetType(frm5).GetProperty(buttonName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(f), Button)
                     button.PerformClick()
                     Assert.NotNull(opened)
                     Assert.Equal(screenName, opened.GetType().Name)
                     Assert.Same(batch, opened.GetType().GetField("curPartijkeuring").GetValue(opened))
                 End Sub)
    End Sub

#End Region

#Region "Issue 12: definition and admixtures"

    ''' <summary>
    ''' Job 12.1: frm5's definition button opens BatchDefinitionForm on the batch (its security
    ''' levels include the project's); closing writes the definition into the batch's own form
    ''' data, which keeps its samples. The load stops in FillComboBoxes: a material the batch does
    ''' not have is looked up as a hidden empty text, not found, and added as Nothing.
    ''' </summary>
    <Fact>
    Public Sub DefinitionIsStoredInTheBatchFormAndKeepsItsSamples()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     proj.SecurityLevel = "Klasse 1"
                     Dim form As New B2B6DataProjectSIKB1000BatchForm
                     form.AddSample(New B2B6DataProjectSIKB1000BatchFormSample With {.ID = 1, .SampleName = "M1"}, False)
                     batch.Form = form
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim levels As String() = Nothing
                     Dim open = Drive(Of BatchDefinitionForm)(Sub(d)
                                                                  levels = d.InspectorComboBox.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray()
                                                                  d.Close()
                                                              End Sub)
                     f.FieldDefinitionButton.PerformClick()
                     Assert.Contains("Klasse 1", levels)
                     Assert.Contains(Thrown, Function(x) TypeOf x Is ArgumentNullException AndAlso x.StackTrace.Contains("BatchDefinitionForm.FillComboBoxes"))
                     Assert.False(open())
                     Assert.Same(form, batch.Form)
                     Assert.Equal("M1", batch.Form.Samples.Single().SampleName)
                     Assert.NotNull(batch.Form.Definition)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 12.2: frm5's admixtures button opens SmartFieldForm6 on the batch. Closing is refused
    ''' while ValidateInputs finds two admixture boxes with the same text, which all five hold
    ''' with the placeholder decoder, so nothing is stored. The grab verification button stays
    ''' hidden (its protocol codes are hidden texts) and the "not applicable" label shows.
    ''' </summary>
    <Fact>
    Public Sub AdmixturesScreenRefusesToCloseOnPlaceholderTexts()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim shownName As String = Nothing
                     Dim grabButton, notApplicable As Boolean
                     Dim open = Drive(Of SmartFieldForm6)(Sub(s)
                                                              shownName = s.GetEleventhLabel.Text
                                                              grabButton = s.GetThirdButton.Visible
                                                              notApplicable = s.ThirdLabel.Visible
                                                              s.Close()
                                                          End Sub)
                     f.AdditivesButton.PerformClick()
                     Assert.Equal("Partij Noord", shownName)
                     Assert.False(grabButton)
                     Assert.True(notApplicable)
                     Assert.True(open())
                     Assert.True(batch.Form Is Nothing OrElse batch.Form.MixedInAdditions Is Nothing)
                 End Sub)
    End Sub

    ''' <summary>
    ''' The admixtures screen shows the complement of the stored dry-material level: a stored "0"
    ''' shows as 100 (a blank box would be saved back as 100 minus nothing, "100").
    ''' </summary>
    <Fact>
    Public Sub AdmixturesScreenShowsAStoredDryLevelOfZeroAs100()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     Dim form As New B2B6DataProjectSIKB1000BatchForm
                     form.AsbestosInformation = New B2B6DataProjectSIKB1000BatchFormAsbestosInformation With {.LevelDryMaterial = "0"}
                     batch.Form = form
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim shown As String = Nothing
                     Drive(Of SmartFieldForm6)(Sub(s)
                                                   shown = s.ThirdTextBox.Text
                                                   s.Close()
                                               End Sub)
                     f.AdditivesButton.PerformClick()
                     Assert.Equal("100", shown)
                 End Sub)
    End Sub

    ''' <summary>
    ''' The admixtures screen (SmartFieldForm6) after the smell box has left the shared SIP flag
    ''' set: the keyboard it opens stays open.
    ''' </summary>
    <Fact>
    Public Sub AdmixturesKeyboardStaysOpenAfterTheSmellBox()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     TestHost.TapTheSmellBox()
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim keyboard As Boolean
                     Drive(Of SmartFieldForm6)(Sub(s)
                                                   s.GetInputPanel.Enabled = True
                                                   keyboard = My.Forms.MainForm.SIP.Enabled
                                                   s.Close()
                                               End Sub)
                     f.AdditivesButton.PerformClick()
                     Assert.True(keyboard)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 12.3: the definition's Next stores the definition and opens the admixtures screen on
    ''' the batch; its save item goes to MainForm2's save, which FileSave refuses (hidden path
    ''' separator).
    ''' </summary>
    <Fact>
    Public Sub DefinitionNextOpensAdmixturesAndSaveCallsTheMainSave()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     proj.SecurityLevel = "Klasse 1"
                     SharedState.strFilespec = Path.Combine(TestHost.Folder, "data.xml")
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim admixturesBatch As Object = Nothing
                     Drive(Of BatchDefinitionForm)(Sub(d)
                                                       TestHost.Answer(DialogResult.OK)
                                                       d.SaveMenuItem.PerformClick()
                                                       Drive(Of SmartFieldForm6)(Sub(s) admixturesBatch = s.curPartijkeuring)
                                                       d.NextMenuItem.PerformClick()
                                                   End Sub)
                     f.FieldDefinitionButton.PerformClick()
                     Assert.Same(batch, admixturesBatch)
                     Assert.NotNull(batch.Form.Definition)
                     Assert.Contains(TestHost.Dialogs, Function(d) d.Contains("strfout8"))
                 End Sub)
    End Sub

#End Region

#Region "Issue 13: sieve test, compartments, grab verification, samples, measurements"

    ''' <summary>
    ''' Job 13.1: frm5's sieve button opens SieveTestForm; its load fills the grab count box after
    ''' the box's TextChanged handler is attached, and NormalizeTextInput then changes the text for
    ''' ever (hidden empty prefix): the load never returns and no sieve test is stored.
    ''' </summary>
    <Fact>
    Public Sub SieveTestLoadStopsInTheTextNormaliser()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Drive(Of Form)(Sub(p) p.Close())
                     Assert.True(Stopped(5, Sub() f.BoringSieveButton.PerformClick()))
                     Dim trace = String.Join(vbLf, Thrown.Select(Function(x) x.ToString()))
                     Assert.Contains("SieveTestForm.OnFieldTextChanged", trace)
                     Assert.Contains("DrillingHelpers.NormalizeTextInput", trace)
                     Assert.True(batch.Form Is Nothing OrElse batch.Form.SieveTest Is Nothing)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 13.2: frm5's compartments button opens SmartFieldForm5 on the batch; closing is refused
    ''' with a message under the placeholder texts, and no sub-sections are stored.
    ''' </summary>
    <Fact>
    Public Sub CompartmentsScreenShowsTheBatchAndRefusesToClose()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim shownName As String = Nothing
                     Dim open = Drive(Of SmartFieldForm5)(Sub(s)
                                                              shownName = s.FieldLabel03.Text
                                                              TestHost.Answer(DialogResult.OK)
                                                              s.Close()
                                                          End Sub)
                     f.MeasureCompartmentsButton.PerformClick()
                     Assert.Equal("Partij Noord", shownName)
                     Assert.True(open())
                     Assert.True(batch.Form Is Nothing OrElse batch.Form.BatchSubSections Is Nothing)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 13.3: the grab verification opened as the admixtures screen's button opens it (with the
    ''' batch, modal). Its load stops at the derived labels (UpdateBatchLabels: CInt of the empty
    ''' sub-section text) before the batch's ID and name are shown; nothing is marked verified.
    ''' </summary>
    <Fact>
    Public Sub GrabVerificationLoadStopsAtTheDerivedLabels()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     Dim shown As String = Nothing
                     Drive(Of BatchInspectionForm)(Sub(g)
                                                       shown = g.BatchIdLabel.Text & " " & g.NameLabel.Text
                                                       g.CancelMenuItem.PerformClick()
                                                   End Sub)
                     Using g As New BatchInspectionForm
                         g.curPartijkeuring = batch
                         g.ShowDialog()
                     End Using
                     Assert.Contains(Thrown, Function(x) TypeOf x Is InvalidCastException AndAlso x.StackTrace.Contains("UpdateBatchLabels"))
                     Assert.NotEqual("1 Partij Noord", shown)
                     Assert.True(batch.Form Is Nothing OrElse batch.Form.GrabbingVerificationPerformed Is Nothing)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 13.4: frm5's sample list opens SampleEntryForm3. The barcodes button is refused with a
    ''' message (the unchanged-field check compares with hidden empty texts), and Add stores the
    ''' sample in the batch and then stops when it resets the size box (NormalizeTextInput).
    ''' </summary>
    <Fact>
    Public Sub BatchSampleIsAddedThenTheSizeResetStops()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim addStopped As Boolean
                     Drive(Of SampleEntryForm3)(Sub(s)
                                                    TestHost.Answer(DialogResult.OK)
                                                    s.BarcodesButton.PerformClick()
                                                    s.SampleNameTextBox.Text = "Mengmonster 1"
                                                    addStopped = Stopped(5, Sub() s.AddButton.PerformClick())
                                                End Sub)
                     f.SampleListButton.PerformClick()
                     Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(x) TypeOf x Is LabTransferForm2)
                     Assert.True(addStopped)
                     Assert.Equal("Mengmonster 1", batch.Form.Samples.Single().SampleName)
                     Assert.Contains("DrillingHelpers.NormalizeTextInput", String.Join(vbLf, Thrown.Select(Function(x) x.ToString())))
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 13.4 (barcodes to a lab): LabTransferForm2 opened as the sample list's barcode button
    ''' opens it lists the batch's samples; moving a sample down stops in ParseLabCode, which reads
    ''' the sample number behind a hidden empty prefix, so the order stays as it was.
    ''' </summary>
    <Fact>
    Public Sub LabTransferListsSamplesAndMoveStopsOnTheLabCode()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     Dim form As New B2B6DataProjectSIKB1000BatchForm
                     form.AddSample(New B2B6DataProjectSIKB1000BatchFormSample With {.ID = 1, .SampleName = "M1"}, False)
                     form.AddSample(New B2B6DataProjectSIKB1000BatchFormSample With {.ID = 2, .SampleName = "M2"}, False)
                     batch.Form = form
                     Dim listed As String() = Nothing
                     Drive(Of LabTransferForm2)(Sub(l)
                                                    listed = l.MonsterListBox.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray()
                                                    l.MonsterListBox.SelectedIndex = 0
                                                    l.MoveSampleDownMenuItem.PerformClick()
                                                    l.Close()
                                                End Sub)
                     Using l As New LabTransferForm2
                         l.curProject = proj
                         l.curPartijkeuring = batch
                         l.ShowDialog()
                     End Using
                     Assert.Equal({"1 M1", "2 M2"}, listed)
                     Assert.Contains(Thrown, Function(x) TypeOf x Is InvalidCastException AndAlso x.StackTrace.Contains("ParseLabCode"))
                     Assert.Equal({"M1", "M2"}, batch.Form.Samples.Select(Function(x) x.SampleName).ToArray())
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 13.5: frm5's measurements button opens BatchMeasurementForm. New creates a project
    ''' level list named after the batch (telling that a height reference point is added), links
    ''' it and opens it in MainForm3; Delete (answered
    ''' Yes) removes the link and the list, which only this batch used; an existing list is linked
    ''' through MeasureItemsForm; Next opens the batch's tools.
    ''' </summary>
    <Fact>
    Public Sub MeasurementsNewDeleteAndLinkLevelList()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     proj.AddLevelList(New B2B6DataProjectLevelList With {.ID = 1, .LevelListName = "W1"}, False)
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim created As String = Nothing
                     Dim editorBatch As Object = Nothing
                     Dim afterDelete As Integer = -1
                     Dim toolsBatch As Object = Nothing
                     Drive(Of BatchMeasurementForm)(Sub(m)
                                                        ' No height reference point yet: EnsureLevelList says so and adds one.
                                                        TestHost.Answer(DialogResult.OK)
                                                        Drive(Of MainForm3)(Sub(e) editorBatch = e.curPartijkeuring)
                                                        m.NewLevelListButton.PerformClick()
                                                        Dim link = batch.Form.BatchLevelLists.Single()
                                                        created = proj.LevelLists.Single(Function(l) CStr(l.ID) = link.LevelListID).LevelListName
                                                        TestHost.AnswerPanel(6)
                                                        m.DeleteLevelListMenuItem.PerformClick()
                                                        afterDelete = If(proj.LevelLists Is Nothing, 0, proj.LevelLists.Length)
                                                        Drive(Of MeasureItemsForm)(Sub(l)
                                                                                       l.ItemsListBox.SetItemChecked(0, True)
                                                                                       l.OkMenuItem.PerformClick()
                                                                                   End Sub)
                                                        m.LinkLevelListsMenuItem.PerformClick()
                                                        Drive(Of BatchToolsForm)(Sub(t)
                                                                                     toolsBatch = t.curPartijkeuring
                                                                                     t.OkMenuItem.PerformClick()
                                                                                 End Sub)
                                                        m.NextMenuItem.PerformClick()
                                                    End Sub)
                     f.PositionMeasuresButton.PerformClick()
                     Assert.StartsWith("Partij Noord" & [Shared].StringDecoder3.DecodeString(490695652) & "1", created)
                     Assert.Same(batch, editorBatch)
                     Assert.Equal(1, afterDelete)
                     Assert.Equal("1", batch.Form.BatchLevelLists.Single().LevelListID)
                     Assert.Same(batch, toolsBatch)
                 End Sub)
    End Sub

    ''' <summary>
    ''' The groundwater readings' smell box (EntryForm2) leaves the shared SIP flag set when it
    ''' gets focus. The keyboard opened afterwards on the measurements screen then stays open: its
    ''' handler lays the screen out for it and does not close it again in the same call.
    ''' </summary>
    <Fact>
    Public Sub MeasurementsKeyboardStaysOpenAfterTheSmellBox()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     TestHost.TapTheSmellBox()
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim keyboard As Boolean = False
                     Drive(Of BatchMeasurementForm)(Sub(m)
                                                        m.LocalSipPanel.Enabled = True
                                                        keyboard = My.Forms.MainForm.SIP.Enabled
                                                        m.Close()
                                                    End Sub)
                     f.PositionMeasuresButton.PerformClick()
                     Assert.True(keyboard)
                 End Sub)
    End Sub

    ''' <summary>
    ''' The batch screen (frm5) after the groundwater readings' smell box has left the shared SIP
    ''' flag set: the keyboard it opens stays open.
    ''' </summary>
    <Fact>
    Public Sub BatchScreenKeyboardStaysOpenAfterTheSmellBox()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     TestHost.TapTheSmellBox()
                     Dim f = OpenBatchScreen(proj)
                     f.LocalSipPanel.Enabled = True
                     Assert.True(My.Forms.MainForm.SIP.Enabled)
                 End Sub)
    End Sub

    ''' <summary>
    ''' The compartments screen (SmartFieldForm5) after the smell box has left the shared SIP flag
    ''' set: the keyboard it opens stays open.
    ''' </summary>
    <Fact>
    Public Sub CompartmentsKeyboardStaysOpenAfterTheSmellBox()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     TestHost.TapTheSmellBox()
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim keyboard As Boolean = False
                     Drive(Of SmartFieldForm5)(Sub(s)
                                                   s.InputPanel1.Enabled = True
                                                   keyboard = My.Forms.MainForm.SIP.Enabled
                                                   TestHost.Answer(DialogResult.OK)
                                                   s.Close()
                                               End Sub)
                     f.MeasureCompartmentsButton.PerformClick()
                     Assert.True(keyboard)
                 End Sub)
    End Sub

    ''' <summary>
    ''' The sample list (SampleEntryForm3) after the smell box has left the shared SIP flag set: the
    ''' keyboard it opens stays open.
    ''' </summary>
    <Fact>
    Public Sub SampleListKeyboardStaysOpenAfterTheSmellBox()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     TestHost.TapTheSmellBox()
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Dim keyboard As Boolean = False
                     Drive(Of SampleEntryForm3)(Sub(s)
                                                    s.LocalInputPanel.Enabled = True
                                                    keyboard = My.Forms.MainForm.SIP.Enabled
                                                    s.Close()
                                                End Sub)
                     f.SampleListButton.PerformClick()
                     Assert.True(keyboard)
                 End Sub)
    End Sub

    ''' <summary>
    ''' The lab transfer (LabTransferForm2) after the smell box has left the shared SIP flag set:
    ''' the keyboard it opens stays open.
    ''' </summary>
    <Fact>
    Public Sub LabTransferKeyboardStaysOpenAfterTheSmellBox()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     TestHost.TapTheSmellBox()
                     Dim keyboard As Boolean = False
                     Drive(Of LabTransferForm2)(Sub(l)
                                                    l.LocalSip.Enabled = True
                                                    keyboard = My.Forms.MainForm.SIP.Enabled
                                                    l.Close()
                                                End Sub)
                     Using l As New LabTransferForm2
                         l.curProject = proj
                         l.curPartijkeuring = batch
                         l.ShowDialog()
                     End Using
                     Assert.True(keyboard)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Job 13.6: the measurements screen's save item calls MainForm2's save, which FileSave
    ''' refuses (hidden path separator).
    ''' </summary>
    <Fact>
    Public Sub SaveFileFromMeasurementsScreen()
        RunBatch(Sub()
                     Dim batch As B2B6DataProjectSIKB1000Batch = Nothing
                     Dim proj = NewProjectWithBatch(batch)
                     SharedState.strFilespec = Path.Combine(TestHost.Folder, "data.xml")
                     Dim f = OpenBatchScreen(proj)
                     PassMeasurementGate()
                     Drive(Of BatchMeasurementForm)(Sub(m)
                                                        TestHost.Answer(DialogResult.OK)
                                                        m.SaveFileMenuItem.PerformClick()
                                                        m.Close()
                                                    End Sub)
                     f.PositionMeasuresButton.PerformClick()
                     Assert.Contains(TestHost.Dialogs, Function(d) d.Contains("strfout8"))
                     Assert.False(File.Exists(SharedState.strFilespec))
                 End Sub)
    End Sub

#End Region

End Class

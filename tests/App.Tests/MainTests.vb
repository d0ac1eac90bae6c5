' Tests drive the program's start, its work screen, the tool menu and the helpers these rest on:
' file and text encryption, arrow-key focus moves, and the file save form's checks. Most tests run
' inside RunBehindChecks, which collects exceptions raised by a screen's Load in Raised and hides
' and disposes the shared message panel before calling the body. ShowWorkScreen shows the default
' MainForm2 instance, pumps messages so its Load runs, and then calls ResetToNewData. CallMember
' invokes non-public members by reflection and rethrows the member's own exception, so tests can
' assert on its type and stack trace. Message boxes, panels and screens are answered with
' TestHost.Answer and TestHost.AnswerPanel before the action that shows them, in the order the
' test expects them to appear. SharedState carries over between the steps of a test, so the order
' of the setup lines matters.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports [Shared]
Imports EvraNo

''' <summary>
''' The start, the work screen (MainForm2), the tool menu and the rules they rest on. The work
''' screen stands behind CheckExpiry, which stops its Load (the hidden DateDiff interval); its jobs
''' are driven on the screen MainForm shows, through its own menu items, buttons and key handler.
''' </summary>
Public Class MainTests

    ''' <summary>Exceptions a screen's Load raised; the runtime hands them to Application.ThreadException.</summary>
    Private Shared ReadOnly Raised As New List(Of Exception)

    ''' <summary>
    ''' Runs the body on the test host's window thread in the state Start leaves before the start
    ''' screen: the shared message panel hidden and disposed.
    ''' </summary>
    Friend Shared Sub RunBehindChecks(ByVal body As Action)
        ' Raised is cleared first so that Assert.Single(Raised) counts only this test's
        ' exceptions. The handler is held in a local because RemoveHandler only matches the same
        ' delegate instance; a second lambda written in Finally would not detach it.
        TestHost.Run(Sub()
                         Raised.Clear()
                         Dim keep As ThreadExceptionEventHandler = Sub(s, e) Raised.Add(e.Exception)
                         AddHandler Application.ThreadException, keep
                         Try
                             ' The panel is hidden before it is disposed, matching the state Start
                             ' leaves. Tests that need a panel answer go through
                             ' TestHost.AnswerPanel instead.
                             SharedState.MessagePanel.Visible = False
                             SharedState.MessagePanel.Dispose()
                             body()
                         Finally
                             ' This runs in Finally so the handler is detached even when the
                             ' body's asserts throw. Otherwise a later test's exceptions would
                             ' land in Raised.
                             RemoveHandler Application.ThreadException, keep
                         End Try
                     End Sub)
    End Sub

    ''' <summary>Calls a member of the program that its own handlers call, with its own exception.</summary>
    Private Shared Function CallMember(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Try
            ' The Instance, NonPublic and Public flags together let one call reach private
            ' handlers such as ResetToNewData and protected overrides such as OnKeyDown. If the
            ' name is not found, GetMethod returns Nothing and the call fails before any invoke.
            Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
        Catch ex As TargetInvocationException
            ' Reflection wraps the member's exception in TargetInvocationException.
            ' Capture(...).Throw() rethrows the inner exception with its original stack trace,
            ' which is what lets tests assert InvalidCastException and look for method names in
            ' StackTrace.
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            ' Not reached, because the line above always throws. It only closes the Catch path.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The work screen as MainForm's work cycle shows it (the default instance). Its Load stops at
    ''' CheckExpiry; what FormLoad does next for new data (ResetToNewData) is called after it.
    ''' </summary>
    Private Shared Function ShowWorkScreen() As MainForm2
        ' The default instance is the same object MainForm's work cycle shows, so what the tests
        ' see on it matches the real cycle. Pump(50) lets Load run and stop at CheckExpiry. Its
        ' exception goes to Application.ThreadException and ends up in Raised. ResetToNewData then
        ' supplies the data and current project that Load would have set up next.
        Dim f As MainForm2 = My.Forms.MainForm2
        f.Show()
        TestHost.Pump(50)
        CallMember(f, "ResetToNewData")
        Return f
    End Function

    Private Shared Sub Press(ByVal f As Form, ByVal key As Keys)
        ' OnKeyDown is called directly, so the form's own key handler runs without a real key
        ' message. Pump(20) lets the focus and tab changes settle before the caller reads Focused
        ' or SelectedIndex.
        CallMember(f, "OnKeyDown", New KeyEventArgs(key))
        TestHost.Pump(20)
    End Sub

    ' ---- Job 1: the start and the start screen's menu ----

    <Fact>
    Public Sub Start_StopsAtTheEnvironmentCheck()
        ' Plain TestHost.Run is used here, not RunBehindChecks, because Main does its own setup.
        ' The checks are that the failure comes from CheckEnvironment and that no form is left
        ' open.
        TestHost.Run(Sub()
                         ' ParseCodeToNumber cannot read a version through the hidden separators.
                         Dim ex = Assert.Throws(Of InvalidCastException)(Sub() EvraNo.Program.Main(New String() {}))
                         Assert.Contains("CheckEnvironment", ex.StackTrace)
                         ' Application.OpenForms is not a generic collection, so it is cast before
                         ' Assert.Empty can read it.
                         Assert.Empty(Application.OpenForms.Cast(Of Form))
                     End Sub)
    End Sub

    ''' <summary>
    ''' The about screen's labels are read inside the answer, before its OK button closes it, so the
    ''' values outlive the form.
    ''' </summary>
    <Fact>
    Public Sub StartScreen_AboutShowsVersionAndCopyright()
        RunBehindChecks(Sub()
                            Dim version As String = Nothing
                            Dim copyright As String = Nothing
                            TestHost.Answer(Sub(frm)
                                                Dim about = CType(frm, AboutForm)
                                                version = about.LblVersion.Text
                                                copyright = about.LblCopyright.Text
                                                about.CmdOK.PerformClick()
                                            End Sub)
                            My.Forms.MainForm.cmdAbout.PerformClick()
                            Assert.Equal(My.Resources.WelkomVersieText, version)
                            Assert.Equal(My.Resources.WelkomCopyrightText & Today.Year & My.Resources.WelkomRestrictedMsg, copyright)
                        End Sub)
    End Sub

    ' ---- Job 2: the work cycle ----

    <Fact>
    Public Sub WorkCycle_ShowsTheWorkScreenWhoseLoadStopsAtTheExpiryCheck()
        ' RunBehindChecks already hid the panel, and a sampler name is set at (1, 1), so the cycle
        ' has nothing to ask before it shows the work screen.
        RunBehindChecks(Sub()
                            ' Samplers were entered before, so the cycle asks nothing before the work screen.
                            SharedState.strMonsternemersArray(1, 1) = "Jansen"
                            Dim workScreen As MainForm2 = My.Forms.MainForm2
                            Dim shown As Form = Nothing
                            ' Close is posted with BeginInvoke so that the screen is fully shown
                            ' before the close runs. The answer records whichever form appears.
                            TestHost.Answer(Sub(frm)
                                                shown = frm
                                                frm.BeginInvoke(New Action(AddressOf frm.Close))
                                            End Sub)
                            My.Forms.MainForm.Show()
                            Assert.Same(workScreen, shown)
                            ' Exactly one exception may reach Raised, an ArgumentException thrown
                            ' inside CheckExpiry. That proves the screen's Load stopped there and
                            ' nothing else went wrong.
                            Dim stopped = Assert.Single(Raised)
                            Assert.IsType(Of ArgumentException)(stopped)
                            Assert.Contains("CheckExpiry", stopped.StackTrace)
                            ' The stopped Load leaves the screen disposed once the posted close
                            ' has run. Timer1 stays off, because enabling it comes later than the
                            ' point where Load stopped.
                            Assert.True(workScreen.IsDisposed)
                            Assert.False(workScreen.Timer1.Enabled)
                            Assert.Equal(0, TestHost.Unexpected)
                        End Sub)
    End Sub

    ''' <summary>
    ''' Issue 19: with no recovery pending (the last session closed) and no samplers entered yet,
    ''' the start screen's start tap, which its Load runs, asks on the message panel first; the
    ''' panel shows its buttons, and Yes opens the work screen.
    ''' </summary>
    <Fact>
    Public Sub WorkCycle_WithNoSamplersAsksOnThePanel_YesOpensTheWorkScreen()
        RunBehindChecks(Sub()
                            ' Clearing the recovery data means no restore is offered. With no
                            ' samplers entered either, the start goes straight to the panel
                            ' question.
                            DrillingHelpers.ClearRecoveryData()
                            Dim workScreen As MainForm2 = My.Forms.MainForm2
                            Dim shown As Form = Nothing
                            ' The value 6 is DialogResult.Yes, so the panel is answered Yes.
                            TestHost.AnswerPanel(6)
                            TestHost.Answer(Sub(frm)
                                                shown = frm
                                                frm.BeginInvoke(New Action(AddressOf frm.Close))
                                            End Sub)
                            My.Forms.MainForm.Show()
                            ' Only one panel text may appear, and it must be the no-samplers
                            ' question. The flag checked next shows that the Yes answer reached
                            ' the work screen.
                            Assert.Contains("No master data (monsternemers)", Assert.Single(TestHost.Panels))
                            Assert.Same(workScreen, shown)
                            Assert.True(workScreen.SetMonsternemersRequestByUser)
                            Assert.Equal(0, TestHost.Unexpected)
                        End Sub)
    End Sub

    ''' <summary>
    ''' Issue 25: the start question hands the panel its buttons text and the program's title in
    ''' the first commit's order: the title label holds the title, the third button shows, and
    ''' tapping it (Cancel) leaves the start screen open with no work screen shown.
    ''' </summary>
    <Fact>
    Public Sub WorkCycle_WithNoSamplersTheThirdButtonCancelsTheWorkScreen()
        RunBehindChecks(Sub()
                            DrillingHelpers.ClearRecoveryData()
                            Dim workScreen As MainForm2 = My.Forms.MainForm2
                            ' The value 2 is DialogResult.Cancel, the third button on this panel.
                            TestHost.AnswerPanel(2)
                            My.Forms.MainForm.Show()
                            Dim panel = Assert.Single(TestHost.Panels)
                            ' The panel must hold the decoded text for that key directly followed
                            ' by strDialogTitle. This shows the title was passed in the title
                            ' position, and the next assert rules out the other decoded text.
                            Assert.Contains(Resources.StringDecoder.GetString(1261223373) & SharedState.strDialogTitle, panel)
                            Assert.DoesNotContain(StringDecryptor.DecodeString(1261223017), panel)
                            ' After Cancel the start screen stays visible and the work screen is
                            ' never shown. The user-request flag stays False, and no message box
                            ' appears.
                            Assert.True(My.Forms.MainForm.Visible)
                            Assert.False(workScreen.Visible)
                            Assert.False(workScreen.SetMonsternemersRequestByUser)
                            Assert.Empty(TestHost.Dialogs)
                            Assert.Equal(0, TestHost.Unexpected)
                        End Sub)
    End Sub

    ' ---- Job 3: new data, projects, open, save, save as, close ----

    <Fact>
    Public Sub NewData_ReplacesTheDataWithAFreshSet()
        ' A second project is added to the old data so that the old set differs from any fresh
        ' one. The assertions then tell replacement apart from a reset in place.
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            Dim old = SharedState.myB2B6Data
                            old.AddProject(New B2B6DataProject With {.ID = 2, .ProjectNumber = "P-2"}, False)
                            f.NewDataFileMenuItem.PerformClick()
                            ' New data must be a new object holding exactly one project, with ID
                            ' 1, which also becomes curProject. The changed flag is cleared, so
                            ' closing right after asks nothing.
                            Assert.NotSame(old, SharedState.myB2B6Data)
                            Dim project = Assert.Single(SharedState.myB2B6Data.Projects)
                            Assert.Equal(1, project.ID)
                            Assert.Same(project, f.curProject)
                            Assert.False(SharedState.blnCurrentDataChanged)
                        End Sub)
    End Sub

    <Fact>
    Public Sub AddProject_TakesTheNextId_ChoosingStopsAtTheHiddenListMember()
        ' Fresh data has one project with ID 1. The new project therefore takes ID 2 and a number
        ' ending in "2".
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            Dim first = f.curProject
                            ' The list's display member is a hidden name, so it shows the project
                            ' objects and the id read back from it is no number.
                            Assert.Throws(Of InvalidCastException)(Sub() f.NewProjectMenuItem.PerformClick())
                            ' Two projects are present even though the click threw. The project is
                            ' added before the list step that throws.
                            Assert.Equal(2, SharedState.myB2B6Data.Projects.Length)
                            Dim added = SharedState.myB2B6Data.Projects(1)
                            Assert.Equal(2, added.ID)
                            Assert.EndsWith("2", added.ProjectNumber)
                            ' Choosing through the list throws as well. curProject stays the first
                            ' project, so a failed choice never changes the current project.
                            Assert.Throws(Of InvalidCastException)(Sub() f.SelectionComboBox.SelectedIndex = 0)
                            Assert.Same(first, f.curProject)
                        End Sub)
    End Sub

    <Fact>
    Public Sub OpenDataFile_DecryptsTheFile_ThenStopsAtTheVersionCheck()
        ' The file is built in two steps. FileRecoverySave writes the plain XML, and
        ' VersleutelBestand encrypts it with Sleutel1 to strFilespec, which is the path
        ' LoadDataFile reads.
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            ' A data file as FileSave writes it: the XML with its version stamp,
                            ' encrypted with the data key.
                            Dim data As New B2B6Data
                            data.AddProject(New B2B6DataProject With {.ID = 1, .ProjectNumber = "P-3"}, False)
                            data.Metainformation = New B2B6DataMetainformation With {.VersionB2B6SmartXMLFile = My.Resources.bjssFlexID5}
                            Dim plain = Path.Combine(TestHost.Folder, "plain.xml")
                            B2B6Data.FileRecoverySave(data, plain)
                            SharedState.strFilespec = Path.Combine(TestHost.Folder, "P-3.txt")
                            Dim crypto As New Cryptohelper(My.Resources.Sleutel1)
                            crypto.VersleutelBestand(plain, SharedState.strFilespec)
                            ' One OK answer is queued for the single message box the version check
                            ' shows.
                            TestHost.Answer(DialogResult.OK)
                            ' LoadDataFile returns False, yet the project from the file is already
                            ' in myB2B6Data. Decryption and reading finish before the version
                            ' check refuses the file.
                            Dim opened = CBool(CallMember(f, "LoadDataFile"))
                            Assert.Equal("P-3", SharedState.myB2B6Data.Projects(0).ProjectNumber)
                            ' CheckVersion cannot read the version through the hidden separators.
                            Assert.False(opened)
                            Assert.Single(TestHost.Dialogs)
                        End Sub)
    End Sub

    <Fact>
    Public Sub Save_OfUnnamedDataStopsAtTheHiddenParentPath()
        ' Saving fresh unnamed data ends in a single strfout8 message box and writes no file at
        ' strFilespec.
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            TestHost.Answer(DialogResult.OK)
                            f.SaveMenuItem.PerformClick()
                            ' No FileSaveForm: the "unnamed" value it compares with is another hidden text.
                            Dim box = Assert.Single(TestHost.Dialogs)
                            Assert.Contains(My.Resources.strfout8, box)
                            Assert.False(File.Exists(SharedState.strFilespec))
                        End Sub)
    End Sub

    <Fact>
    Public Sub SaveAs_NamesTheFileInFileSaveForm_ThenStopsAtTheHiddenParentPath()
        ' openFolders is filled the moment the form opens, before the test folder exists. The
        ' later Subset check compares that first list with the list built after the folder was
        ' added.
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            Dim openFolders As New List(Of String), folders As New List(Of String)
                            Dim firstFolder As String = Nothing
                            TestHost.Answer(Sub(frm)
                                                Dim fs = CType(frm, FileSaveForm)
                                                openFolders.AddRange(fs.FolderComboBox.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                                                ' Made once the screen is open, which rests on the start's setup alone.
                                                Directory.CreateDirectory("/My Documents/tmain")
                                                File.Delete("/My Documents/job3.txt")
                                                ' The steps are posted with BeginInvoke so they run
                                                ' once the form is handling messages. Choosing
                                                ' location index 0 rebuilds the folder list, and
                                                ' that rebuilt list must now contain tmain.
                                                fs.BeginInvoke(New Action(Sub()
                                                                              ' The first entries: "< No folder >", then "My Documents", which lists its folders anew.
                                                                              fs.FolderComboBox.SelectedIndex = 0
                                                                              firstFolder = fs.FolderComboBox.Text
                                                                              fs.LocationComboBox.SelectedIndex = 0
                                                                              folders.AddRange(fs.FolderComboBox.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                                                                              fs.NameTextBox.Text = "job3"
                                                                              fs.SaveButton.PerformClick()
                                                                          End Sub))
                                            End Sub)
                            ' This second answer is for the strfout8 message box shown after the
                            ' form has set the file name.
                            TestHost.Answer(DialogResult.OK)
                            f.SaveAsMenuItem.PerformClick()
                            Assert.Equal("< No folder >", firstFolder)
                            Assert.Contains("tmain", folders)
                            ' At open the list is already My Documents' own.
                            Assert.Subset(New HashSet(Of String)(folders), New HashSet(Of String)(openFolders))
                            ' With "< No folder >" chosen, the file goes directly under My
                            ' Documents. The label shows only the name part, "job3.txt", while
                            ' strFilespec holds the whole path.
                            Assert.Equal("\My Documents\job3.txt", SharedState.strFilespec)
                            Assert.Equal("job3.txt", f.FileNameLabel.Text)
                            Assert.Contains(My.Resources.strfout8, TestHost.Dialogs.Last())
                            Assert.False(File.Exists("/My Documents/job3.txt"))
                        End Sub)
    End Sub

    <Fact>
    Public Sub Close_DropsUnchangedDataAndClosesTheWorkScreen()
        ' With no changes made, Close asks nothing. It disposes the screen and sets myB2B6Data to
        ' Nothing.
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            f.CloseMenuItem.PerformClick()
                            Assert.True(f.IsDisposed)
                            Assert.Null(SharedState.myB2B6Data)
                            Assert.Empty(TestHost.Dialogs)
                        End Sub)
    End Sub

    ''' <summary>
    ''' Closing with changes, answering Yes, when the save is refused (the data file's folder is
    ''' gone, as when its storage card is out): the screen stays open with the unsaved data.
    ''' </summary>
    <Fact>
    Public Sub Close_YesWithARefusedSaveKeepsTheDataAndTheScreen()
        ' Only the data changes are marked, and strFilespec points at a Storage Card folder that
        ' does not exist, so the save that the Yes answer triggers fails.
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            Dim data = SharedState.myB2B6Data
                            f.curProject.ProjectNumber = "P-7"
                            ' What every screen calls after an edit.
                            DrillingHelpers.MarkDataChanged()
                            SharedState.strFilespec = "\Storage Card\job7.txt"
                            ' Yes (6) on the panel asks for a save first. OK answers the save's
                            ' failure message.
                            TestHost.AnswerPanel(6)
                            TestHost.Answer(DialogResult.OK)
                            f.CloseMenuItem.PerformClick()
                            ' After the failed save the close is abandoned. The screen stays open,
                            ' the same data object is kept with the edit, and strFilespec is
                            ' unchanged.
                            Assert.Contains(My.Resources.strfout8, Assert.Single(TestHost.Dialogs))
                            Assert.False(f.IsDisposed)
                            Assert.Same(data, SharedState.myB2B6Data)
                            Assert.Equal("P-7", SharedState.myB2B6Data.Projects(0).ProjectNumber)
                            Assert.Equal("\Storage Card\job7.txt", SharedState.strFilespec)
                            Assert.Equal(0, TestHost.Unexpected)
                        End Sub)
    End Sub

    ' ---- Job 4: project summary and the study-type button ----

    <Fact>
    Public Sub Summary_ShowsTheProject_StudyTypeButtonShowsTheType()
        ' FillFormFromProject is called directly because choosing the project through the list
        ' throws, as the earlier test shows.
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            f.curProject.ProjectNumber = "P-10"
                            f.curProject.ResearchType = "Verkennend onderzoek"
                            ' What choosing the project does once it has it.
                            CallMember(f, "FillFormFromProject")
                            Dim id As String = Nothing
                            Dim number As String = Nothing
                            TestHost.Answer(Sub(frm)
                                                Dim info = CType(frm, ProjectInfoForm)
                                                id = info.ProjectIdLabel.Text
                                                number = info.ProjectNumberLabel.Text
                                                info.Close()
                                            End Sub)
                            ' The info screen shows the ID as "1", since fresh data's single
                            ' project has ID 1, and the project number set above.
                            f.MenuItem3.PerformClick()
                            Assert.Equal("1", id)
                            Assert.Equal("P-10", number)
                            ' Button1 is visible after the research type is set. Its message ends
                            ' with ": " followed by that type.
                            Assert.True(f.Button1.Visible)
                            TestHost.Answer(DialogResult.OK)
                            f.Button1.PerformClick()
                            Assert.EndsWith(": Verkennend onderzoek", TestHost.Dialogs.Last())
                        End Sub)
    End Sub

    ' ---- Job 5: tools ----

    <Fact>
    Public Sub ToolsButton_RunsTheRepairSteps_ThenOpensTheToolMenu()
        ' Levels with IDs 1, 1 and 2 give the repair steps a duplicate to remove. Afterwards only
        ' 1 and 2 remain, and DataRepairCounter reads 6.
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            Dim drilling As New B2B6DataProjectSIKB2000Drilling
                            For Each levelId As Integer In New Integer() {1, 1, 2}
                                drilling.AddDrillingLevel(New B2B6DataProjectSIKB2000DrillingDrillingLevel With {.ID = levelId}, False)
                            Next
                            f.curProject.AddSIKB2000Drilling(drilling, False)
                            Dim project As B2B6DataProject = Nothing
                            Dim helpText As String = Nothing
                            ' The three answers match the expected order: the tool menu, then the
                            ' help screen that choosing a help topic opens, then the message box
                            ' from the menu's save.
                            TestHost.Answer(Sub(frm)
                                                Dim menu = CType(frm, MainMenuForm)
                                                project = menu.curProject
                                                menu.BeginInvoke(New Action(Sub()
                                                                                ' A help topic whose key the placeholders keep matching.
                                                                                menu.cboUitlegDiverseTools.SelectedIndex = 6
                                                                                menu.cmdBestandOpslaan.PerformClick()
                                                                                menu.Close()
                                                                            End Sub))
                                            End Sub)
                            TestHost.Answer(Sub(frm)
                                                helpText = CType(frm, frm0Info).txtInfoText.Text
                                                frm.Close()
                                            End Sub)
                            TestHost.Answer(DialogResult.OK)
                            ' The action button runs the repair steps first and then opens the
                            ' tool menu with curProject. The menu's save reaches the work screen's
                            ' save, which fails with strfout8 as in the save tests.
                            f.ActionButton.PerformClick()
                            Assert.Equal(6, SharedState.myB2B6Data.DataRepairCounter)
                            Assert.Equal(New Integer() {1, 2}, drilling.DrillingLevels.Select(Function(l) l.ID))
                            Assert.Same(f.curProject, project)
                            Assert.False(String.IsNullOrEmpty(helpText))
                            ' The menu's save item runs the work screen's save.
                            Assert.Contains(My.Resources.strfout8, TestHost.Dialogs.Last())
                        End Sub)
    End Sub

    ''' <summary>
    ''' Each row pairs a tool button with the type name of the screen it opens. An empty name marks
    ''' a tool that IsAuthorised refuses.
    ''' </summary>
    <Theory>
    <InlineData("cmdIndividueleMonsters", "SampleEntryForm2")>
    <InlineData("cmd540Asbestinventarisatie", "AsbestosInspectionForm")>
    <InlineData("cmd1000Partijkeuringen", "frm5")>
    <InlineData("cmd2000Bodemonderzoek", "DrillingForm")>
    <InlineData("cmd2000BodemonderzoekFast", "frm3fast")>
    <InlineData("cmdWaterbodemprofielen", "WaterBottomProfileForm")>
    <InlineData("cmdWaterpasstaten", "MainForm3")>
    <InlineData("cmdHoogteReferentiePunten", "frmW01")>
    <InlineData("cmdGpsSeriemetingVariabelePunten", "GpsMeasurementForm")>
    <InlineData("cmdGpsSeriemetingVastePunten", "GpsSeriesSummaryForm")>
    <InlineData("cmdGpsIJklocaties", "CalibrationForm")>
    <InlineData("cmdGpsSettings", "GpsSettingsForm")>
    <InlineData("cmdGrondwerkVolumeMetingen", "")>
    Public Sub ToolButton_OpensItsScreen_UnlessNotAuthorised(ByVal button As String, ByVal screen As String)
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            ' The menu is created directly, not through the action button, so the
                            ' repair steps do not run. curProject is set before Show, because the
                            ' buttons use it.
                            Dim menu As New MainMenuForm
                            menu.curProject = f.curProject
                            menu.Show()
                            Dim opened As String = Nothing
                            TestHost.Answer(Sub(frm)
                                                ' The menu's own showing is ignored, so opened holds
                                                ' only another screen's type name. For a refused
                                                ' tool, the shown form is closed by setting
                                                ' DialogResult. Any other screen is disposed through
                                                ' a posted call.
                                                opened = If(TypeOf frm Is MainMenuForm, Nothing, frm.GetType().Name)
                                                If screen = "" Then
                                                    frm.DialogResult = DialogResult.OK
                                                Else
                                                    frm.BeginInvoke(New Action(AddressOf frm.Dispose))
                                                End If
                                            End Sub)
                            ' The button is read as a non-public instance property, because the
                            ' designer's Friend WithEvents fields are exposed as properties.
                            Dim tool = CType(GetType(MainMenuForm).GetProperty(button, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(menu), Button)
                            ' An exception thrown by the opened screen is swallowed only when the
                            ' right screen opened, through the When filter. Any other exception
                            ' fails the test.
                            Try
                                tool.PerformClick()
                            Catch ex As Exception When opened = screen
                                ' What the tool screen does once open belongs to its own part.
                            End Try
                            If screen = "" Then
                                ' IsAuthorised refuses this tool with its message.
                                Assert.EndsWith(DrillingHelpers.GetLabelText(), Assert.Single(TestHost.Dialogs))
                            Else
                                Assert.Equal(screen, opened)
                            End If
                        End Sub)
    End Sub

    ' ---- Job 6: auto-recovery ----

    <Fact>
    Public Sub Recovery_TimerWritesTheCopy_RestoringBringsTheDataBack()
        ' Marking a change turns on Timer1 with intRecoveryTimer as its interval. OnTick is then
        ' called directly instead of waiting for that interval.
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            SharedState.myB2B6Data.Projects(0).ProjectNumber = "P-6"
                            ' What every screen calls after an edit.
                            DrillingHelpers.MarkDataChanged()
                            Assert.True(f.Timer1.Enabled)
                            Assert.Equal(SharedState.intRecoveryTimer, f.Timer1.Interval)
                            CallMember(f.Timer1, "OnTick", EventArgs.Empty)
                            ' Messages are pumped until blnDataChangedforRecovery clears, which
                            ' shows the copy was written, or until 20 seconds pass. The asserts
                            ' that follow then catch a copy that never came.
                            Dim until = Now.AddSeconds(20)
                            Do While SharedState.blnDataChangedforRecovery AndAlso Now < until
                                TestHost.Pump(50)
                            Loop
                            ' The recovery file must exist and must not contain "P-6" as plain
                            ' text, since the copy is stored encrypted.
                            Assert.True(File.Exists(SharedState.strBestandEnc))
                            Assert.DoesNotContain("P-6", File.ReadAllText(SharedState.strBestandEnc))

                            ' The next start restores it, as FormLoad does when the user accepts.
                            EvraNo.Program.Setup()
                            Dim g As New MainForm2
                            g.Show()
                            ' Restored; then the project list's hidden display member stops it.
                            Assert.Throws(Of InvalidCastException)(Sub() CallMember(g, "OpenEncryptedData"))
                            Assert.Equal("P-6", SharedState.myB2B6Data.Projects(0).ProjectNumber)
                        End Sub)
    End Sub

    ' ---- Job 7: arrow keys ----

    <Fact>
    Public Sub ArrowKeys_MoveBetweenTheFieldsAndTabsOfTheWorkScreen()
        ' The form is activated first so that Focus and Focused apply to this form.
        RunBehindChecks(Sub()
                            Dim f = ShowWorkScreen()
                            f.Activate()
                            f.ActionButton.Focus()
                            TestHost.Pump(50)
                            ' Up from the action button reaches the selection list. Right from
                            ' there returns to the action button, and the tab stays at 0.
                            Press(f, Keys.Up)
                            Assert.True(f.SelectionComboBox.Focused)
                            Press(f, Keys.Right)
                            Assert.True(f.ActionButton.Focused)
                            Assert.Equal(0, f.MainTabControl.SelectedIndex)
                            ' Right moves through the tabs in the order 1, 2, 0, wrapping after
                            ' the last tab. Left goes back through 2, 1, 0.
                            For Each tab As Integer In New Integer() {1, 2, 0}
                                Press(f, Keys.Right)
                                Assert.Equal(tab, f.MainTabControl.SelectedIndex)
                            Next
                            Assert.True(f.ActionButton.Focused)
                            For Each tab As Integer In New Integer() {2, 1, 0}
                                Press(f, Keys.Left)
                                Assert.Equal(tab, f.MainTabControl.SelectedIndex)
                            Next
                            ' Back on tab 0 the button gets the focus, and the same key then moves
                            ' one field to the left within the header.
                            Assert.True(f.SelectionComboBox.Focused)
                        End Sub)
    End Sub

    ' ---- Rules the jobs rest on ----

    <Fact>
    Public Sub Cryptohelper_RoundTripsFilesAndTexts_WithTheSameKeyOnly()
        ' A file encrypted with Sleutel1 must not contain its plain text. It must decrypt back to
        ' the same content only with the same key. With another key, OntsleutelBestand returns
        ' False.
        TestHost.Run(Sub()
                         Dim plain = Path.Combine(TestHost.Folder, "plain.xml")
                         Dim enc = Path.Combine(TestHost.Folder, "data.enc")
                         Dim dec = Path.Combine(TestHost.Folder, "data.dec")
                         File.WriteAllText(plain, "<B2B6Data><Project>meetpunt 12,5 m</Project></B2B6Data>")
                         Dim crypto As New Cryptohelper(My.Resources.Sleutel1)
                         crypto.VersleutelBestand(plain, enc)
                         Assert.DoesNotContain("meetpunt", File.ReadAllText(enc))
                         Assert.True(New Cryptohelper(My.Resources.Sleutel1).OntsleutelBestand(enc, dec))
                         Assert.Equal(File.ReadAllText(plain), File.ReadAllText(dec))
                         Assert.False(New Cryptohelper("another key").OntsleutelBestand(enc, dec))

                         ' Decrypting a text with the wrong key returns "Geweigerd" instead of
                         ' throwing.
                         Dim text = crypto.VersleutelStringToBase64("geheim")
                         Assert.Equal("geheim", New Cryptohelper(My.Resources.Sleutel1).OntsleutelStringFromBase64(text))
                         Assert.Equal("Geweigerd", New Cryptohelper("another key").OntsleutelStringFromBase64(text))
                     End Sub)
    End Sub

    ''' <summary>
    ''' A panel laid out like a screen: t1, t2 (disabled) and t3 above each other, then a button,
    ''' with tab order 1 to 4.
    ''' </summary>
    <Theory>
    <InlineData(Keys.Right, "t1", "t3")>
    <InlineData(Keys.Left, "t3", "t1")>
    <InlineData(Keys.Down, "t3", "b4")>
    <InlineData(Keys.Down, "b4", "t1")>
    <InlineData(Keys.Up, "b4", "t3")>
    Public Sub Navigate_MovesFocusByPositionAndTabOrder(ByVal key As Keys, ByVal start As String, ByVal target As String)
        ' The layout: l0 is at tab 0, t1 at y=40, t2 (disabled) at y=70, t3 at y=100 and b4 at
        ' y=130. Right from t1 skips the disabled t2 and lands on t3. Down from b4 wraps to t1.
        RunBehindChecks(Sub()
                            Dim form As New Form
                            Dim panel As New Panel With {.Dock = DockStyle.Fill}
                            form.Controls.Add(panel)
                            ' The label takes tab index 0 but cannot hold focus, so it is never a
                            ' target.
                            panel.Controls.Add(New Label With {.Name = "l0", .TabIndex = 0, .Location = New Point(0, 0)})
                            For i As Integer = 1 To 3
                                panel.Controls.Add(New TextBox With {.Name = "t" & i, .TabIndex = i, .Location = New Point(10, 10 + 30 * i), .Enabled = (i <> 2)})
                            Next
                            panel.Controls.Add(New Button With {.Name = "b4", .TabIndex = 4, .Location = New Point(10, 130)})
                            form.Show()
                            panel.Controls(start).Focus()
                            TestHost.Pump(20)
                            Dim nav As New Navigate
                            Select Case key
                                Case Keys.Right : nav.Right(panel)
                                Case Keys.Left : nav.Left(panel)
                                Case Keys.Down : nav.Down(panel)
                                Case Keys.Up : nav.Up(panel)
                            End Select
                            Assert.True(panel.Controls(target).Focused)
                        End Sub)
    End Sub

    <Theory>
    <InlineData("< Select location >", "tmain", "meting", "Please select a location!", Nothing)>
    <InlineData("My Documents", "< Select folder >", "meting", "Please select a folder!", Nothing)>
    <InlineData("My Documents", "tmain", "", "Please specify a filename!", Nothing)>
    <InlineData("My Documents", "tmain", "a-b", "Invalid filename: a-b!", Nothing)>
    <InlineData("My Documents", "tmain", "meting", Nothing, "\My Documents\tmain\meting.txt")>
    <InlineData("My Documents", "tmain", "meting.txt", Nothing, "\My Documents\tmain\meting.txt")>
    Public Sub FileSaveForm_ChecksLocationFolderAndName(ByVal location As String, ByVal folder As String, ByVal name As String, ByVal message As String, ByVal spec As String)
        ' strFilespec starts as "before", so a refused save can be seen to leave it untouched.
        ' ClearForm runs before Show, as PickProject calls it.
        RunBehindChecks(Sub()
                            SharedState.strFilespec = "before"
                            ' Opened as PickProject opens it.
                            Dim fs As New FileSaveForm
                            fs.ClearForm()
                            fs.Show()
                            fs.LocationComboBox.Text = location
                            fs.FolderComboBox.Text = folder
                            fs.NameTextBox.Text = name
                            ' An OK answer is queued only for rows that expect a refusal message.
                            ' On the other rows, any message box would count as unexpected.
                            If message IsNot Nothing Then TestHost.Answer(DialogResult.OK)
                            fs.SaveButton.PerformClick()
                            ' A refusal shows one box ending in ": " and the message, keeps the
                            ' form open, and leaves strFilespec as it was. The names "meting" and
                            ' "meting.txt" both give "\My Documents\tmain\meting.txt", so ".txt"
                            ' is added only when it is missing.
                            If message IsNot Nothing Then
                                Assert.EndsWith(": " & message, Assert.Single(TestHost.Dialogs))
                                Assert.Equal("before", SharedState.strFilespec)
                                Assert.False(fs.IsDisposed)
                            Else
                                Assert.Empty(TestHost.Dialogs)
                                Assert.Equal(spec, SharedState.strFilespec)
                                Assert.Equal(DialogResult.OK, fs.DialogResult)
                            End If
                        End Sub)
    End Sub

End Class

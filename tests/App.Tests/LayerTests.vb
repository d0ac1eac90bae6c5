Imports System.IO
Imports System.Reflection
Imports [Shared]
Imports EvraNo

''' <summary>
''' Layer description screens (issue 9): colour, odour, oil and PID (SmartFieldForm3) and
''' admixtures and anomalies (SmartFieldForm4), opened through DrillingMenuForm's buttons the way
''' the drilling screen opens that menu.
''' </summary>
Public Class LayerTests

    ''' <summary>An empty project in the program's data, as Start leaves it.</summary>
    Friend Shared Function NewProject() As B2B6DataProject
        AsStartLeavesIt()
        Dim proj As New B2B6DataProject With {.ID = 1}
        SharedState.myB2B6Data.AddProject(proj, False)
        Return proj
    End Function

    ''' <summary>A project with one drilling and one fresh layer in the program's data.</summary>
    Friend Shared Function NewLayer(ByRef drilling As B2B6DataProjectSIKB2000Drilling) As B2B6DataProjectSIKB2000DrillingDrillingLevel
        Dim proj = NewProject()
        drilling = New B2B6DataProjectSIKB2000Drilling With {.ID = 1}
        proj.AddSIKB2000Drilling(drilling, False)
        Dim level As New B2B6DataProjectSIKB2000DrillingDrillingLevel With {.ID = 1, .DepthTop = "0", .DepthBottom = "0.5", .DrillingSystem = "Edelman"}
        drilling.AddDrillingLevel(level, False)
        Return level
    End Function

    ''' <summary>DrillingMenuForm on screen for the layer, with the fields its caller sets.</summary>
    Friend Shared Function OpenMenu(ByVal drilling As B2B6DataProjectSIKB2000Drilling, ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As DrillingMenuForm
        Dim menu As New DrillingMenuForm
        menu.curProject = SharedState.myB2B6Data.Projects(0)
        menu.curDrilling = drilling
        menu.curDrillingLevel = level
        menu.Show()
        Return menu
    End Function

    ''' <summary>
    ''' The next modal screen of type T is driven by body once it is on screen; body runs outside
    ''' the host's answering timer, so the boxes the screen opens meanwhile are answered too.
    ''' </summary>
    Friend Shared Sub Drive(Of T As Form)(ByVal body As Action(Of T))
        TestHost.Answer(Sub(f) f.BeginInvoke(New Action(Sub() body(CType(f, T)))))
    End Sub

    ''' <summary>A user's tap on a check box: OnClick toggles it and raises Click.</summary>
    Friend Shared Sub Tick(ByVal box As CheckBox)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Closes a screen as the user would and returns whether it closed. A refused close (or a
    ''' Closing that throws) is then forced, and as a last resort the screen is disposed, so that
    ''' the dialog returns and the test can go on.
    ''' </summary>
    Friend Shared Function CloseScreen(ByVal f As Form) As Boolean
        Try
            f.Close()
        Catch ex As Exception
        End Try
        If f.IsDisposed OrElse Not f.Visible Then Return True
        AddHandler f.Closing, Sub(o, e) e.Cancel = False
        Try
            f.Close()
        Catch ex As Exception
        End Try
        If Not f.IsDisposed AndAlso f.Visible Then f.Dispose()
        Return False
    End Function

    ''' <summary>A control of a screen by its field name, also a Private one.</summary>
    Friend Shared Function Ctl(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim fi = owner.GetType().GetField("_" & name, BindingFlags.NonPublic Or BindingFlags.Instance)
        Return CType(fi.GetValue(owner), T)
    End Function

    ''' <summary>
    ''' Runs body with the exceptions that reach the window thread's message loop (a handler or a
    ''' Load that throws) collected in caught, instead of Mono's Application.Exit on them.
    ''' </summary>
    Friend Shared Sub Catching(ByVal caught As List(Of Exception), ByVal body As Action)
        Dim h As Threading.ThreadExceptionEventHandler = Sub(o, e) caught.Add(e.Exception)
        AddHandler Application.ThreadException, h
        Try
            body()
        Finally
            RemoveHandler Application.ThreadException, h
        End Try
    End Sub

    ''' <summary>
    ''' TestHost.Run with the exceptions that reach the window thread's message loop collected in
    ''' the list body gets, instead of Mono's Application.Exit on them (which would also close the
    ''' screens of the tests that follow).
    ''' </summary>
    Friend Shared Sub RunTest(ByVal body As Action(Of List(Of Exception)))
        TestHost.Run(Sub()
                         Dim caught As New List(Of Exception)
                         Catching(caught, Sub() body(caught))
                     End Sub)
    End Sub

    ''' <summary>No exception reached the message loop.</summary>
    Friend Shared Sub NoneCaught(ByVal caught As List(Of Exception))
        Assert.True(caught.Count = 0, String.Join(Environment.NewLine, caught.Select(Function(e) e.ToString())))
    End Sub

    ''' <summary>Raised by WatchText when a text box's text never settles.</summary>
    Friend Class NeverSettles
        Inherits Exception
        Public Sub New(ByVal box As Control)
            MyBase.New(box.Name & " kept changing its text")
        End Sub
    End Class

    ''' <summary>
    ''' Watches a text box (before its screen loads, so this handler runs first): once its text has
    ''' changed 100 times it throws NeverSettles, which ends a TextChanged loop that never stops.
    ''' </summary>
    Friend Shared Sub WatchText(ByVal box As Control)
        Dim changes As Integer = 0
        AddHandler box.TextChanged, Sub()
                                        changes += 1
                                        If changes > 100 Then Throw New NeverSettles(box)
                                    End Sub
    End Sub

    ''' <summary>The message panel closed, as Start leaves it before the first screen.</summary>
    Friend Shared Sub AsStartLeavesIt()
        SharedState.MessagePanel.Visible = False
        SharedState.MessagePanel.Dispose()
    End Sub

    ''' <summary>The program's own message boxes seen so far (its title), screens left out.</summary>
    Friend Shared Function Messages() As List(Of String)
        Return TestHost.Dialogs.Where(Function(d) d.StartsWith(SharedState.strDialogTitle & ": ")).Select(Function(d) d.Substring(SharedState.strDialogTitle.Length + 2)).ToList()
    End Function

    ''' <summary>
    ''' Job 1: PID and its unit, an odour box with its text and an oil-film box are stored in the
    ''' layer when the screen closes, and shown again when it reopens. (Boxes are ticked in the
    ''' second column: the labels stored for it and read back for it are the same hidden text, so
    ''' they round-trip with the placeholders. The colour chain compares the ticked box's name
    ''' with hidden texts and stores no colour with the placeholders.)
    ''' </summary>
    <Fact>
    Public Sub ColourOdourOilAndPidAreStoredOnCloseAndShownAgain()
        RunTest(Sub(caught)
                         Dim drilling As B2B6DataProjectSIKB2000Drilling = Nothing
                         Dim level = NewLayer(drilling)
                         Dim menu = OpenMenu(drilling, level)
                         Dim closed As Boolean
                         Drive(Of SmartFieldForm3)(Sub(s)
                                                       s.PidTextBox.Text = "12"
                                                       s.PidUnitTextBox.Text = "ppm"
                                                       Tick(s.GeurMCheck)
                                                       s.GeurTextBox.Text = "tar"
                                                       Tick(s.SecondCheckBox)
                                                       closed = CloseScreen(s)
                                                   End Sub)
                         menu.ColorOdorOilButton.PerformClick()
                         Assert.True(closed)
                         Assert.Equal("12", level.PID)
                         Assert.Equal("ppm", level.PIDUnit)
                         Assert.Equal("tar", level.SmellDifferentText)
                         Assert.NotNull(level.SmellDifferent)
                         Assert.NotNull(level.Oilpan)
                         Assert.True(SharedState.blnCurrentDataChanged)

                         Dim shown As String = Nothing
                         Drive(Of SmartFieldForm3)(Sub(s)
                                                       shown = String.Join("/", s.PidTextBox.Text, s.PidUnitTextBox.Text, s.GeurTextBox.Text, s.GeurMCheck.Checked, s.SecondCheckBox.Checked)
                                                       closed = CloseScreen(s)
                                                   End Sub)
                         menu.ColorOdorOilButton.PerformClick()
                         Assert.Equal("12/ppm/tar/True/True", shown)
                         Assert.True(closed)
                         Assert.Equal(0, TestHost.Unexpected)
                         NoneCaught(caught)
                     End Sub)
    End Sub

    ''' <summary>
    ''' The odour rule: a typed odour text needs one of the odour boxes ticked; otherwise the close
    ''' is refused with a message naming the text, and nothing is stored. (With the placeholders
    ''' a fresh layer's empty odour text counts as typed, so a fresh layer needs an odour box.)
    ''' </summary>
    <Fact>
    Public Sub AnOdourTextWithoutAnOdourBoxIsRefusedAndNotStored()
        RunTest(Sub(caught)
                         Dim drilling As B2B6DataProjectSIKB2000Drilling = Nothing
                         Dim level = NewLayer(drilling)
                         Dim menu = OpenMenu(drilling, level)
                         Dim closed As Boolean = True
                         Drive(Of SmartFieldForm3)(Sub(s)
                                                       s.PidTextBox.Text = "7"
                                                       s.GeurTextBox.Text = "tar"
                                                       TestHost.Answer(DialogResult.OK)
                                                       closed = CloseScreen(s)
                                                   End Sub)
                         TestHost.Answer(DialogResult.OK)
                         menu.ColorOdorOilButton.PerformClick()
                         Assert.False(closed)
                         Assert.Contains(TestHost.Dialogs, Function(d) d.Contains("tar"))
                         Assert.Null(level.PID)
                         NoneCaught(caught)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 2: an admixture (coal and ash), asbestos and the three other deviations with their
    ''' boxes are stored in the layer on close and shown again; unticking asbestos is stored too.
    ''' With no other deviation the combos must show the hidden "none" text, which the
    ''' placeholders cannot show, so that close is refused first.
    ''' </summary>
    <Fact>
    Public Sub AdmixturesAndAnomaliesAreStoredOnCloseAndShownAgain()
        RunTest(Sub(caught)
                         Dim drilling As B2B6DataProjectSIKB2000Drilling = Nothing
                         Dim level = NewLayer(drilling)
                         Dim menu = OpenMenu(drilling, level)
                         Dim refused, closed As Boolean
                         Drive(Of SmartFieldForm4)(Sub(s)
                                                       Tick(s.Check37)
                                                       Tick(s.ContentCheckBox)
                                                       ' With no other deviation, every combo must show the hidden "none"
                                                       ' text; the placeholder shows none, so the close is refused.
                                                       TestHost.Answer(DialogResult.OK)
                                                       s.Close()
                                                       refused = s.Visible
                                                       s.OtherDeviation1Combo.Text = "glass"
                                                       Tick(s.Check01)
                                                       s.OtherDeviation2Combo.Text = "rubber"
                                                       Tick(Ctl(Of CheckBox)(s, "PrintCheckBox"))
                                                       s.OtherDeviation3Combo.Text = "cable"
                                                       Tick(s.OtherDeviation3MCheck)
                                                       closed = CloseScreen(s)
                                                   End Sub)
                         menu.AnomaliesButton.PerformClick()
                         Assert.True(refused)
                         Assert.True(closed)
                         Assert.NotNull(level.CoalAviAsh)
                         Assert.NotEqual(level.CoalAviAsh, level.Debris)
                         Assert.Equal("glass", level.DeviationDifferent1Text)
                         Assert.Equal("rubber", level.DeviationDifferent2Text)
                         Assert.Equal("cable", level.DeviationDifferent3Text)
                         Assert.Equal(level.CoalAviAsh, level.DeviationDifferent3)
                         Dim unticked = level.Asbestos

                         Dim shown As String = Nothing
                         Drive(Of SmartFieldForm4)(Sub(s)
                                                       shown = String.Join("/", s.Check37.Checked, s.ContentCheckBox.Checked, s.OtherDeviation1Combo.Text, s.Check01.Checked, s.OtherDeviation2Combo.Text, s.OtherDeviation3Combo.Text, s.OtherDeviation3MCheck.Checked)
                                                       Tick(s.ContentCheckBox)
                                                       closed = CloseScreen(s)
                                                   End Sub)
                         menu.AnomaliesButton.PerformClick()
                         Assert.Equal("True/True/glass/True/rubber/cable/True", shown)
                         Assert.True(closed)
                         Assert.NotEqual(unticked, level.Asbestos)
                         NoneCaught(caught)
                     End Sub)
    End Sub

    ''' <summary>The deviation rule: two other deviations may not carry the same text; the close is refused.</summary>
    <Fact>
    Public Sub TwoOtherDeviationsWithTheSameTextAreRefused()
        RunTest(Sub(caught)
                         Dim drilling As B2B6DataProjectSIKB2000Drilling = Nothing
                         Dim level = NewLayer(drilling)
                         Dim menu = OpenMenu(drilling, level)
                         Dim closed As Boolean = True
                         Drive(Of SmartFieldForm4)(Sub(s)
                                                       s.OtherDeviation1Combo.Text = "glass"
                                                       Tick(s.Check01)
                                                       s.OtherDeviation2Combo.Text = "glass"
                                                       Tick(Ctl(Of CheckBox)(s, "PrintCheckBox"))
                                                       s.OtherDeviation3Combo.Text = "cable"
                                                       Tick(s.OtherDeviation3MCheck)
                                                       TestHost.Answer(DialogResult.OK)
                                                       closed = CloseScreen(s)
                                                   End Sub)
                         TestHost.Answer(DialogResult.OK)
                         menu.AnomaliesButton.PerformClick()
                         Assert.False(closed)
                         Assert.Null(level.DeviationDifferent1Text)
                         NoneCaught(caught)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 3, next: the layer is stored first; a layer with an empty limestone, sandstone or
    ''' granite field goes on to the samples screen, any other to the anomalies screen; when that
    ''' screen asks to close its caller, the colour screen closes too.
    ''' </summary>
    <Theory>
    <InlineData(False, GetType(SampleEntryForm))>
    <InlineData(True, GetType(SmartFieldForm4))>
    Public Sub NextStoresTheLayerAndGoesOnToSamplesOrAnomalies(ByVal rockFilled As Boolean, ByVal nextScreen As Type)
        RunTest(Sub(caught)
                         Dim drilling As B2B6DataProjectSIKB2000Drilling = Nothing
                         Dim level = NewLayer(drilling)
                         If rockFilled Then
                             level.Limestone = "1" : level.Sandstone = "1" : level.Granite = "1"
                         End If
                         Dim menu = OpenMenu(drilling, level)
                         Dim opened As Type = Nothing
                         Dim pidBefore As String = Nothing
                         Dim stillOpen As Boolean = True
                         Drive(Of SmartFieldForm3)(Sub(s)
                                                       s.PidTextBox.Text = "3"
                                                       s.PidUnitTextBox.Text = "ppm"
                                                       Tick(s.GeurMCheck)
                                                       Drive(Of Form)(Sub(n)
                                                                          opened = n.GetType()
                                                                          pidBefore = level.PID
                                                                          SharedState.blnCloseCallingForm = True
                                                                          CloseScreen(n)
                                                                      End Sub)
                                                       s.SecondaryMenuItem.PerformClick()
                                                       stillOpen = s.Visible
                                                       If stillOpen Then CloseScreen(s)
                                                   End Sub)
                         menu.ColorOdorOilButton.PerformClick()
                         Assert.Equal(nextScreen, opened)
                         Assert.Equal("3", pidBefore)
                         Assert.False(stillOpen)
                         NoneCaught(caught)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Save stores the layer first and then hands over to MainForm2's save. FileSave looks for the
    ''' folder of the data file by a hidden separator character; the placeholder matches none, so
    ''' the path is refused with a message and nothing is written: that is as far as the save runs.
    ''' </summary>
    <Fact>
    Public Sub SaveStoresTheLayerAndHandsOverToTheDataFileSave()
        RunTest(Sub(caught)
                         Dim drilling As B2B6DataProjectSIKB2000Drilling = Nothing
                         Dim level = NewLayer(drilling)
                         SharedState.strFilespec = Path.Combine(TestHost.Folder, "project.xml")
                         Dim menu = OpenMenu(drilling, level)
                         Dim pidAtSave As String = Nothing
                         Drive(Of SmartFieldForm3)(Sub(s)
                                                       s.PidTextBox.Text = "45"
                                                       s.PidUnitTextBox.Text = "ppm"
                                                       Tick(s.GeurMCheck)
                                                       TestHost.Answer(Sub(box)
                                                                           pidAtSave = level.PID
                                                                           box.DialogResult = DialogResult.OK
                                                                       End Sub)
                                                       s.MenuItem02.PerformClick()
                                                       CloseScreen(s)
                                                   End Sub)
                         menu.ColorOdorOilButton.PerformClick()
                         Assert.Equal("45", pidAtSave)
                         Assert.Contains(TestHost.Dialogs, Function(d) d.Contains(DrillingHelpers.GetParentPath(SharedState.strFilespec)))
                         Assert.False(File.Exists(SharedState.strFilespec))
                         NoneCaught(caught)
                     End Sub)
    End Sub

End Class

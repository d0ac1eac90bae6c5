Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports [Shared]
Imports EvraNo

''' <summary>
''' Drilling logs, fast drilling entry and samples (issues 7 and 8): the screens opened the way
''' their callers open them, and where a screen stops on a hidden text, the job's steps through
''' the program's own routines that screen calls.
''' </summary>
Public Class DrillingTests

    ''' <summary>A project with drillings 1..n, each with layers 1..layers of 50 cm, unlocked as office data marks them.</summary>
    Private Shared Function NewProject(ByVal drillings As Integer, Optional ByVal layers As Integer = 1) As B2B6DataProject
        Dim proj As New B2B6DataProject With {.ID = 1, .ProjectNumber = "P1"}
        SharedState.myB2B6Data.AddProject(proj, False)
        For i = 1 To drillings
            Dim d As New B2B6DataProjectSIKB2000Drilling With {.ID = i, .DrillingName = "B" & i, .HandheldEditLock = "False", .SurfaceType = "grasland"}
            proj.AddSIKB2000Drilling(d, False)
            For j = 1 To layers
                d.AddDrillingLevel(New B2B6DataProjectSIKB2000DrillingDrillingLevel With {.ID = j, .DepthTop = CStr(j * 50 - 50), .DepthBottom = CStr(j * 50), .DrillingSystem = "Edelman"}, False)
            Next
        Next
        Return proj
    End Function

    ''' <summary>The next modal screen of type T is driven by body once it is on screen, outside the answering timer.</summary>
    Private Shared Sub Drive(Of T As Form)(ByVal body As Action(Of T))
        TestHost.Answer(Sub(f) f.BeginInvoke(New Action(Sub()
                                                            Try
                                                                body(CType(f, T))
                                                            Finally
                                                                ' A screen a failed step left open must not hold the test.
                                                                If f.Visible Then f.Hide()
                                                            End Try
                                                        End Sub)))
    End Sub

    ''' <summary>Runs body while exceptions that reach the window loop (a Load that throws) are collected instead of shown.</summary>
    Private Shared Function Collecting(ByVal body As Action) As List(Of Exception)
        Dim seen As New List(Of Exception)
        Dim h As Threading.ThreadExceptionEventHandler = Sub(o, e) seen.Add(e.Exception)
        AddHandler Application.ThreadException, h
        Try
            body()
        Finally
            RemoveHandler Application.ThreadException, h
        End Try
        Return seen
    End Function

    ''' <summary>Runs body and returns the exception it ends with, or Nothing.</summary>
    Private Shared Function Attempt(ByVal body As Action) As Exception
        Try
            body()
        Catch ex As Exception
            Return ex
        End Try
        Return Nothing
    End Function

    ''' <summary>The message boxes seen (the program's title), leaving out the screens driven.</summary>
    Private Shared Function Messages() As List(Of String)
        Return TestHost.Dialogs.Where(Function(d) d.StartsWith(SharedState.strDialogTitle & ":")).ToList()
    End Function

    ''' <summary>DrillingMenuForm on screen for a layer, as the drilling screen's layer button opens it.</summary>
    Private Shared Function OpenLayerMenu(ByVal proj As B2B6DataProject, ByVal drilling As B2B6DataProjectSIKB2000Drilling, ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As DrillingMenuForm
        Dim menu As New DrillingMenuForm
        menu.curProject = proj
        menu.curDrilling = drilling
        menu.curDrillingLevel = level
        menu.Show()
        Return menu
    End Function

    ''' <summary>
    ''' A safety net for the screens whose text boxes are hooked to NormalizeTextInput: with the
    ''' placeholder decoder a focused box rewrites itself on every change without end (the process
    ''' would hang), so past a count no test reaches, the change is broken off with an exception
    ''' and the test fails instead.
    ''' </summary>
    Private Shared Sub StopEndlessTextChanges(ByVal c As Control)
        Dim count As Integer = 0
        Dim guard As EventHandler = Sub(o, e)
                                        count += 1
                                        If count > 300 Then Throw New InvalidOperationException("endless TextChanged on " & CType(o, Control).Name)
                                    End Sub
        Dim boxes As New Stack(Of Control)
        boxes.Push(c)
        Do While boxes.Count > 0
            Dim x = boxes.Pop()
            If TypeOf x Is TextBox Then AddHandler x.TextChanged, guard
            For Each child As Control In x.Controls
                boxes.Push(child)
            Next
        Loop
    End Sub

    ' ------------------------------------------------------------ issue 7, job 1: drillings

    ''' <summary>
    ''' The tool menu's drilling button chooses the screen by the highest layer number in the
    ''' project (GetMaxDrillingId): up to 10 the drilling log opens, 11 to 15 ask first (Yes opens
    ''' it, No opens nothing), above 15 a message is shown and the fast entry opens instead. Edit
    ''' tracking is on, as any screen opened before leaves it: building either screen must not
    ''' pass its designer's name text on to the still empty drilling list.
    ''' </summary>
    <Theory>
    <InlineData(7, 0, "DrillingForm")>
    <InlineData(12, 6, "DrillingForm")>
    <InlineData(12, 7, "")>
    <InlineData(20, 0, "frm3fast")>
    Public Sub DrillingButtonChoosesTheScreenByTheHighestLayer(ByVal layers As Integer, ByVal answer As Integer, ByVal expected As String)
        TestHost.Run(Sub()
                         Dim proj = NewProject(1, layers)
                         ' Edit tracking on, as every screen opened earlier leaves it.
                         SharedState.blnTextBoxChanged = True
                         Dim menu As New MainMenuForm
                         menu.curProject = proj
                         menu.Show()
                         Dim opened As New List(Of String)
                         If answer <> 0 Then TestHost.AnswerPanel(answer)
                         Dim hideScreen As Action(Of Form) = Sub(f)
                                                                 opened.Add(f.GetType().Name)
                                                                 f.BeginInvoke(New Action(Sub() f.Hide()))
                                                             End Sub
                         If layers > 15 Then TestHost.Answer(DialogResult.OK)
                         TestHost.Answer(hideScreen)
                         Collecting(Sub() Attempt(Sub() menu.cmd2000Bodemonderzoek.PerformClick()))
                         Assert.Equal(expected, String.Join(",", opened))
                         If layers > 15 Then
                             Assert.Equal(StringDecryptor.DecodeString(1261223025), Messages()(0).Substring(SharedState.strDialogTitle.Length + 2))
                         Else
                             Assert.Empty(Messages())
                         End If
                     End Sub)
    End Sub

    ''' <summary>
    ''' The drilling log opened from the tool menu: its Load fills the surface types and then stops
    ''' where it reads the drilling ID back from the list entry (ParseLabCode: the separator it
    ''' stops at and the text it starts from are hidden), so no drilling is shown and the new,
    ''' copy, delete and layer commands, which validate the rows that Load would have built, cannot
    ''' run. The summary and the settings items do not depend on the rows and run.
    ''' </summary>
    <Fact>
    Public Sub DrillingLogStopsAtTheHiddenSeparatorButItsSummaryAndSettingsRun()
        TestHost.Run(Sub()
                         Dim proj = NewProject(2)
                         ' Edit tracking on, as every screen opened earlier leaves it.
                         SharedState.blnTextBoxChanged = True
                         Dim menu As New MainMenuForm
                         menu.curProject = proj
                         menu.Show()
                         Dim report As String = Nothing
                         Dim settingsProject As B2B6DataProject = Nothing
                         Dim loadErrors = Collecting(Sub()
                                                     Drive(Of DrillingForm)(Sub(f)
                                                                                Drive(Of frm0Info)(Sub(i)
                                                                                                       report = i.txtInfoText.Text
                                                                                                       i.Close()
                                                                                                   End Sub)
                                                                                f._drillingSummaryMenuItem.PerformClick()
                                                                                Drive(Of MiscSettingsForm)(Sub(s)
                                                                                                               settingsProject = s.curProject
                                                                                                               s.Close()
                                                                                                           End Sub)
                                                                                f._menuItemDiverseSettings.PerformClick()
                                                                                f.Hide()
                                                                            End Sub)
                                                     Attempt(Sub() menu.cmd2000Bodemonderzoek.PerformClick())
                                                 End Sub)
                         Dim stop1 = Assert.IsType(Of InvalidCastException)(loadErrors(0))
                         Assert.Contains("ParseLabCode", stop1.StackTrace)
                         Assert.Contains("grasland", SharedState.strMaaiveldTypenArr)
                         Assert.Contains("B1", report)
                         Assert.Contains("B2", report)
                         Assert.Same(proj, settingsProject)
                         Assert.Equal(2, proj.SIKB2000Drillings.Length)
                     End Sub)
    End Sub

    ''' <summary>
    ''' A drilling copied as the copy commands copy it (CreateDrillingRecord, then added to the
    ''' project): nine copies ask once, each gets the next ID and keeps the name, and the copy
    ''' starts without position, EC or sample data. The settings that would keep the layers are
    ''' read from another hidden key path than they are written to, so the copies have no layers.
    ''' </summary>
    <Fact>
    Public Sub NineCopiesOfADrillingAskOnceAndStartWithoutMeasurements()
        TestHost.Run(Sub()
                         Dim proj = NewProject(1, 2)
                         Dim source = proj.SIKB2000Drillings(0)
                         source.Lattitude = "52.1"
                         source.EC = "450"
                         SharedState.blnMessageFor9xCopyMeetitem = True
                         TestHost.Answer(DialogResult.Yes)
                         For i = 1 To 9
                             Dim copy = DrillingHelpers.CreateDrillingRecord(source, proj)
                             proj.AddSIKB2000Drilling(copy, True)
                             SharedState.blnMessageFor9xCopyMeetitem = False
                         Next
                         SharedState.blnMessageFor9xCopyMeetitem = True
                         Assert.Equal(1, TestHost.Dialogs.Count)
                         Assert.Equal(Enumerable.Range(1, 10), proj.SIKB2000Drillings.Select(Function(d) d.ID))
                         Dim last = proj.SIKB2000Drillings(9)
                         Assert.Equal("B1", last.DrillingName)
                         Assert.Null(last.Lattitude)
                         Assert.Null(last.EC)
                         Assert.Null(last.DrillingLevels)
                         Assert.Equal(2, source.DrillingLevels.Length)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ' ------------------------------------------------------------ issue 7, job 2: layer editors and transfers

    ''' <summary>
    ''' The layer menu's natural admixtures button opens SoilLayerForm: the roots choice made is
    ''' stored as its code, admixtures left alone stay empty, and the next opening shows the choice.
    ''' </summary>
    <Fact>
    Public Sub NaturalAdmixturesAreStoredAndShownAgain()
        TestHost.Run(Sub()
                         Dim proj = NewProject(1)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim level = drilling.DrillingLevels(0)
                         Dim menu = OpenLayerMenu(proj, drilling, level)
                         Dim chosen As String = Nothing
                         Drive(Of SoilLayerForm)(Sub(f)
                                                     Dim roots = CType(f.BackgroundPanel.Controls("cboNB2"), ComboBox)
                                                     roots.SelectedIndex = 2
                                                     chosen = roots.Text
                                                     f.ReadyMenuItem.PerformClick()
                                                 End Sub)
                         menu.NaturalInclusionsButton.PerformClick()
                         Assert.Equal(DrillingHelpers.TranslateLayerName(chosen), level.NB_Roots)
                         Assert.Null(level.NB_Mud)
                         Dim shown As Integer = -1
                         Drive(Of SoilLayerForm)(Sub(f)
                                                     shown = CType(f.BackgroundPanel.Controls("cboNB2"), ComboBox).SelectedIndex
                                                     f.Close()
                                                 End Sub)
                         menu.NaturalInclusionsButton.PerformClick()
                         Assert.Equal(2, shown)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>The layer menu's three sample buttons open the lab transfer for the layer, each under its own sample name.</summary>
    <Theory>
    <InlineData("CollectSamplesButton", "Verzamelmonster")>
    <InlineData("FineFractionButton", "Fijne fractie")>
    <InlineData("CoarseFractionButton", "Grove fractie")>
    Public Sub LayerMenuOpensTheLabTransferUnderTheSampleName(ByVal button As String, ByVal sampleName As String)
        TestHost.Run(Sub()
                         SharedState.strLabArray = New String() {"Lab A", ""}
                         Dim proj = NewProject(1)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim level = drilling.DrillingLevels(0)
                         Dim menu = OpenLayerMenu(proj, drilling, level)
                         Dim shown As String = Nothing
                         Dim shownLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel = Nothing
                         Collecting(Sub()
                                                         Drive(Of LabTransferForm)(Sub(f)
                                                                                       shown = f.strSampleName
                                                                                       shownLevel = f.curDrillingLevel
                                                                                       f.Close()
                                                                                   End Sub)
                                                         CType(menu.GetType().GetProperty(button, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(menu), Button).PerformClick()
                                                     End Sub)
                         Assert.Equal(sampleName, shown)
                         Assert.Same(level, shownLevel)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ' ------------------------------------------------------------ issue 7, job 3: drilling details, groundwater

    ''' <summary>
    ''' The drilling details, opened as the drilling log's details button opens them (after the
    ''' log's Load has filled the surface types). Its text boxes pass every change through
    ''' NormalizeTextInput, which rebuilds the focused box's text from StripLineBreaks' and its own
    ''' starting values; both are hidden texts, so the rebuilt text always differs and the box
    ''' changes itself again without end (the screen hangs; the first change to reach a focused
    ''' box, in Load or the user's first edit, starts it). The safety net breaks that off.
    ''' </summary>
    <Fact>
    Public Sub DrillingDetailsRewriteAFocusedBoxWithoutEnd()
        TestHost.Run(Sub()
                         Dim proj = NewProject(1)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim drillingLog As New DrillingForm
                         drillingLog.curProject = proj
                         Collecting(Sub() drillingLog.Show())
                         drillingLog.Hide()
                         Dim f As New DrillingEntryForm
                         f.curProject = proj
                         f.curDrilling = drilling
                         f.intcurDrillingID = drilling.ID
                         StopEndlessTextChanges(f)
                         Collecting(Sub() f.Show())
                         f.WorkingWaterTextBox.Focus()
                         Dim edit = Attempt(Sub() f.WorkingWaterTextBox.Text = "35")
                         f.Hide()
                         Assert.IsType(Of InvalidOperationException)(edit)
                         Assert.StartsWith("endless TextChanged", edit.Message)
                         Assert.Null(drilling.UsedWorkingWater)
                     End Sub)
    End Sub

    ''' <summary>
    ''' The groundwater readings (EntryForm2), opened as the drilling details open them for a new
    ''' sample of a gauge tube: while no groundwater colour has been chosen yet, Load stops filling
    ''' the colour list, because the shared colour (still Nothing) is compared with a hidden "none"
    ''' text and then inserted into the list.
    ''' </summary>
    <Fact>
    Public Sub GroundwaterReadingsStopOnTheSharedColourNotChosenYet()
        TestHost.Run(Sub()
                         Dim proj = NewProject(1)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim tube As New B2B6DataProjectSIKB2000DrillingGaugeTube With {.ID = 1}
                         drilling.AddGaugeTube(tube, False)
                         tube.AddGroundWaterSample(New B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample With {.ID = 1}, False)
                         SharedState.strKleurGrondwater = Nothing
                         Dim f As New EntryForm2
                         f.curProject = proj
                         f.curDrilling = drilling
                         f.curGaugetube = tube
                         f.intcurGWMID = 1
                         StopEndlessTextChanges(f)
                         Dim loadErrors = Collecting(Sub() f.Show())
                         f.Hide()
                         Dim stop1 = Assert.IsType(Of ArgumentNullException)(loadErrors.Single())
                         Assert.Contains("PopulateComboBoxes", stop1.StackTrace)
                     End Sub)
    End Sub

    ''' <summary>
    ''' The groundwater readings with whole numbers typed and the decimal boxes left empty (pH 7,
    ''' temperature 12, O2 5, redox 150): the barcodes item commits them as typed, with no
    ''' trailing separator.
    ''' </summary>
    <Fact>
    Public Sub GroundwaterReadingsWithoutDecimalsAreStoredWithoutSeparator()
        TestHost.Run(Sub()
                         SharedState.strLabArray = New String() {"Lab A", "Nieuwe invoeren"}
                         Dim proj = NewProject(1)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim tube As New B2B6DataProjectSIKB2000DrillingGaugeTube With {.ID = 1}
                         drilling.AddGaugeTube(tube, False)
                         Dim water As New B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample With {.ID = 1}
                         tube.AddGroundWaterSample(water, False)
                         SharedState.strKleurGrondwater = "bruin"
                         SharedState.strAfwijkingGrondwater = "geen"
                         Dim f As New EntryForm2
                         f.curProject = proj
                         f.curDrilling = drilling
                         f.curGaugetube = tube
                         f.intcurGWMID = 1
                         StopEndlessTextChanges(f)
                         Drive(Of GroundWaterSampleForm)(Sub(b) b.Close())
                         Dim errors = Collecting(Sub()
                                                     f.Show()
                                                     f.phTextBox.Text = "7"
                                                     f.phDecimalTextBox.Text = ""
                                                     f.temperatureTextBox.Text = "12"
                                                     f.temperatureDecimalTextBox.Text = ""
                                                     f.oxygenTextBox.Text = "5"
                                                     f.oxygenDecimalTextBox.Text = ""
                                                     f.redoxTextBox.Text = "150"
                                                     f.redoxDecimalTextBox.Text = ""
                                                     f.barcodesMenuItem.PerformClick()
                                                     f.Hide()
                                                 End Sub)
                         SharedState.strKleurGrondwater = Nothing
                         SharedState.strAfwijkingGrondwater = Nothing
                         Assert.Empty(errors)
                         Assert.Equal("7", water.pH)
                         Assert.Equal("12", water.Temperature)
                         Assert.Equal("5", water.O2)
                         Assert.Equal("150", water.Redox)
                     End Sub)
    End Sub

    ''' <summary>
    ''' The groundwater sample's barcodes (GroundWaterSampleForm), opened as the groundwater
    ''' readings screen opens it for the gauge tube's sample: a scanned barcode goes to the lab
    ''' with the groundwater matrix, and the screen closes.
    ''' </summary>
    <Fact>
    Public Sub GroundwaterSampleBarcodeGoesToTheLab()
        TestHost.Run(Sub()
                         SharedState.strLabArray = New String() {"Lab A", "Nieuwe invoeren"}
                         SharedState.strLab = "Lab A"
                         Dim proj = NewProject(1)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim tube As New B2B6DataProjectSIKB2000DrillingGaugeTube With {.ID = 1, .DepthFilterTop = "1", .DepthFilterBottom = "2"}
                         drilling.AddGaugeTube(tube, False)
                         Dim water As New B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample With {.ID = 1, .IdCreationDate = "2024/03/05 10:00:00"}
                         tube.AddGroundWaterSample(water, False)
                         Dim closed As Boolean
                         Drive(Of GroundWaterSampleForm)(Sub(f)
                                                             f.txtBarcode.Text = "GW001"
                                                             f.cmdNaarLab.PerformClick()
                                                             f.Close()
                                                             closed = Not f.Visible
                                                         End Sub)
                         Using f As New GroundWaterSampleForm
                             f.curProject = proj
                             f.curDrilling = drilling
                             f.curPeilbuis = tube
                             f.intcurGWMID = water.ID
                             f.ShowDialog()
                         End Using
                         Dim barcode = water.BarcodeSamples.Single()
                         Assert.Equal("GW001", barcode.Barcode)
                         Assert.Equal("Lab A", barcode.TransportedToLab)
                         Assert.Equal(StringDecoder.Decode(490694864), barcode.Matrix)
                         Assert.True(closed)
                         Assert.Equal(0, TestHost.Unexpected)
                         SharedState.strLab = Nothing
                     End Sub)
    End Sub

    ' ------------------------------------------------------------ issue 7, job 4: layer samples

    ''' <summary>
    ''' The layer menu's samples button: a scanned barcode goes to the chosen lab or is kept, a
    ''' kept one is moved to a new lab typed in (which joins the lab list), and closing stores the
    ''' remark. The stirred/sample-tube flags are written as the first commit's empty literals.
    ''' </summary>
    <Fact>
    Public Sub LayerSamplesGoToALabOrAreKept()
        TestHost.Run(Sub()
                         ' The lab list as the start leaves it: the known labs, then the entry for a new lab.
                         SharedState.strLabArray = New String() {"Lab A", ""}
                         Dim proj = NewProject(1)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim level = drilling.DrillingLevels(0)
                         Dim menu = OpenLayerMenu(proj, drilling, level)
                         Drive(Of SampleEntryForm)(Sub(f)
                                                       f.LabComboBox.SelectedIndex = 0
                                                       f.BarcodeTextBox.Text = "AB123"
                                                       f.LabButton.PerformClick()
                                                       f.BarcodeTextBox.Text = "AB124"
                                                       f.SaveButton.PerformClick()
                                                       f.LabComboBox.SelectedIndex = 1
                                                       f.LabTextBox.Text = "Lab N"
                                                       f.BarcodeTextBox.Focus()
                                                       f.SaveBarcodeList.SelectedIndex = 0
                                                       f.MoveToLabMenuItem.PerformClick()
                                                       f.RemarkTextBox.Text = "zand nat"
                                                       f.Close()
                                                   End Sub)
                         menu.LayerSamplesBarcodesButton.PerformClick()
                         Dim samples = level.BarcodeSamples
                         Assert.Equal(2, samples.Length)
                         Assert.Equal("AB123", samples(0).Barcode)
                         Assert.Equal("Lab A", samples(0).TransportedToLab)
                         Assert.Equal("AB124", samples(1).Barcode)
                         Assert.Equal("Lab N", samples(1).TransportedToLab)
                         Assert.Equal(New String() {"Lab A", "Lab N", ""}, SharedState.strLabArray)
                         Assert.Contains("Lab N", SharedState.myB2B6Data.AdditionalLabs)
                         Assert.Equal("zand nat", level.LayerRemark)
                         Assert.Equal(0, TestHost.Unexpected)
                         SharedState.strLab = Nothing
                     End Sub)
    End Sub

    ' ------------------------------------------------------------ issue 7, job 5: test trench

    ''' <summary>
    ''' The layer menu's test trench button: the trench is created with the sampler and the
    ''' sizes, sieve and dry matter typed; a dry matter above 100 keeps the screen open with a
    ''' message until it is corrected.
    ''' </summary>
    <Fact>
    Public Sub TestTrenchStoresItsValuesAndRefusesDryMatterAbove100()
        TestHost.Run(Sub()
                         SharedState.strMonsternemersArray(1, 1) = "Jansen"
                         Dim proj = NewProject(1)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim level = drilling.DrillingLevels(0)
                         Dim menu = OpenLayerMenu(proj, drilling, level)
                         Dim refused As Boolean
                         Drive(Of TestTrenchForm)(Sub(f)
                                                      f.TxtTrenchLength.Text = "200"
                                                      f.TxtTrenchWidth.Text = "80"
                                                      f.TxtSieve.Text = "20"
                                                      f.TxtDryMaterial.Text = "120"
                                                      TestHost.Answer(DialogResult.OK)
                                                      f.Close()
                                                      refused = f.Visible
                                                      f.TxtDryMaterial.Text = "85"
                                                      f.Close()
                                                  End Sub)
                         menu.TrenchDetailsButton.PerformClick()
                         Assert.True(refused)
                         Dim trench = level.TestTrench
                         Assert.NotNull(trench)
                         Assert.Equal("200", trench.TrenchLength)
                         Assert.Equal("80", trench.TrenchWidth)
                         Assert.Equal("20", trench.Sieve)
                         Assert.Equal("85", trench.LevelDryMaterial)
                         Assert.Equal("Jansen", trench.Sampletaker1)
                         Assert.Equal(1, Messages().Count)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' The test trench after the groundwater readings' smell box has left the shared SIP flag set:
    ''' the keyboard it opens stays open.
    ''' </summary>
    <Fact>
    Public Sub TestTrenchKeyboardStaysOpenAfterTheSmellBox()
        TestHost.Run(Sub()
                         Dim proj = NewProject(1)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim level = drilling.DrillingLevels(0)
                         TestHost.TapTheSmellBox()
                         ' Edit tracking on, as every screen opened earlier leaves it.
                         SharedState.blnTextBoxChanged = True
                         Dim menu = OpenLayerMenu(proj, drilling, level)
                         Dim keyboard As Boolean = False
                         Drive(Of TestTrenchForm)(Sub(f)
                                                      f.InputPanel.Enabled = True
                                                      keyboard = My.Forms.MainForm.SIP.Enabled
                                                      f.Close()
                                                  End Sub)
                         menu.TrenchDetailsButton.PerformClick()
                         Assert.True(keyboard)
                     End Sub)
    End Sub

    ' ------------------------------------------------------------ issue 7, job 6: drilling-log settings

    ''' <summary>The registry key WriteRegistryValue stores the drilling-log settings under (hidden names, as the program builds them).</summary>
    Private Shared Function SettingsWritten(ByVal name As String) As String
        Using key = Registry.LocalMachine.OpenSubKey(Global.Resources.StringDecoder2.Decode(1261223888)).OpenSubKey(StringDecoder2.DecodeString(490695344))
            Return CStr(key.GetValue(name))
        End Using
    End Function

    ''' <summary>
    ''' The start screen's "other settings" item opens MiscSettingsForm without a project; closing
    ''' it writes every flag and the naming of copies. Reading them back (Load, and
    ''' CreateDrillingRecord) goes through ReadRegistryValue, whose key path is another hidden
    ''' text than WriteRegistryValue's, so the next opening shows the defaults again.
    ''' </summary>
    <Fact>
    Public Sub DrillingLogSettingsAreWrittenOnClose()
        TestHost.Run(Sub()
                         Dim start As New MainForm
                         Dim proj0 = NewProject(0)
                         Dim shownAgain As Boolean = True
                         Dim settingsProject As B2B6DataProject = proj0
                         Drive(Of MiscSettingsForm)(Sub(f)
                                                        settingsProject = f.curProject
                                                        f.LevelsCheckBox.Checked = True
                                                        f.TestTrenchCheckBox.Checked = True
                                                        f.ReferenceSurfaceCheckBox.Checked = False
                                                        f.NoConfirmationCheckBox.Checked = True
                                                        f.NameModeComboBox.SelectedIndex = 1
                                                        f.ReadyMenuItem.PerformClick()
                                                    End Sub)
                         start.cmdDiverseBoorstaatSettings.PerformClick()
                         Assert.Null(settingsProject)
                         Assert.Equal("True", SettingsWritten(Global.Resources.StringDecoder2.Decode(1261223584)))
                         Assert.Equal("True", SettingsWritten(Global.Resources.StringDecoder2.Decode(1261223596)))
                         Assert.Equal("False", SettingsWritten(Global.Resources.StringDecoder2.Decode(1261221963)))
                         Assert.Equal("True", SettingsWritten(Global.Resources.StringDecoder.GetString(1261223843)))
                         Assert.Equal(Global.Resources.StringDecoder3.GetString(1261223846), SettingsWritten(StringDecryptor.DecodeString(1261223150)))
                         Drive(Of MiscSettingsForm)(Sub(f)
                                                        shownAgain = f.LevelsCheckBox.Checked
                                                        f.Close()
                                                    End Sub)
                         start.cmdDiverseBoorstaatSettings.PerformClick()
                         Assert.False(shownAgain)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ' ------------------------------------------------------------ issue 7 job 7, issue 8 job 4: saving the data file

    ''' <summary>
    ''' Each screen's save item stores its entries and hands over to MainForm2's save, which stops
    ''' where it stops for every screen: the data file's folder is found by a hidden separator, so
    ''' the path is refused with a message and nothing is written.
    ''' </summary>
    <Theory>
    <InlineData("DrillingMenuForm")>
    <InlineData("TestTrenchForm")>
    <InlineData("SampleEntryForm")>
    <InlineData("SampleBarcodeForm")>
    <InlineData("GroundWaterSampleForm")>
    Public Sub SaveFromTheScreenHandsOverToTheDataFileSave(ByVal screen As String)
        TestHost.Run(Sub()
                         SharedState.strLabArray = New String() {"Lab A", ""}
                         Dim proj = NewProject(1)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim level = drilling.DrillingLevels(0)
                         SharedState.strFilespec = Path.Combine(TestHost.Folder, "project.xml")
                         Dim save As MenuItem
                         Select Case screen
                             Case "DrillingMenuForm"
                                 save = OpenLayerMenu(proj, drilling, level).SaveMenuItem
                             Case "TestTrenchForm"
                                 Dim f As New TestTrenchForm With {.curProject = proj, .curDrilling = drilling, .curDrillingLevel = level}
                                 f.Show()
                                 f.TxtSieve.Text = "16"
                                 save = f.MnuSave
                             Case "SampleEntryForm"
                                 Dim f As New SampleEntryForm With {.curProject = proj, .curDrilling = drilling, .curDrillingLevel = level}
                                 f.Show()
                                 f.RemarkTextBox.Text = "klei"
                                 save = f.SaveMenuItem
                             Case "SampleBarcodeForm"
                                 Dim f As New SampleBarcodeForm With {.curProject = proj, .curIndividualSample = NewSample(proj)}
                                 f.Show()
                                 save = f.SaveFileMenuItem
                             Case Else
                                 Dim tube As New B2B6DataProjectSIKB2000DrillingGaugeTube With {.ID = 1}
                                 drilling.AddGaugeTube(tube, False)
                                 Dim f As New GroundWaterSampleForm With {.curProject = proj, .curDrilling = drilling, .curPeilbuis = tube}
                                 f.Show()
                                 save = f.cmdBestandOpslaan
                         End Select
                         TestHost.Answer(DialogResult.OK)
                         save.PerformClick()
                         Assert.Contains(StringDecoder2.DecodeString(490695368), Messages().Single())
                         Assert.False(File.Exists(SharedState.strFilespec))
                         If screen = "TestTrenchForm" Then Assert.Equal("16", level.TestTrench.Sieve)
                         If screen = "SampleEntryForm" Then Assert.Equal("klei", level.LayerRemark)
                         Assert.Equal(0, TestHost.Unexpected)
                         SharedState.strLab = Nothing
                     End Sub)
    End Sub

    ' ------------------------------------------------------------ issue 8, job 1: fast entry

    ''' <summary>
    ''' The tool menu's fast drilling button: frm3fast's Load builds the tab-0 menus and the
    ''' drilling list, then stops reading the drilling ID back from the list entry (ParseLabCode,
    ''' hidden separator). Its drilling commands first check the drilling name, and that check
    ''' refuses every name (it tests Contains with the first commit's empty literal), so "add"
    ''' leaves the project as it was and closing is refused; the summary and the settings items
    ''' run.
    ''' </summary>
    <Fact>
    Public Sub FastEntryStopsAtTheHiddenSeparatorAndItsNameCheckButSummaryAndSettingsRun()
        TestHost.Run(Sub()
                         Dim proj = NewProject(2)
                         ' Edit tracking on, as every screen opened earlier leaves it.
                         SharedState.blnTextBoxChanged = True
                         Dim menu As New MainMenuForm
                         menu.curProject = proj
                         menu.Show()
                         Dim report As String = Nothing
                         Dim settingsProject As B2B6DataProject = Nothing
                         Dim addRefused As Boolean
                         Dim closeRefused As Boolean
                         Dim loadErrors = Collecting(Sub()
                                                         Drive(Of frm3fast)(Sub(f)
                                                                                StopEndlessTextChanges(f)
                                                                                Dim drillingMenu = f.CommandsMenuItem.MenuItems(0)
                                                                                TestHost.Answer(DialogResult.OK)
                                                                                drillingMenu.MenuItems(0).PerformClick()
                                                                                addRefused = Messages().Count = 1
                                                                                Drive(Of frm0Info)(Sub(i)
                                                                                                       report = i.txtInfoText.Text
                                                                                                       i.Close()
                                                                                                   End Sub)
                                                                                drillingMenu.MenuItems(4).PerformClick()
                                                                                Drive(Of MiscSettingsForm)(Sub(s)
                                                                                                               settingsProject = s.curProject
                                                                                                               s.Close()
                                                                                                           End Sub)
                                                                                drillingMenu.MenuItems(5).PerformClick()
                                                                                TestHost.Answer(DialogResult.OK)
                                                                                f.Close()
                                                                                closeRefused = f.Visible
                                                                                f.Hide()
                                                                            End Sub)
                                                         Attempt(Sub() menu.cmd2000BodemonderzoekFast.PerformClick())
                                                     End Sub)
                         Dim stop1 = Assert.IsType(Of InvalidCastException)(loadErrors(0))
                         Assert.Contains("ParseLabCode", stop1.StackTrace)
                         Assert.True(addRefused)
                         Assert.Equal(2, proj.SIKB2000Drillings.Length)
                         Assert.Contains("B1", report)
                         Assert.Contains("B2", report)
                         Assert.Same(proj, settingsProject)
                         Assert.True(closeRefused)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' A fast-entry screen built but not loaded (its Load stops on the hidden separator), working
    ''' on the given drilling and layer.
    ''' </summary>
    Private Shared Function FastEntryFor(ByVal drilling As B2B6DataProjectSIKB2000Drilling, ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As frm3fast
        Dim f As New frm3fast
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        GetType(frm3fast).GetField("_drilling", flags).SetValue(f, drilling)
        GetType(frm3fast).GetField("_drillingLevel", flags).SetValue(f, level)
        Return f
    End Function

    ''' <summary>frm3fast's layer checks, run when the layer-description tab is left.</summary>
    Private Shared Function ValidateLayer(ByVal f As frm3fast) As Boolean
        Return CBool(GetType(frm3fast).GetMethod("ValidateDrillingInputs", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing))
    End Function

    ''' <summary>
    ''' The layer's depths and shares: a top depth is required, the bottom may not lie above the
    ''' top, and gravel, sand, loam and clay together may reach 100 but not more.
    ''' </summary>
    <Theory>
    <InlineData("50", "100", "10", "20", "30", "40", True)>
    <InlineData("", "100", "", "", "", "", False)>
    <InlineData("100", "80", "", "", "", "", False)>
    <InlineData("50", "50", "40", "30", "20", "15", False)>
    Public Sub FastEntryLayerChecksDepthsAndShares(ByVal top As String, ByVal bottom As String, ByVal gravel As String, ByVal sand As String, ByVal loam As String, ByVal clay As String, ByVal valid As Boolean)
        TestHost.Run(Sub()
                         Dim proj = NewProject(1)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim level = drilling.DrillingLevels(0)
                         level.DepthBottom = bottom
                         Dim f = FastEntryFor(drilling, level)
                         f.DepthFromTextBox.Text = top
                         f.DepthToTextBox.Text = bottom
                         f.GravelTextBox.Text = gravel
                         f.PeatTextBox.Text = sand
                         f.ClayTextBox.Text = loam
                         f.LoamTextBox.Text = clay
                         ' The level box must be filled unless the type box holds one hidden value.
                         f.LevelBox.Text = "1"
                         If Not valid Then TestHost.Answer(DialogResult.OK)
                         Assert.Equal(valid, ValidateLayer(f))
                         Assert.Equal(If(valid, 0, 1), Messages().Count)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' A changed bottom depth is checked against the next layer: up to that layer's bottom the
    ''' user is asked, and Yes moves the next layer's top along; deeper than its bottom is refused.
    ''' </summary>
    <Theory>
    <InlineData("80", True, "80")>
    <InlineData("120", False, "50")>
    Public Sub FastEntryMovesTheNextLayerTopWithAChangedBottom(ByVal bottom As String, ByVal valid As Boolean, ByVal nextTop As String)
        TestHost.Run(Sub()
                         Dim proj = NewProject(1, 2)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim f = FastEntryFor(drilling, drilling.DrillingLevels(0))
                         f.DepthFromTextBox.Text = "0"
                         f.DepthToTextBox.Text = bottom
                         f.LevelBox.Text = "1"
                         TestHost.AnswerPanel(6)
                         TestHost.Answer(DialogResult.OK)
                         Dim result = ValidateLayer(f)
                         Assert.Equal(valid, result)
                         Assert.Equal(nextTop, drilling.DrillingLevels(1).DepthTop)
                         Assert.Equal("50", drilling.DrillingLevels(0).DepthBottom)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' A bottom depth cleared on a layer with a layer below it is refused with the empty-bottom
    ''' message, and the next layer keeps its top.
    ''' </summary>
    <Fact>
    Public Sub FastEntryRefusesAClearedBottomAboveTheNextLayer()
        TestHost.Run(Sub()
                         Dim proj = NewProject(1, 2)
                         Dim drilling = proj.SIKB2000Drillings(0)
                         Dim f = FastEntryFor(drilling, drilling.DrillingLevels(0))
                         f.DepthFromTextBox.Text = "0"
                         f.DepthToTextBox.Text = ""
                         f.LevelBox.Text = "1"
                         TestHost.Answer(DialogResult.OK)
                         Assert.False(ValidateLayer(f))
                         Assert.Equal(SharedState.strDialogTitle & ": " & Global.Resources.StringDecoder2.Decode(1261223162), Messages().Single())
                         Assert.Equal("50", drilling.DrillingLevels(1).DepthTop)
                         Assert.Equal("50", drilling.DrillingLevels(0).DepthBottom)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ' ------------------------------------------------------------ issue 8, job 2: individual samples

    Private Shared Function NewSample(ByVal proj As B2B6DataProject) As B2B6DataProjectIndividualSample
        Dim sample As New B2B6DataProjectIndividualSample With {.ID = 1, .SampleName = "M1", .HandheldEditLock = "False"}
        proj.AddIndividualSample(sample, False)
        Return sample
    End Function

    ''' <summary>
    ''' The tool menu's individual samples button: the sample screen's Load binds the sample list
    ''' and stops reading the sample number back from it (CInt of the list text, whose display
    ''' member is a hidden text). Every command that leaves the current sample (new sample,
    ''' closing) first validates it, and the coordinate part of that check (JoinParts starts from a
    ''' hidden text) counts every position as above 90: a new sample is refused with that message
    ''' and the project keeps its one sample.
    ''' </summary>
    <Fact>
    Public Sub IndividualSamplesStopAtTheHiddenDisplayMemberAndTheCoordinateCheck()
        TestHost.Run(Sub()
                         Dim proj = NewProject(0)
                         NewSample(proj)
                         Dim menu As New MainMenuForm
                         menu.curProject = proj
                         menu.Show()
                         Dim newRefused As Boolean
                         Dim closeRefused As Boolean
                         Dim loadErrors = Collecting(Sub()
                                                         Drive(Of SampleEntryForm2)(Sub(f)
                                                                                        ' "New" runs only while no message panel is open; Start disposes the
                                                                                        ' setup's panel behind its checks (the test host does not).
                                                                                        SharedState.MessagePanel.Dispose()
                                                                                        f.txtName.Text = "M1"
                                                                                        TestHost.Answer(DialogResult.OK)
                                                                                        f.SaveMenuItem.PerformClick()
                                                                                        newRefused = Messages().Count = 1
                                                                                        TestHost.Answer(DialogResult.OK)
                                                                                        f.Close()
                                                                                        closeRefused = f.Visible
                                                                                        f.Hide()
                                                                                    End Sub)
                                                         Attempt(Sub() menu.cmdIndividueleMonsters.PerformClick())
                                                     End Sub)
                         Dim stop1 = Assert.IsType(Of InvalidCastException)(loadErrors(0))
                         Assert.Contains("CreateSample", stop1.StackTrace)
                         Assert.True(newRefused)
                         Assert.StartsWith(SharedState.strDialogTitle & ": The entry for easting", Messages()(0))
                         Assert.Equal(1, proj.IndividualSamples.Length)
                         Assert.True(closeRefused)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ' ------------------------------------------------------------ issue 8, job 3: sample barcodes and the check digit

    ''' <summary>SampleBarcodeForm for an individual sample, as the sample screen's barcode button opens it.</summary>
    Private Shared Sub OpenSampleBarcodes(ByVal proj As B2B6DataProject, ByVal sample As B2B6DataProjectIndividualSample, ByVal body As Action(Of SampleBarcodeForm))
        Drive(Of SampleBarcodeForm)(body)
        Using f As New SampleBarcodeForm
            f.curProject = proj
            f.curIndividualSample = sample
            f.strMatrix = "grond"
            f.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Scanned barcodes go to the chosen lab or are kept; a kept one is moved to a new lab typed
    ''' in (which joins the lab list) and back, one is removed, and closing stores the remark.
    ''' </summary>
    <Fact>
    Public Sub SampleBarcodesGoToALabAreKeptMovedAndRemoved()
        TestHost.Run(Sub()
                         ' The lab list and the current lab as the start leaves them.
                         SharedState.strLabArray = New String() {"Lab A", "<Nieuw lab>"}
                         SharedState.strLab = "Lab A"
                         Dim proj = NewProject(0)
                         Dim sample = NewSample(proj)
                         ' Removing a barcode the project uses elsewhere asks first.
                         TestHost.AnswerPanel(6)
                         OpenSampleBarcodes(proj, sample, Sub(f)
                                                              f.BarcodeTextBox.Text = "AB125"
                                                              f.ToLabButton.PerformClick()
                                                              f.BarcodeTextBox.Text = "AB126"
                                                              f.SaveButton.PerformClick()
                                                              f.BarcodeTextBox.Text = "AB127"
                                                              f.SaveButton.PerformClick()
                                                              f.LabComboBox.SelectedIndex = 1
                                                              f.LabTextBox.Text = "Lab N"
                                                              f.BarcodeTextBox.Focus()
                                                              f.SavedBarcodeListBox.SelectedItem = "AB126"
                                                              f.MoveBarcodeToLabMenuItem.PerformClick()
                                                              f.SavedBarcodeListBox.SelectedItem = "AB127"
                                                              f.RemoveSelectedBarcodeMenuItem.PerformClick()
                                                              f.RemarkTextBox.Text = "bij de sloot"
                                                              f.Close()
                                                          End Sub)
                         Dim samples = sample.BarcodeSamples
                         Assert.Equal(New String() {"AB125", "AB126"}, samples.Select(Function(b) b.Barcode).ToArray())
                         Assert.Equal("Lab A", samples(0).TransportedToLab)
                         Assert.Equal("Lab N", samples(1).TransportedToLab)
                         Assert.Equal("grond", samples(1).Matrix)
                         Assert.Equal(New String() {"Lab A", "Lab N", "<Nieuw lab>"}, SharedState.strLabArray)
                         Assert.Equal("bij de sloot", sample.Remark)
                         Assert.Equal(0, TestHost.Unexpected)
                         SharedState.strLab = Nothing
                     End Sub)
    End Sub

    ''' <summary>The keys of a barcode scanned into the barcode box, ending with Enter.</summary>
    Private Shared Sub Scan(ByVal f As Form, ByVal box As TextBox, ByVal code As String)
        box.Focus()
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each c As Char In code & ChrW(13)
            ' The form sees each key first (KeyPreview); a key it leaves unhandled is typed into the box.
            Dim e As New KeyPressEventArgs(c)
            onKeyPress.Invoke(f, New Object() {e})
            If Not e.Handled AndAlso AscW(c) > 31 Then box.Text &= c
        Next
    End Sub

    ''' <summary>
    ''' The Code 39 check digit: with the check switched on from the menu, a scanned barcode loses
    ''' its check character; without, it is kept whole. (The table that maps characters to their
    ''' Code 39 values is hidden, so with the placeholder every character counts 0 and every check
    ''' character passes.)
    ''' </summary>
    <Theory>
    <InlineData(True, "ABC1", "ABC")>
    <InlineData(False, "ABC1", "ABC1")>
    Public Sub ScannedBarcodeLosesItsCheckCharacterWhenTheCheckIsOn(ByVal checkOn As Boolean, ByVal scanned As String, ByVal stored As String)
        TestHost.Run(Sub()
                         SharedState.strLabArray = New String() {"Lab A", "<Nieuw lab>"}
                         Dim proj = NewProject(0)
                         Dim sample = NewSample(proj)
                         OpenSampleBarcodes(proj, sample, Sub(f)
                                                              If checkOn Then f.ToggleCheckDigitMenuItem.PerformClick()
                                                              f.BarcodeTextBox.Text = ""
                                                              Scan(f, f.BarcodeTextBox, scanned)
                                                              f.SaveButton.PerformClick()
                                                              f.Close()
                                                          End Sub)
                         Assert.Equal(stored, sample.BarcodeSamples.Single().Barcode)
                         Assert.Equal(0, TestHost.Unexpected)
                         SharedState.strLab = Nothing
                     End Sub)
    End Sub

End Class

Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports [Shared]
Imports EvraNo
Imports L = LayerTests

''' <summary>
''' Asbestos inspection (AsbestosInspectionForm, its details frmA11) and lab transfer of a
''' layer's samples (LabTransferForm), issue 16. The inspection screen is opened the way
''' MainMenuForm's asbestos button opens it once its licence check has passed; the lab screen
''' through DrillingMenuForm's collect-sample button.
''' </summary>
Public Class AsbestosTests

    ''' <summary>
    ''' MainMenuForm's asbestos button behind its check: the tab flag held False around the dialog.
    ''' prepare runs on the new screen before it loads; body drives it once it is on screen.
    ''' </summary>
    Private Shared Sub OpenInspections(ByVal proj As B2B6DataProject, ByVal body As Action(Of AsbestosInspectionForm), Optional ByVal prepare As Action(Of AsbestosInspectionForm) = Nothing)
        L.Drive(Of AsbestosInspectionForm)(body)
        SharedState.blnTabIndexChanged = False
        Using frm As New AsbestosInspectionForm
            frm.curProject = proj
            If prepare IsNot Nothing Then prepare(frm)
            frm.ShowDialog()
        End Using
        SharedState.blnTabIndexChanged = True
    End Sub

    ''' <summary>
    ''' Job 1, first step: a project without inspections gets inspection 1, named "1", listed in
    ''' the inspection combo. The load then looks the inspection up by the number before the
    ''' combo text's separator (ParseLabCode): the separator is a hidden character and the number
    ''' starts from a hidden value, so with the placeholders CInt overflows and the load stops.
    ''' </summary>
    <Fact>
    Public Sub OpeningAddsTheFirstInspectionAndStopsAtItsListCode()
        L.RunTest(Sub(caught)
                         Dim proj = L.NewProject()
                         Dim listed As String = Nothing
                         OpenInspections(proj, Sub(a)
                                                           listed = a.CategoryBox.Text
                                                           L.CloseScreen(a)
                                                       End Sub)
                         Dim inspection = Assert.Single(proj.SC540AsbestosInspections)
                         Assert.Equal(1, inspection.ID)
                         Assert.Equal("1", inspection.InspectionName)
                         Assert.StartsWith("1", listed)
                         Assert.EndsWith("1", listed)
                         Dim stop1 = Assert.IsType(Of OverflowException)(caught(0))
                         Assert.Contains("ParseLabCode", stop1.StackTrace)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Jobs 1, 3, 4 and 6 all pass ValidateFieldsVisibility first: the space entry boxes must hold
    ''' their empty texts. Load resets them with hidden texts and the check compares them with
    ''' other hidden texts, so with the placeholders every inspection action, the inspection
    ''' details, the save, leaving tab 0 (to materials and samples) and closing are refused with
    ''' the same message, and nothing changes.
    ''' </summary>
    <Theory>
    <InlineData("new")>
    <InlineData("copy")>
    <InlineData("delete")>
    <InlineData("details")>
    <InlineData("save")>
    <InlineData("materials tab")>
    <InlineData("close")>
    Public Sub InspectionActionsAreRefusedByTheEmptySpaceFieldsCheck(ByVal action As String)
        L.RunTest(Sub(caught)
                         Dim proj = L.NewProject()
                         SharedState.strFilespec = Path.Combine(TestHost.Folder, "project.xml")
                         Dim refusals As List(Of String) = Nothing
                         Dim tab As Integer = -1
                         Dim stillOpen As Boolean
                         Dim unexpected As Integer
                         OpenInspections(proj, Sub(a)
                                                           Dim before = L.Messages().Count
                                                           TestHost.Answer(DialogResult.OK)
                                                           TestHost.Answer(DialogResult.OK)
                                                           Dim inspections = a.ExitMenuItem.MenuItems(0)
                                                           Select Case action
                                                               Case "new" : inspections.MenuItems(0).PerformClick()
                                                               Case "copy" : inspections.MenuItems(1).PerformClick()
                                                               Case "delete" : inspections.MenuItems(2).PerformClick()
                                                               Case "details" : a.SaveMenuItem.PerformClick()
                                                               Case "save" : a.ExitMenuItem.MenuItems(a.ExitMenuItem.MenuItems.Count - 1).MenuItems(0).PerformClick()
                                                               Case "materials tab" : a.MainTabs.SelectedIndex = 1
                                                               Case "close" : a.Close()
                                                           End Select
                                                           refusals = L.Messages().Skip(before).ToList()
                                                           unexpected = TestHost.Dialogs.Count - L.Messages().Count - 1
                                                           tab = a.MainTabs.SelectedIndex
                                                           stillOpen = a.Visible
                                                           L.CloseScreen(a)
                                                       End Sub)
                         Assert.NotEmpty(refusals)
                         Assert.All(refusals, Sub(m) Assert.Equal(StringDecoder.Decode(490695492), m))
                         Assert.Equal(0, unexpected)  ' no other screen (frmA11) opened
                         Assert.True(stillOpen)
                         Assert.Equal(0, tab)
                         Assert.Single(proj.SC540AsbestosInspections)
                         Assert.False(File.Exists(SharedState.strFilespec))
                         Assert.IsType(Of OverflowException)(Assert.Single(caught))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 2: a space typed into the space boxes (type, name; the floor left as it is) is added to
    ''' the inspection. The button then resets the boxes, and the floor box's text filter
    ''' (NormalizeTextInput) starts its result from a hidden value: with the placeholder every
    ''' pass changes the text again, so the screen never settles after the space is stored.
    ''' Moving and deleting spaces look the space up through ParseLabCode like the load.
    ''' </summary>
    <Fact>
    Public Sub AddingASpaceStoresItThenTheFloorBoxNeverSettles()
        L.RunTest(Sub(caught)
                         Dim proj = L.NewProject()
                         Dim settled As Boolean = True
                         OpenInspections(proj, Sub(a)
                                                           a.RegionBox.Text = "Kelder"
                                                           a.PhoneBox.Text = "Ketelruimte"
                                                           Try
                                                               a.CancelButton.PerformClick()
                                                           Catch ex As L.NeverSettles
                                                               settled = False
                                                           End Try
                                                           L.CloseScreen(a)
                                                       End Sub,
                                         Sub(a) L.WatchText(a.AddressBox))
                         Dim space = Assert.Single(proj.SC540AsbestosInspections(0).Spaces)
                         Assert.Equal(1, space.ID)
                         Assert.Equal("Kelder", space.Type)
                         Assert.Equal("Ketelruimte", space.Name)
                         Assert.False(settled)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 1, details: frmA11 opened with the project, the inspection and its ID as the
    ''' inspection screen's details menu opens it once its checks pass (with the placeholders they
    ''' never do, see above). Its load puts the inspection's construction year into a box whose
    ''' text filter (NormalizeTextInput) starts from a hidden value: with the placeholder each
    ''' pass changes the text again, so the details screen never settles and nothing can be
    ''' entered.
    ''' </summary>
    <Fact>
    Public Sub InspectionDetailsOpenButTheYearBoxNeverSettles()
        L.RunTest(Sub(caught)
                         Dim proj = L.NewProject()
                         Dim inspection As New B2B6DataProjectSC540AsbestosInspection With {.ID = 1, .InspectionName = "Hal"}
                         proj.AddSC540AsbestInspection(inspection, False)
                         Dim shownName As String = Nothing
                         L.Drive(Of frmA11)(Sub(d)
                                                shownName = d.lblNaam.Text
                                                L.CloseScreen(d)
                                            End Sub)
                         Using details As New frmA11
                             details.curProject = proj
                             details.curAsbestInspection = inspection
                             details.intcurAsbestinspectionID = inspection.ID
                             L.WatchText(details.txtBouwjaar)
                             details.ShowDialog()
                         End Using
                         Assert.IsType(Of L.NeverSettles)(caught(0))
                         Assert.Equal("Hal", shownName)
                     End Sub)
    End Sub

    ' ------------------------------------------------------------ job 5: lab transfer

    ''' <summary>A layer whose drilling carries a hand-held edit lock, with DrillingMenuForm on screen.</summary>
    Private Shared Function OpenLayerMenu(ByVal editLock As String, ByRef level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As DrillingMenuForm
        Dim drilling As B2B6DataProjectSIKB2000Drilling = Nothing
        level = L.NewLayer(drilling)
        drilling.HandheldEditLock = editLock
        Return L.OpenMenu(drilling, level)
    End Function

    Private Shared Function Samples(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As String
        If level.TestTrench Is Nothing OrElse level.TestTrench.BarcodeSamples Is Nothing Then Return ""
        Return String.Join(";", level.TestTrench.BarcodeSamples.Select(Function(s) s.Barcode & "=" & s.TransportedToLab & "/" & s.Samplename))
    End Function

    ''' <summary>
    ''' Job 5 (and 6): scanned barcodes go to the chosen lab or are kept; they move between the two
    ''' lists and are deleted, all stored on the layer's trench under the button's sample name.
    ''' The save menu then hands over to MainForm2's save, which stops at the hidden folder
    ''' separator (see LayerTests). The screen stores only for a drilling that carries an edit
    ''' lock: the lock value it compares with is an empty literal of the first commit.
    ''' </summary>
    <Fact>
    Public Sub ScannedBarcodesGoToALabOrAreKeptMoveAndAreDeleted()
        L.RunTest(Sub(caught)
                         Dim level As B2B6DataProjectSIKB2000DrillingDrillingLevel = Nothing
                         Dim menu = OpenLayerMenu("office", level)
                         SharedState.strFilespec = Path.Combine(TestHost.Folder, "project.xml")
                         Dim steps As New List(Of String)
                         Dim saveMessages As List(Of String) = Nothing
                         L.Drive(Of LabTransferForm)(Sub(f)
                                                         f.BarcodeTextBox.Text = "B001"
                                                         f.LabComboBox.Text = "LabX"
                                                         f.SendToLabButton.PerformClick()
                                                         f.BarcodeTextBox.Text = "B002"
                                                         f.SaveButton.PerformClick()
                                                         steps.Add(Samples(level))
                                                         f.SavedBarcodeList.Focus()
                                                         f.SavedBarcodeList.SelectedIndex = 0
                                                         f.MoveBarcodeToLabMenuItem.PerformClick()
                                                         steps.Add(Samples(level))
                                                         f.LabBarcodeList.Focus()
                                                         f.LabBarcodeList.SelectedIndex = 0
                                                         f.MoveBarcodeToSavedMenuItem.PerformClick()
                                                         steps.Add(Samples(level))
                                                         f.SavedBarcodeList.Focus()
                                                         f.LabBarcodeList.Focus()
                                                         f.LabBarcodeList.SelectedIndex = 0
                                                         f.DeleteSelectedBarcodeMenuItem.PerformClick()
                                                         steps.Add(Samples(level) & " lab:" & f.LabBarcodeList.Items.Count & " kept:" & f.SavedBarcodeList.Items.Count)
                                                         Dim before = L.Messages().Count
                                                         TestHost.Answer(DialogResult.OK)
                                                         f.SaveFileMenuItem.PerformClick()
                                                         saveMessages = L.Messages().Skip(before).ToList()
                                                         L.CloseScreen(f)
                                                     End Sub)
                         menu.CollectSamplesButton.PerformClick()
                         L.NoneCaught(caught)
                         Assert.Equal({"B001=LabX/Verzamelmonster;B002=/Verzamelmonster",
                                       "B001=LabX/Verzamelmonster;B002=LabX/Verzamelmonster",
                                       "B001=/Verzamelmonster;B002=LabX/Verzamelmonster",
                                       "B001=/Verzamelmonster lab:0 kept:1"}, steps)
                         Assert.Contains(saveMessages, Function(m) m.Contains(DrillingHelpers.GetParentPath(SharedState.strFilespec)))
                         Assert.False(File.Exists(SharedState.strFilespec))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 5 with an ordinary drilling (no edit lock): the screen compares the lock with the empty
    ''' literal, so its inputs are disabled and a barcode sent to a lab is not stored.
    ''' </summary>
    <Fact>
    Public Sub OnADrillingWithoutEditLockNothingIsStored()
        L.RunTest(Sub(caught)
                         Dim level As B2B6DataProjectSIKB2000DrillingDrillingLevel = Nothing
                         Dim menu = OpenLayerMenu(Nothing, level)
                         Dim enabled As Boolean = True
                         L.Drive(Of LabTransferForm)(Sub(f)
                                                         enabled = f.BarcodeTextBox.Enabled Or f.SendToLabButton.Enabled Or f.SaveButton.Enabled
                                                         f.BarcodeTextBox.Text = "B001"
                                                         f.LabComboBox.Text = "LabX"
                                                         GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.SendToLabButton, New Object() {EventArgs.Empty})
                                                         L.CloseScreen(f)
                                                     End Sub)
                         menu.CollectSamplesButton.PerformClick()
                         L.NoneCaught(caught)
                         Assert.False(enabled)
                         Assert.Equal("", Samples(level))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 5: choosing the blank lab entry opens the lab box; a typed lab is added to the lab list
    ''' and the data file's extra labs, and written to the registry as the current lab
    ''' (SaveLabToRegistry). The next start's LoadLabFromRegistry reads that value under another
    ''' hidden value name, so with the placeholders the lab does not come back from there.
    ''' </summary>
    <Fact>
    Public Sub ANewLabIsAddedToTheListsAndWrittenToTheRegistry()
        L.RunTest(Sub(caught)
                         Dim level As B2B6DataProjectSIKB2000DrillingDrillingLevel = Nothing
                         Dim menu = OpenLayerMenu("office", level)
                         Dim lab = "Lab " & Guid.NewGuid().ToString("N").Substring(0, 6)
                         L.Drive(Of LabTransferForm)(Sub(f)
                                                         f.LabComboBox.SelectedIndex = -1
                                                         f.LabTextBox.Text = lab
                                                         GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.LabTextBox, New Object() {EventArgs.Empty})
                                                         L.CloseScreen(f)
                                                     End Sub)
                         menu.CollectSamplesButton.PerformClick()
                         L.NoneCaught(caught)
                         Assert.Contains(lab, SharedState.strLabArray)
                         Assert.Contains(lab, SharedState.myB2B6Data.AdditionalLabs)
                         Using key = Registry.LocalMachine.OpenSubKey(Global.Resources.StringDecoder.GetString(1261223563)).OpenSubKey(StringDecoder3.DecodeString(490695513))
                             Assert.Equal(lab, key.GetValue(Global.Resources.StringDecoder.GetString(1261223738)))
                         End Using
                     End Sub)
    End Sub

    ''' <summary>
    ''' The Code 39 check digit rule of the sample screens: with the check digit switched on from
    ''' the menu, Enter at the end of a scan checks the last character (mod 43 of the others) and
    ''' removes it; switched off, the scan stays as read. (With the placeholders every character
    ''' maps to 0, so every check character counts as right.)
    ''' </summary>
    <Theory>
    <InlineData(True, "AB123")>
    <InlineData(False, "AB123X")>
    Public Sub TheCheckDigitIsRemovedFromAScanOnlyWhenSwitchedOn(ByVal switchedOn As Boolean, ByVal expected As String)
        L.RunTest(Sub(caught)
                         Dim level As B2B6DataProjectSIKB2000DrillingDrillingLevel = Nothing
                         Dim menu = OpenLayerMenu("office", level)
                         Dim scanned As String = Nothing
                         L.Drive(Of LabTransferForm)(Sub(f)
                                                         If switchedOn Then f.ToggleCheckDigitMenuItem.PerformClick()
                                                         f.BarcodeTextBox.Focus()
                                                         f.BarcodeTextBox.Text = "AB123X"
                                                         GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {New KeyPressEventArgs(ChrW(13))})
                                                         scanned = f.BarcodeTextBox.Text
                                                         f.BarcodeTextBox.Text = ""
                                                         L.CloseScreen(f)
                                                     End Sub)
                         menu.CollectSamplesButton.PerformClick()
                         L.NoneCaught(caught)
                         Assert.Equal(expected, scanned)
                     End Sub)
    End Sub

End Class

Imports System.IO
Imports [Shared]
Imports EvraNo
Imports L = LayerTests

''' <summary>
''' Earthwork volume measurements (LevelingVolumeForm) and water-bottom profiles
''' (WaterBottomProfileForm), issue 15, opened the way MainMenuForm's volume and water-bottom
''' buttons open them once their licence checks have passed.
''' </summary>
Public Class SurveyTests

    ' ------------------------------------------------------------ job 1: volume measurements

    ''' <summary>
    ''' Job 1: a project without volume measurements gets "Volumemeting 1" (ID 1, unit from the
    ''' degrees caption), selected in the ID combo and shown by name. The load then shows its north
    ''' direction in a box whose text filter (NormalizeTextInput) starts from a hidden value: with
    ''' the placeholder every pass changes the text again, so the screen never settles and no
    ''' reading can be typed (every reading box has the same filter).
    ''' </summary>
    <Fact>
    Public Sub TheVolumeScreenAddsAFirstMeasurementButItsNorthBoxNeverSettles()
        L.RunTest(Sub(caught)
                         Dim proj = L.NewProject()
                         Dim shown As String = Nothing
                         L.Drive(Of LevelingVolumeForm)(Sub(f)
                                                            shown = f.VolumeIdComboBox.Text & "/" & f.VolumeNameTextBox.Text
                                                            L.CloseScreen(f)
                                                        End Sub)
                         Using frm As New LevelingVolumeForm
                             frm.curProject = proj
                             L.WatchText(frm.txtNoordOp)
                             frm.ShowDialog()
                         End Using
                         Dim volume = Assert.Single(proj.GroundworkVolumeMeasurements)
                         Assert.Equal(1, volume.ID)
                         Assert.Equal("Volumemeting 1", volume.VolumeName)
                         Assert.Equal("Gradn", volume.AngleUnit)
                         Assert.Equal("1/Volumemeting 1", shown)
                         Assert.IsType(Of L.NeverSettles)(caught(0))
                     End Sub)
    End Sub

    ''' <summary>
    ''' The stadia rule the volume screen's live preview and point list rest on: the distance is
    ''' the difference of the upper and lower thread readings (mm) in tenths, the middle reading
    ''' their mean, shown as height in metres.
    ''' </summary>
    <Theory>
    <InlineData("1455", "1450", 0.5, 1452.5)>
    Public Sub ThreadReadingsGiveDistanceAndMiddleReading(ByVal upper As String, ByVal lower As String, ByVal distance As Double, ByVal middle As Double)
        Assert.Equal(distance, DrillingHelpers.GetDifferenceInTenths(upper, lower))
        Assert.Equal(middle, DrillingHelpers.GetAverage(upper, lower))
    End Sub

    ' ------------------------------------------------------------ job 2: water-bottom profiles

    ''' <summary>Two stored profiles, as a data file brings them in.</summary>
    Private Shared Function ProjectWithProfiles() As B2B6DataProject
        Dim proj = L.NewProject()
        proj.AddDwarsProfiel(New B2B6DataProjectWaterBottomTraverseProfile With {.ID = 1, .ProfileName = "Noord"}, False)
        proj.AddDwarsProfiel(New B2B6DataProjectWaterBottomTraverseProfile With {.ID = 5, .ProfileName = "Zuid"}, False)
        Return proj
    End Function

    ''' <summary>MainMenuForm's water-bottom button behind its check.</summary>
    Private Shared Sub OpenProfiles(ByVal proj As B2B6DataProject, ByVal body As Action(Of WaterBottomProfileForm))
        L.Drive(Of WaterBottomProfileForm)(body)
        Using frm As New WaterBottomProfileForm
            frm.curProject = proj
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Job 2: the profile combo lists the stored profiles by ID (the text every handler reads back
    ''' as the profile's number) and the first one is shown by name. Choosing another profile first
    ''' validates the one on screen; its bank coordinate boxes hold texts built from hidden values,
    ''' which the coordinate range check (JoinParts starting from a hidden value) always finds out
    ''' of range: the choice is refused and the combo goes back.
    ''' </summary>
    <Fact>
    Public Sub ProfilesAreListedByIdButChoosingAnotherIsRefused()
        L.RunTest(Sub(caught)
                         Dim proj = ProjectWithProfiles()
                         Dim listed, shown, after As String
                         Dim refusals As List(Of String) = Nothing
                         listed = Nothing : shown = Nothing : after = Nothing
                         OpenProfiles(proj, Sub(f)
                                                listed = String.Join(",", Enumerable.Range(0, f.ComboBox1.Items.Count).Select(Function(i) f.ComboBox1.GetItemText(f.ComboBox1.Items(i))))
                                                shown = f.ComboBox1.Text & "/" & f.TextBox1.Text
                                                Dim before = L.Messages().Count
                                                TestHost.Answer(DialogResult.OK)
                                                f.ComboBox1.SelectedIndex = 1
                                                refusals = L.Messages().Skip(before).ToList()
                                                after = f.ComboBox1.Text & "/" & f.TextBox1.Text
                                                L.CloseScreen(f)
                                            End Sub)
                         Assert.Equal("1,5", listed)
                         Assert.Equal("1/Noord", shown)
                         Assert.Single(refusals)
                         Assert.Equal("1/Noord", after)
                         L.NoneCaught(caught)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Jobs 2 and 3: new profile, copy, save the data file and closing validate the profile on
    ''' screen the same way, so with the placeholders each is refused by the coordinate range
    ''' check and the project keeps its profiles; nothing is written.
    ''' </summary>
    <Theory>
    <InlineData("new")>
    <InlineData("copy")>
    <InlineData("save")>
    <InlineData("close")>
    Public Sub ProfileActionsAreRefusedByTheCoordinateCheck(ByVal action As String)
        L.RunTest(Sub(caught)
                         Dim proj = ProjectWithProfiles()
                         SharedState.strFilespec = Path.Combine(TestHost.Folder, "project.xml")
                         Dim refusals As List(Of String) = Nothing
                         Dim stillOpen As Boolean
                         OpenProfiles(proj, Sub(f)
                                                Dim before = L.Messages().Count
                                                TestHost.Answer(DialogResult.OK)
                                                Select Case action
                                                    Case "new" : f.NewProfileMenuItem.PerformClick()
                                                    Case "copy" : f.CopyCurrentProfileMenuItem.PerformClick()
                                                    Case "save" : f.SaveFileMenuItem.PerformClick()
                                                    Case "close" : f.Close()
                                                End Select
                                                refusals = L.Messages().Skip(before).ToList()
                                                stillOpen = f.Visible
                                                L.CloseScreen(f)
                                            End Sub)
                         Assert.Single(refusals)
                         Assert.True(stillOpen)
                         Assert.Equal({1, 5}, proj.WaterBottomTraverseProfiles.Select(Function(p) p.ID))
                         Assert.False(File.Exists(SharedState.strFilespec))
                         L.NoneCaught(caught)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 2: typing a bank's coordinates marks them changed, and choosing another profile stores
    ''' them with the grid labels: Grid the grid's name, Norhting "Northing", Easting "Easting".
    ''' Only the "not applicable" texts get past the coordinate check (the loaded ones are built
    ''' from hidden values), so all four boxes of both banks get them; the longitude blocks run
    ''' last, and used to store the labels rotated (bank 1) or swapped (bank 2).
    ''' </summary>
    <Fact>
    Public Sub ChangedLongitudesAreSavedWithTheGridLabelsInTheirOwnFields()
        L.RunTest(Sub(caught)
                         Dim proj = ProjectWithProfiles()
                         Dim shown As String = Nothing
                         Dim refusals As Integer
                         Dim thrown As Integer
                         OpenProfiles(proj, Sub(f)
                                                For Each box In {f.Bank1LatitudeTextBox, f.LatitudeTextBox}
                                                    box.Text = "N/A_LANNEVAN"
                                                Next
                                                For Each box In {f.Bank1LatitudeDecimalTextBox, f.Bank1LongitudeTextBox, f.Bank1LongitudeDecimalTextBox, f.LatitudeDecimalTextBox, f.LongitudeTextBox, f.LongitudeDecimalTextBox}
                                                    box.Text = "N/A_B4B6"
                                                Next
                                                Dim before = L.Messages().Count
                                                f.ComboBox1.SelectedIndex = 1
                                                refusals = L.Messages().Count - before
                                                thrown = caught.Count
                                                shown = f.ComboBox1.Text
                                                L.CloseScreen(f)
                                            End Sub)
                         Dim saved = proj.WaterBottomTraverseProfiles.First(Function(p) p.ID = 1)
                         Assert.Equal(0, refusals)
                         Assert.Equal(0, thrown)
                         Assert.Equal("5", shown)
                         Assert.Equal({"Lambert 1972", "Northing", "Easting"}, {saved.Bank1Grid, saved.Bank1Norhting, saved.Bank1Easting})
                         Assert.Equal({"Lambert 1972", "Northing", "Easting"}, {saved.Bank2Grid, saved.Bank2Norhting, saved.Bank2Easting})
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 2, delete (it asks for confirmation but validates nothing): the profile on screen is
    ''' removed and the next one shown; deleting the last one leaves a fresh default profile 1.
    ''' The delete fills the depth boxes with "&lt;Selectie&gt;", which the closing validation then
    ''' cannot read as a number next to the hidden empty value (InvalidCastException).
    ''' </summary>
    <Fact>
    Public Sub DeletingAProfileRemovesItAndTheLastIsReplacedByADefault()
        L.RunTest(Sub(caught)
                         Dim proj = ProjectWithProfiles()
                         Dim shown As New List(Of String)
                         TestHost.AnswerPanel(6)
                         TestHost.AnswerPanel(6)
                         OpenProfiles(proj, Sub(f)
                                                f.DeleteProfileMenuItem.PerformClick()
                                                shown.Add(String.Join(",", proj.WaterBottomTraverseProfiles.Select(Function(p) p.ID & "=" & p.ProfileName)) & " on screen " & f.TextBox1.Text)
                                                f.DeleteProfileMenuItem.PerformClick()
                                                shown.Add(String.Join(",", proj.WaterBottomTraverseProfiles.Select(Function(p) p.ID & "=" & p.ProfileName)) & " on screen " & f.TextBox1.Text)
                                                L.CloseScreen(f)
                                            End Sub)
                         Assert.Equal({"5=Zuid on screen Zuid", "1=DWARSPROFIEL_0 on screen DWARSPROFIEL_0"}, shown)
                         Assert.All(caught, Sub(e) Assert.IsType(Of InvalidCastException)(e))
                     End Sub)
    End Sub

    ''' <summary>
    ''' The groundwater readings' smell box (EntryForm2) leaves the shared SIP flag set when it
    ''' gets focus. The keyboard opened afterwards on the profile screen then stays open: its
    ''' handler lays the screen out for it and does not close it again in the same call.
    ''' </summary>
    <Fact>
    Public Sub ProfileKeyboardStaysOpenAfterTheSmellBox()
        L.RunTest(Sub(caught)
                         Dim proj = ProjectWithProfiles()
                         TestHost.TapTheSmellBox()
                         Dim keyboard As Boolean = False
                         OpenProfiles(proj, Sub(f)
                                                f.SipInputPanel.Enabled = True
                                                keyboard = My.Forms.MainForm.SIP.Enabled
                                                L.CloseScreen(f)
                                            End Sub)
                         Assert.True(keyboard)
                     End Sub)
    End Sub

End Class

Imports [Shared]

Namespace EvraNo
Partial Public Class MainForm3
    Inherits Form

    ''' <summary>
    ''' Appends one "ID. name" item per individual sample to UnitComboBox and adds nothing when the
    ''' project has no sample collection. Items are never cleared, so a second call repeats them.
    ''' </summary>
    Private Sub LoadIndividualSamples()

        If curProject.IndividualSamples Is Nothing Then
            Exit Sub
        End If

        For Each z As B2B6DataProjectIndividualSample In curProject.IndividualSamples
            UnitComboBox.Items.Add(z.ID & ". " & z.SampleName)
        Next


    End Sub

    ''' <summary>
    ''' Adds an "ID. name" item for each drilling. Each gauge tube of that drilling adds one more
    ''' item showing the tube ID and the tube top relative to surface level, so a drilling with two
    ''' tubes gives three items.
    ''' </summary>
    Private Sub LoadDrillings()

        If curProject.SIKB2000Drillings Is Nothing Then
            Exit Sub
        End If

        For Each z As B2B6DataProjectSIKB2000Drilling In curProject.SIKB2000Drillings
            UnitComboBox.Items.Add(z.ID & ". " & z.DrillingName)

            ' A drilling without gauge tubes gets only its own item.
            If z.GaugeTubes Is Nothing = False Then

                For Each pss As B2B6DataProjectSIKB2000DrillingGaugeTube In z.GaugeTubes

                    UnitComboBox.Items.Add(z.ID & ". " & z.DrillingName & " (Pejlerør " & pss.ID & " oppå " & pss.GaugeTubeTopRelatedToSurfaceLevel & " m)")

                Next

            End If

        Next

    End Sub


    ''' <summary>
    ''' Each profile adds two items with the same ID and name that differ only in their placement
    ''' suffix. The ID prefix alone therefore cannot tell the two placement modes apart.
    ''' </summary>
    Private Sub LoadWaterBottomProfiles()

        If curProject.WaterBottomTraverseProfiles Is Nothing Then
            Exit Sub
        End If

        For Each z As B2B6DataProjectWaterBottomTraverseProfile In curProject.WaterBottomTraverseProfiles
            UnitComboBox.Items.Add(z.ID & ". " & z.ProfileName & " (plassering iht punkter til høyre)")
            UnitComboBox.Items.Add(z.ID & ". " & z.ProfileName & " (plassering iht fast nordretning)")
        Next


    End Sub


    ''' <summary>
    ''' Stores the first level list whose ID matches. If the project has no lists or no ID matches,
    ''' _levelList keeps its previous value.
    ''' </summary>
    Private Sub SelectLevelList(ByVal id As Integer)

        If curProject.LevelLists Is Nothing Then
            Exit Sub
        End If

        For Each dvg2 As B2B6DataProjectLevelList In curProject.LevelLists

            If dvg2.ID = id Then
                _levelList = dvg2
                Exit For
            End If

        Next


    End Sub

    ''' <summary>
    ''' Returns the measuring with the matching ID. When the list has no measurings or no ID
    ''' matches, it returns a new, empty measuring, so callers get an object rather than Nothing.
    ''' </summary>
    Private Function FindIndividualMeasuring(ByVal id As Integer, ByVal levelList As B2B6DataProjectLevelList) As B2B6DataProjectLevelListIndividualMeasuring

        Dim indMeas As New B2B6DataProjectLevelListIndividualMeasuring

        If levelList.IndividualMeasurings Is Nothing Then
            Return indMeas
        End If

        For Each indMkd As B2B6DataProjectLevelListIndividualMeasuring In levelList.IndividualMeasurings
            If indMkd.ID = id Then
                indMeas = indMkd
                Exit For
            End If
        Next

        Return indMeas


    End Function

    ''' <summary>
    ''' Fills ResultComboBox with four distance-reference options and preselects the one given by
    ''' the project data flags. The items are added first because SelectedIndex needs them, and the
    ''' flag value must lie in 0 to 3.
    ''' </summary>
    Private Sub FillComboItems()

        Dim i As Integer = DrillingHelpers.GetProjectDataFlags(curProject)

        ResultComboBox.Items.Add("Meter fra plomb")
        ResultComboBox.Items.Add("Meter fra nullpunkt")
        ResultComboBox.Items.Add("Meter fra forrige stasjon/grøft")
        ResultComboBox.Items.Add("Meter fra start stikningslinje")

        ResultComboBox.SelectedIndex = i


    End Sub

    ''' <summary>
    ''' Copies the chosen level list into the form: name, reference point, angle unit, next
    ''' measuring number and default comment. It then appends the report rows and updates the
    ''' measuring and reference-point panels.
    ''' </summary>
    Private Sub RefreshControls()

        SearchBox.Text = _levelList.LevelListName


        ' "-" means no reference point, so StaatComboBox keeps its current selection.
        If _levelList.HeightReferencePointID = "-" Then

        Else

            If StaatComboBox.Items.Count > 0 Then

                Dim i As Integer = 0


                For i = 0 To StaatComboBox.Items.Count - 1

                    ' Each item's text goes through ParseLabCode and is compared as a string with
                    ' the stored reference point ID. The first match is selected.
                    If CStr(DrillingHelpers.ParseLabCode(StaatComboBox.Items(i).ToString)) = _levelList.HeightReferencePointID Then

                        StaatComboBox.SelectedIndex = i
                        Exit For

                    End If


                Next

            End If

        End If

        ' "-" selects gon and any other value selects degrees. The choice also goes into
        ' SharedState.strGradenGons, which BuildReport reads for the angle suffix, so this step
        ' must come before BuildReport.
        If _levelList.AngleUnit Is Nothing = False Then

            If _levelList.AngleUnit = "-" Then

                DegreesGonsButton.Text = "Gon"
                SharedState.strGradenGons = "Gon"

            Else

                DegreesGonsButton.Text = "Grader (°)"
                SharedState.strGradenGons = "Grader"

            End If

        End If

        ' The next number is one above the highest measuring ID. For example, a highest ID of 4
        ' gives label 5 and "Fastmerke 5", while a highest ID of 0 gives label 1 and "Arbeid".
        BatchLabel.Text = GetMaxMeasuringId(_levelList) + 1

        If GetMaxMeasuringId(_levelList) = 0 Then

            CommentTextBox.Text = "Arbeid"

        Else

            ' The + binds tighter than &, so the ID is incremented before it is joined to the
            ' text.
            CommentTextBox.Text = "Fastmerke " & GetMaxMeasuringId(_levelList) + 1

        End If

        BuildReport()
        UpdateMeasuringControlsVisibility()

        UpdateReferencePointPanel("-")


    End Sub

    ''' <summary>
    ''' Appends one tab-separated row per measuring to ResultList, without clearing it first. Each
    ''' row holds the ID, a location that depends on the staff type, the upper thread, the mean, the
    ''' lower thread, the north direction and the angle.
    ''' </summary>
    Private Sub BuildReport()

        Dim strVis As String

        If _levelList.IndividualMeasurings Is Nothing Then
            Exit Sub
        End If

        For Each pss As B2B6DataProjectLevelListIndividualMeasuring In _levelList.IndividualMeasurings

            strVis = ""

            strVis &= pss.ID.ToString & vbTab

            If pss.Staff = "Ståkar" Then

                strVis &= vbTab & pss.PositionName & ". "

            End If

            ' A Sump row can name a sample, a drilling or one of its gauge tubes, a profile with
            ' its bank, and a position. Each part is left out when its field is "-".
            If pss.Staff = "Sump" Then

                strVis &= vbTab

                If pss.IndividualSampleID = "-" Then

                Else

                    strVis &= vbTab & DrillingHelpers.FindIndividualSampleName(CInt(pss.IndividualSampleID), curProject)

                End If

                If Not pss.SIKB2000DrillingID = "-" And pss.SIKB2000DrillingGaugeTubeID = "-" Then

                    Dim drillingName As String = DrillingHelpers.FindDrillingNameById(CInt(pss.SIKB2000DrillingID), curProject)
                    strVis &= vbTab & drillingName

                End If

                ' When a gauge tube is set, it is looked up on its drilling so that the row can
                ' show the tube top height.
                If Not pss.SIKB2000DrillingID = "" And Not pss.SIKB2000DrillingGaugeTubeID = "-" Then

                    Dim sikbj As Integer = DrillingHelpers.ParseIntegerSafe(pss.SIKB2000DrillingID)
                    Dim drillingName As String = DrillingHelpers.FindDrillingNameById(CInt(pss.SIKB2000DrillingID), curProject)
                    Dim gaugePIpe As Integer = DrillingHelpers.ParseIntegerSafe(pss.SIKB2000DrillingGaugeTubeID)

                    Dim pp As String = DrillingHelpers.FindGaugeTube(gaugePIpe, DrillingHelpers.FindSIKB2000Drilling(sikbj, curProject)).GaugeTubeTopRelatedToSurfaceLevel

                    strVis &= vbTab & drillingName
                    strVis &= ", pejlerør " & gaugePIpe & " oppå " & pp & " m"

                End If

                If pss.WaterBottomTraverseProfileID = "-" Then

                Else

                    strVis &= vbTab & DrillingHelpers.GetProfileNameById(CInt(pss.WaterBottomTraverseProfileID), curProject)

                    strVis &= vbTab & pss.WaterBottomTraverseProfileBank

                End If

                If pss.PositionName = "-" Then

                Else

                    strVis &= vbTab & pss.PositionName

                End If

                strVis &= ". "

            End If

            If pss.Staff = "Stringlinnjal" Then

                strVis &= vbTab & pss.PositionName & ". "

            End If

            strVis &= pss.UpperThread & vbTab

            ' The mean is the halved sum of the two threads. For example, 1501 and 1480 give 2981
            ' / 2 = 1490.5, which is passed to ParseNumber as text with 0. CInt throws if either
            ' thread is not numeric text.
            strVis &= CStr(
                DrillingHelpers.ParseNumber(CStr((CInt(pss.UpperThread) + CInt(pss.LowerThread)) / 2), 0)
            ) & vbTab

            strVis &= pss.LowerThread & vbTab

            ' Two extra tabs shift the direction and angle columns to the right.
            If Not pss.NorthDirection = "" Or Not pss.Angle = "-" Then

                strVis &= vbTab & vbTab

            End If

            If pss.Staff = "Ståkar" Then

                strVis &= If(pss.NorthDirection <> "-", vbTab & pss.NorthDirection, "")

            End If

            If Not pss.NorthDirection = "-" And Not pss.Angle = "-" Then

                strVis &= vbTab

            End If

            strVis &= If(pss.Angle <> "-", pss.Angle, "")

            ' The suffix follows the unit stored by RefreshControls: " gon" for gon, "°"
            ' otherwise.
            If Not pss.Angle = "-" Or Not pss.NorthDirection = "" Then

                strVis &= If(SharedState.strGradenGons = "Gon", " gon", "°")

            End If

            ResultList.Items.Add(strVis)

            ' After each row is added, the list is left with no row selected.
            ResultList.SelectedIndex = ResultList.Items.Count - 1

            ResultList.SelectedIndex = -1

        Next

    End Sub


    ''' <summary>
    ''' Returns True unless the warning below is shown, in which case it returns False.
    ''' ResetEmptyTextBoxes runs on MainPanel before any of the four boxes is read.
    ''' </summary>
    Private Function ValidateInput() As Boolean

        Dim f As Boolean

        f = True

        If f = True Then

            DrillingHelpers.ResetEmptyTextBoxes(MainPanel)

            If AngleTextBox.Text = "-" Or AngleDecTextBox.Text = "-" Or UpperThreadTextBox.Text = "-" Or LowerThreadTextBox.Text = "-" Then

                MsgBox("Ikke alle felt er fylt ut korrekt.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

                f = False

                ' Focus goes to the first box whose text is "-", checked in the order angle,
                ' angle decimals, upper thread, lower thread. If none holds "-", no box is focused.
                If AngleTextBox.Text = "-" Then

                    AngleTextBox.Focus()

                Else

                    If AngleDecTextBox.Text = "-" Then

                        AngleDecTextBox.Focus()

                    Else

                        If UpperThreadTextBox.Text = "-" Then

                            UpperThreadTextBox.Focus()

                        Else

                            If LowerThreadTextBox.Text = "-" Then

                                LowerThreadTextBox.Focus()

                            End If

                        End If

                    End If

                End If

            End If

        End If

        Return f

    End Function

End Class
End Namespace

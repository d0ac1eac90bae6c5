Imports [Shared]

Namespace EvraNo
    Partial Public Class WaterBottomProfileForm
        Inherits System.Windows.Forms.Form

#Region "Global Variables"

#End Region

#Region "Event Procedures"
        ''' <summary>
        ''' Copies the current profile under a new ID and a unique name, adds it to the project and
        ''' shows it. It does nothing unless the inputs validate and the project already holds at
        ''' least one profile.
        ''' </summary>
        Private Sub CopyProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyCurrentProfileMenuItem.Click
            Cursor.Current = Cursors.WaitCursor
            SharedState.blnTextBoxChanged = False

            If ValidateInputs() Then
                ' A profile whose lock holds "<Selectie>" is not saved before copying;
                ' LoadProfileValues also shows such a profile read-only.
                If _currentProfile.HandheldEditLock <> "<Selectie>" Then
                    SaveProfile()
                End If
                SharedState.blnTextBoxChanged = False

                Dim intNewCurProfile As Integer
                intNewCurProfile = 0

                Dim intNewCounter As Integer
                Dim strNewProfile As String

                Dim NewProfile As B2B6DataProjectWaterBottomTraverseProfile

                If curProject.WaterBottomTraverseProfiles.Length > 0 Then
                    ClearInputFields()
                    ' New ID is one above the largest existing ID, not above the count; for IDs 1,
                    ' 3 and 4 the copy gets 5, even though there are three profiles.
                    intNewCurProfile = curProject.WaterBottomTraverseProfiles.Max(Function(x) x.ID) + 1
                    NewProfile = New B2B6DataProjectWaterBottomTraverseProfile
                    ' The copy starts from a clone of the current profile, so it takes over its
                    ' width and soundings; afterwards only ID, lock, name and bank coordinates are
                    ' overwritten.
                    NewProfile = DeepCloner.CloneAs(Of B2B6DataProjectWaterBottomTraverseProfile)(_currentProfile)
                    NewProfile.ID = intNewCurProfile
                    NewProfile.HandheldEditLock = Nothing
                    'naam aanpassen
                    strNewProfile = ""
                    intNewCounter = 0
                    ' Suffixes tried in turn are "", "" (counter 1 still gives an empty suffix),
                    ' "_2", "_3" and so on. If the name is already taken and "_2" is free, the
                    ' copy is named name_2.
                    Do While Not DrillingHelpers.IsProfileNameUnique(NewProfile.ProfileName & strNewProfile, Nothing, curProject)
                        intNewCounter = intNewCounter + 1
                        strNewProfile = "" & If(intNewCounter > 1, "_" & intNewCounter & "", "")
                    Loop

                    ' The base comes from _currentProfile, but it equals the clone's name checked
                    ' in the loop, so the name that passed the uniqueness test is the one stored.
                    NewProfile.ProfileName = _currentProfile.ProfileName & strNewProfile
                    _isDirty = False

                    ' Bank coordinates of the copy are reset to these fixed starting values rather
                    ' than kept from the source profile.
                    NewProfile.Bank1Lattitude = "51"
                    NewProfile.Bank1Longitude = ""
                    NewProfile.Bank2Lattitude = "51"
                    NewProfile.Bank2Longitude = ""

                    'toevoegen aan de lijst
                    curProject.AddDwarsProfiel(NewProfile, True)

                    ' _currentProfile must point at the new profile before LoadProfileValues,
                    ' which reads only that field.
                    SelectProfileById(intNewCurProfile)
                    ' The new profile is the last array element after AddDwarsProfiel, so count
                    ' minus one selects it in the rebound list.
                    BindProfileList(curProject.WaterBottomTraverseProfiles.Count - 1)
                    LoadProfileValues(CInt(ComboBox1.Text))
                    TextBox1.Focus()
                    TextBox1.SelectAll()
                    _selectedIndex = ComboBox1.SelectedIndex
                End If
            End If

            SharedState.blnTextBoxChanged = True
            Cursor.Current = Cursors.Default
            Menu = _mainMenu

        End Sub

        ''' <summary>
        ''' Deletes the current profile after a confirmation panel; a
        ''' profile locked with "&lt;Selectie&gt;" skips everything except resetting the cursor and
        ''' menu.
        ''' </summary>
        Private Sub DeleteProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteProfileMenuItem.Click
            Dim profielCounter As Double
            Dim CheckData As String

            If _currentProfile.HandheldEditLock <> "<Selectie>" Then
                SharedState.blnTextBoxChanged = False
                ' A non-empty result means other data is linked to the profile; the user is told
                ' before being asked to confirm.
                CheckData = DrillingHelpers.BuildProfileLevelName(_currentProfile, curProject)
                If CheckData <> "" Then
                    MsgBox("Dit profiel is gekoppeld aan: " & CheckData & "")
                End If

                profielCounter = DrillingHelpers.CloseMessagePanel(Me, "Profiel verwijderen?", "Verwijderen", SharedState.strDialogTitle)

                ' Deletion goes ahead only when the panel returns 6; any other result leaves the
                ' profile untouched.
                If profielCounter = 6 Then
                    Cursor.Current = Cursors.WaitCursor
                    ' Links from measurements are removed before the profile itself, in both
                    ' branches below.
                    UnlinkProfileFromMeasurings(_currentProfile)
                    ' The project is never left without profiles: deleting the only one clears the
                    ' array and adds a new default profile with ID 1 instead.
                    If curProject.WaterBottomTraverseProfiles.Length = 1 Then
                        _currentProfile = New B2B6DataProjectWaterBottomTraverseProfile
                        curProject.WaterBottomTraverseProfiles = Nothing
                        _currentProfile.ID = 1
                        _currentProfile.ProfileName = "DWARSPROFIEL_0"
                        _isDirty = False
                        'toevoegen aan de lijst
                        curProject.AddDwarsProfiel(_currentProfile, True)
                    Else
                        curProject.DeleteDwarsProfiel(_currentProfile, True)
                    End If

                    ClearInputFields()
                    ' After a delete the list is rebound and the first entry selected, whichever
                    ' profile was removed.
                    BindProfileList(0)
                    SelectProfileById(CInt(ComboBox1.Text))
                    LoadProfileValues(CInt(ComboBox1.Text))
                    ComboBox1.Focus()
                    _selectedIndex = ComboBox1.SelectedIndex
                End If

                SharedState.blnTextBoxChanged = True
            End If

            Cursor.Current = Cursors.Default

            Menu = _mainMenu

        End Sub

        ''' <summary>
        ''' Validates, stores the form into the current profile, then runs the main menu's project
        ''' save; failed validation saves nothing but still restores the menu.
        ''' </summary>
        Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveFileMenuItem.Click
            If Not ValidateInputs() Then
                Menu = _mainMenu
                Exit Sub
            End If
            SaveProfile()
            My.Forms.MainForm2.cmdSave_Click(sender, e)
            Menu = _mainMenu

        End Sub

        ''' <summary>
        ''' Puts every input back to its empty or "&lt;Selectie&gt;" text, with both shared change
        ''' flags off so the assignments are not treated as user edits.
        ''' </summary>
        Private Sub ClearInputFields()
            Dim counter As Integer

            SharedState.blnComboBoxChanged = False
            SharedState.blnTextBoxChanged = False
            TextBox1.Text = "<Selectie>"
            TextBox2.Text = ""
            InputBox19.Text = ""
            FirstLabel.Text = ""
            Label8.Text = ""
            Label6.Text = ""
            Label7.Text = ""
            Label4.Text = ""
            Label5.Text = ""
            ThirdLabel.Text = ""
            SecondLabel.Text = ""
            Label3.Text = ""

            ' Loop bounds 1 to 36 match the positions filled in _depthTextBoxes.
            For counter = 1 To 36
                _depthTextBoxes(counter).Text = "<Selectie>"
            Next

            ComboBox1.Focus()
            SharedState.blnTextBoxChanged = True
            SharedState.blnComboBoxChanged = True
        End Sub

        ''' <summary>
        ''' Rebinds the combo box to the profile array and selects the given index, with the combo
        ''' change flag off for the duration.
        ''' </summary>
        Private Sub BindProfileList(ByVal intCurProfile As Integer)
            SharedState.blnComboBoxChanged = False
            ' The data source is cleared first so that assigning the array again makes the combo
            ' box rebind, and it picks up profiles added or removed since the last binding.
            ComboBox1.DataSource = Nothing
            ComboBox1.DataSource = curProject.WaterBottomTraverseProfiles
            ComboBox1.DisplayMember = "ID"
            ' The index must lie within the rebound array or the assignment throws.
            ComboBox1.SelectedIndex = intCurProfile
            SharedState.blnComboBoxChanged = True
        End Sub

        ''' <summary>
        ''' Makes the profile with the given ID current; First throws InvalidOperationException when
        ''' no profile has that ID.
        ''' </summary>
        Private Sub SelectProfileById(ByVal intCurProfile As Integer)
            Dim query = From item In curProject.WaterBottomTraverseProfiles
                Where item.ID = intCurProfile
                Select item

            _currentProfile = query.First
        End Sub

        ''' <summary>
        ''' Fills the form from _currentProfile alone; the intStartID argument is not read. Width,
        ''' bank coordinates, sounding values and the enabled state of the inputs are all set here.
        ''' </summary>
        Private Sub LoadProfileValues(ByVal intStartID As Integer)
            Dim curOswb As Double
            Dim sounding As B2B6DataProjectWaterBottomTraverseProfileSounding
            Dim locSoundings() As B2B6DataProjectWaterBottomTraverseProfileSounding

            SharedState.blnComboBoxChanged = False
            TextBox1.Text = _currentProfile.ProfileName
            ' The width is split into two boxes: the identifier part and segment 2 as returned by
            ' the helpers.
            TextBox2.Text = DrillingHelpers.ExtractIdentifier(_currentProfile.WaterCourseWidth)
            InputBox19.Text = DrillingHelpers.ExtractSegment(_currentProfile.WaterCourseWidth, 2)
            UpdateDepthLabels()

            'Coordinaten
            If DrillingHelpers.NormalizeFileName(_currentProfile.Bank1Lattitude) <> "  °  ,  ''" Then
                ' Each coordinate button reads "Wijzig" when its normalized value differs from the
                ' fixed pattern, and "GPS" otherwise.
                Bank1LatitudeNsButton.Text = "Wijzig"
            Else
                Bank1LatitudeNsButton.Text = "GPS"
            End If
            Bank1LatitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentProfile.Bank1Lattitude)
            Bank1LatitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_currentProfile.Bank1Lattitude, 6)

            If DrillingHelpers.NormalizeFileName(_currentProfile.Bank1Longitude) <> "  °  ,  ''" Then
                Bank1LongitudeEwButton.Text = "Wijzig"
            Else
                Bank1LongitudeEwButton.Text = "GPS"
            End If
            Bank1LongitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentProfile.Bank1Longitude)
            Bank1LongitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_currentProfile.Bank1Longitude, 6)

            If DrillingHelpers.BuildMeasurementStatus(2, _currentProfile, 1) <> "  °  ,  ''" Then
                SetFontItalicGroupA(False)
            Else
                SetFontItalicGroupA(True)
            End If

            If DrillingHelpers.NormalizeFileName(_currentProfile.Bank2Lattitude) <> "  °  ,  ''" Then
                LatitudeNsButton.Text = "Wijzig"
            Else
                LatitudeNsButton.Text = "GPS"
            End If
            LatitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentProfile.Bank2Lattitude)
            LatitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_currentProfile.Bank2Lattitude, 6)

            If DrillingHelpers.NormalizeFileName(_currentProfile.Bank2Longitude) <> "  °  ,  ''" Then
                LongitudeEwButton.Text = "Wijzig"
            Else
                LongitudeEwButton.Text = "GPS"
            End If
            LongitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentProfile.Bank2Longitude)
            LongitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_currentProfile.Bank2Longitude, 6)

            If DrillingHelpers.BuildMeasurementStatus(2, _currentProfile, 2) <> "  °  ,  ''" Then
                SetFontItalicGroupB(False)
            Else
                SetFontItalicGroupB(True)
            End If

            If _currentProfile.Soundings IsNot Nothing Then
                UpdateDepthLabels()

                ' Soundings are matched by position, as fractions of this parsed width. For a
                ' width of 10, the targets before formatting are 0, 1, 2.5, 4, 5, 6, 7.5, 9 and
                ' 10.
                curOswb = DrillingHelpers.ParseNumber(_currentProfile.WaterCourseWidth, 2)
                locSoundings = _currentProfile.Soundings

                For Each sounding In locSoundings
                    ' Distances are compared as text, so a sounding fills its boxes only when its
                    ' stored Distance equals the formatted fraction exactly; soundings at other
                    ' distances are skipped.
                    If sounding.Distance = FormatDistance(CStr(0 * curOswb), 2) Then
                        InputBox18.Text = DrillingHelpers.ExtractIdentifier(sounding.Depth)
                        InputBox17.Text = DrillingHelpers.ExtractSegment(sounding.Depth, 2)
                        InputBox16.Text = DrillingHelpers.ExtractIdentifier(sounding.FixedBottom)
                        InputBox15.Text = DrillingHelpers.ExtractSegment(sounding.FixedBottom, 2)
                        ' Only the sounding at distance zero marks the data as changed.
                        DrillingHelpers.MarkDataChanged()
                    End If
                    If sounding.Distance = FormatDistance(CStr(0.1 * curOswb), 2) Then
                        InputBox14.Text = DrillingHelpers.ExtractIdentifier(sounding.Depth)
                        InputBox13.Text = DrillingHelpers.ExtractSegment(sounding.Depth, 2)
                        InputBox12.Text = DrillingHelpers.ExtractIdentifier(sounding.FixedBottom)
                        InputBox11.Text = DrillingHelpers.ExtractSegment(sounding.FixedBottom, 2)
                    End If
                    If sounding.Distance = FormatDistance(CStr(0.25 * curOswb), 2) Then
                        InputBox10.Text = DrillingHelpers.ExtractIdentifier(sounding.Depth)
                        InputBox09.Text = DrillingHelpers.ExtractSegment(sounding.Depth, 2)
                        InputBox08.Text = DrillingHelpers.ExtractIdentifier(sounding.FixedBottom)
                        InputBox07.Text = DrillingHelpers.ExtractSegment(sounding.FixedBottom, 2)
                    End If
                    If sounding.Distance = FormatDistance(CStr(0.4 * curOswb), 2) Then
                        InputBox06.Text = DrillingHelpers.ExtractIdentifier(sounding.Depth)
                        InputBox05.Text = DrillingHelpers.ExtractSegment(sounding.Depth, 2)
                        InputBox04.Text = DrillingHelpers.ExtractIdentifier(sounding.FixedBottom)
                        InputBox03.Text = DrillingHelpers.ExtractSegment(sounding.FixedBottom, 2)
                    End If
                    If sounding.Distance = FormatDistance(CStr(0.5 * curOswb), 2) Then
                        InputBox02.Text = DrillingHelpers.ExtractIdentifier(sounding.Depth)
                        InputBox01.Text = DrillingHelpers.ExtractSegment(sounding.Depth, 2)
                        TextBox20.Text = DrillingHelpers.ExtractIdentifier(sounding.FixedBottom)
                        TextBox19.Text = DrillingHelpers.ExtractSegment(sounding.FixedBottom, 2)
                    End If
                    If sounding.Distance = FormatDistance(CStr(0.6 * curOswb), 2) Then
                        TextBox18.Text = DrillingHelpers.ExtractIdentifier(sounding.Depth)
                        TextBox17.Text = DrillingHelpers.ExtractSegment(sounding.Depth, 2)
                        TextBox16.Text = DrillingHelpers.ExtractIdentifier(sounding.FixedBottom)
                        TextBox15.Text = DrillingHelpers.ExtractSegment(sounding.FixedBottom, 2)
                    End If
                    If sounding.Distance = FormatDistance(CStr(0.75 * curOswb), 2) Then
                        TextBox14.Text = DrillingHelpers.ExtractIdentifier(sounding.Depth)
                        TextBox13.Text = DrillingHelpers.ExtractSegment(sounding.Depth, 2)
                        TextBox12.Text = DrillingHelpers.ExtractIdentifier(sounding.FixedBottom)
                        TextBox11.Text = DrillingHelpers.ExtractSegment(sounding.FixedBottom, 2)
                    End If
                    If sounding.Distance = FormatDistance(CStr(0.9 * curOswb), 2) Then
                        TextBox10.Text = DrillingHelpers.ExtractIdentifier(sounding.Depth)
                        TextBox9.Text = DrillingHelpers.ExtractSegment(sounding.Depth, 2)
                        TextBox8.Text = DrillingHelpers.ExtractIdentifier(sounding.FixedBottom)
                        TextBox7.Text = DrillingHelpers.ExtractSegment(sounding.FixedBottom, 2)
                    End If
                    If sounding.Distance = FormatDistance(CStr(1 * curOswb), 2) Then
                        TextBox6.Text = DrillingHelpers.ExtractIdentifier(sounding.Depth)
                        TextBox5.Text = DrillingHelpers.ExtractSegment(sounding.Depth, 2)
                        TextBox4.Text = DrillingHelpers.ExtractIdentifier(sounding.FixedBottom)
                        TextBox3.Text = DrillingHelpers.ExtractSegment(sounding.FixedBottom, 2)
                    End If
                Next
            End If

            ' A profile locked with "<Selectie>" is shown with the content panel's inputs
            ' disabled.
            If _currentProfile.HandheldEditLock <> "<Selectie>" Then
                DrillingHelpers.EnableInputControls(ContentPanel)
            Else
                DrillingHelpers.DisableInputControls(ContentPanel)
            End If

            ' The combo box stays enabled in both cases so the user can always switch to another
            ' profile.
            ComboBox1.Enabled = True
            SharedState.blnComboBoxChanged = True

        End Sub

        ''' <summary>
        ''' Builds the text compared with sounding distances: the identifier part of the value, a
        ''' comma, then segment 2 from ExtractSegment; intDecimals does not affect the result.
        ''' </summary>
        Private Function FormatDistance(ByVal strValue As String, ByVal intDecimals As Integer) As String
            Return DrillingHelpers.ExtractIdentifier(strValue) & "," & DrillingHelpers.ExtractSegment(strValue, 2)
        End Function
#End Region
    End Class
End Namespace

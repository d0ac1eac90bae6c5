Namespace EvraNo
Partial Public Class WaterBottomProfileForm
    Inherits System.Windows.Forms.Form

#Region "Form Procedures"

    '***************************************************************************
    ' Purpose: Loads the Form
    '***************************************************************************
    Private Sub LoadProfileData(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        ' With the shared flag off, the change handlers only restore the menu, so filling the
        ' controls below does not mark anything dirty. It is switched back on once loading is
        ' done.
        [Shared].SharedState.blnTextBoxChanged = False

        SubscribeFocusEvents()
        InitializeTextBoxes()

        ' Without any profile the combo box would have no entry, and CInt(ComboBox1.Text) below
        ' needs its text to be a numeric profile ID.
        If curProject.WaterBottomTraverseProfiles Is Nothing Then
            _currentProfile.ID = 1
            _currentProfile.ProfileName = [Shared].StringDecoder2.DecodeString(490695634)

            _isDirty = False
            curProject.AddDwarsProfiel(_currentProfile, False)
        End If

        'Fill the Drop Down of the dwars profile list
        BindProfileList(0)

        'Fill up the controls with the data of the selected profile
        SelectProfileById(CInt(ComboBox1.Text))
        ' Both calls take the same ID from the combo box text, so the selected profile and the
        ' loaded values match.
        LoadProfileValues(CInt(ComboBox1.Text))

        ' Becomes the fallback index when a later switch fails validation.
        _selectedIndex = ComboBox1.SelectedIndex

        [Shared].SharedState.blnTextBoxChanged = True

        Cursor.Current = Cursors.Default

        Menu = _mainMenu
    End Sub

    '***************************************************************************
    ' Purpose: Closes the Form
    '***************************************************************************
    Private Sub HandleClosing(ByVal sender As Object, _
    ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        'Save if the input is valid
        If Not ValidateInputs() Then

            ' Keeps the form open so the user can correct the input. The input panel and menu
            ' reset below still run.
            e.Cancel = True

        Else

            Cursor.Current = Cursors.WaitCursor

            'VERY IMPORTANT TO SAVE THE CURRENT PROJECT SETUP
            SaveProfile()

            [Shared].DeepCloner.CloneRecursive(_currentProfile)
            ' Runs only after SaveProfile, so the edited values are written before the cloning
            ' steps.
            CloneSelectedProfile()

            Cursor.Current = Cursors.Default

        End If

        'Restore the form
        SipInputPanel.Enabled = False

        Me.Menu = _mainMenu
    End Sub

#End Region

#Region "GPS"

    '***************************************************************************
    ' Purpose: Open the GPS settings Form
    '***************************************************************************
    Private Sub ShowGpsHelp(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles GpsSettingsMenuItem.Click

        ' The dialog is modal and is disposed by the Using block once ShowDialog returns.
        Using FRM = New GpsSettingsForm()
            FRM.ShowDialog()
        End Using

        Me.Menu = _mainMenu
    End Sub

    '***************************************************************************
    ' Purpose: Toggles the GPS Location type from Decimal Degree to
    '           Degree Minutes Seconds for Location 1
    '***************************************************************************
    Private Sub ConvertGpsLocation1Click(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles ConvertGpsLocation1MenuItem.Click

        'Convert the position format
        [Shared].DrillingHelpers.OnConvertClick(Bank1LatitudeNsButton, Bank1LatitudeTextBox, _
                                Bank1LatitudeDecimalTextBox, Bank1LongitudeEwButton, _
                                Bank1LongitudeTextBox, Bank1LongitudeDecimalTextBox)

        ' The conversion above passes the location 1 controls in the order N/S button, latitude
        ' text, latitude decimal text, E/W button, longitude text, longitude decimal text.
        ' Location 2 uses the same order with its own controls.
        Me.Menu = _mainMenu

    End Sub

    '***************************************************************************
    ' Purpose: Toggles the GPS Location type from Decimal Degree to
    '           Degree Minutes Seconds for Location 2
    '***************************************************************************
    Private Sub ConvertGpsLocation2Click(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles ConvertGpsLocation2MenuItem.Click

        'Convert the position format
        [Shared].DrillingHelpers.OnConvertClick(LatitudeNsButton, LatitudeTextBox, _
                                LatitudeDecimalTextBox, LongitudeEwButton, _
                                LongitudeTextBox, LongitudeDecimalTextBox)

        Me.Menu = _mainMenu

    End Sub

    '***************************************************************************
    ' Purpose: Get location 1
    '***************************************************************************
    Private Sub ReadGpsLocation1Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles Bank1GpsButton.Click

        ' When the required files are missing, no GPS dialog opens and only the menu is restored.
        If [Shared].DrillingHelpers.CheckRequiredFilesExist() Then

            Using FRM = New GpsPositionForm()
                FRM.blnShowOkGpsTestMessage = True
                FRM.ShowDialog()
            End Using

            ' This shared flag is read after the dialog closes. It is reset after filling, so a
            ' later read for the other location does not reuse this acceptance.
            If [Shared].SharedState.blnLatLonAccepted Then
                FillCoordinates(1)
                [Shared].SharedState.blnLatLonAccepted = False
            End If

        End If

        Me.Menu = _mainMenu

    End Sub

    '***************************************************************************
    ' Purpose: Get location 2
    '***************************************************************************
    Private Sub ReadGpsLocation2Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles GpsButton.Click

        If [Shared].DrillingHelpers.CheckRequiredFilesExist() Then

            Using FRM = New GpsPositionForm()
                FRM.blnShowOkGpsTestMessage = True
                FRM.ShowDialog()
            End Using

            ' Same flow as location 1, but FillCoordinates(2) writes into the second set of
            ' coordinate boxes.
            If [Shared].SharedState.blnLatLonAccepted Then
                FillCoordinates(2)
                [Shared].SharedState.blnLatLonAccepted = False
            End If

        End If

        Me.Menu = _mainMenu

    End Sub

#End Region

#Region "Enable/Disable Update Buttons"

    ''' <summary>
    ''' Reacts to edited values. While tracking is off during loading or switching it only restores
    ''' the menu; otherwise it refreshes the depth labels and sets _isDirty2.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles TextBox2.TextChanged, InputBox19.TextChanged

        'Exit if one of the procedures has no changes
        If Not [Shared].SharedState.blnTextBoxChanged Then
            Menu = _mainMenu
            Exit Sub
        End If

        UpdateDepthLabels()
        _isDirty2 = True

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Same rule as OnValueChanged, applied to changes in list selections.
    ''' </summary>
    Private Sub OnSelectedIndexChanged(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs)

        'Exit if one of the procedures has no changes
        If Not [Shared].SharedState.blnTextBoxChanged Then
            Menu = _mainMenu
            Exit Sub
        End If

        UpdateDepthLabels()
        _isDirty2 = True

        Menu = _mainMenu

    End Sub

#End Region

#Region "Combobox"

    ''' <summary>
    ''' Switches profiles: it validates, saves the current one, then loads the profile whose ID is
    ''' the combo box text.
    ''' </summary>
    Private Sub OnProfileSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        Dim blnHold As Boolean

        'Exit if one of the procedures has no changes
        If Not [Shared].SharedState.blnComboBoxChanged Then
            'Restore the form
            Me.Menu = _mainMenu
            Exit Sub
        End If

        ' Tracking is turned off so that validation and reloading do not fire the value change
        ' handlers.
        [Shared].SharedState.blnTextBoxChanged = False

        If Not ValidateInputs() Then

            ' Assigning SelectedIndex raises this handler again. Clearing blnComboBoxChanged makes
            ' that nested call exit at once, and the held value is restored afterward. Example:
            ' with invalid input, moving from index 0 to 2 snaps back to 0 without saving.
            blnHold = [Shared].SharedState.blnComboBoxChanged
            [Shared].SharedState.blnComboBoxChanged = False

            ComboBox1.SelectedIndex = _selectedIndex

            [Shared].SharedState.blnComboBoxChanged = blnHold

        Else

            'Set the cursor at wait
            Cursor.Current = Cursors.WaitCursor

            'Set the textbox change to stop complicated procedure calls
            [Shared].SharedState.blnTextBoxChanged = False

            'VERY IMPORTANT TO SAVE THE CURRENT PROJECT SETUP
            SaveProfile()

            'Fill up the controls with the data of the selected profile
            SelectProfileById(CInt(ComboBox1.Text))
            ' Fields are emptied between selecting and loading, so each field starts blank before
            ' the new profile's values are filled in.
            ClearInputFields()
            LoadProfileValues(CInt(ComboBox1.Text))

            'Set the focus 
            ComboBox1.Focus()

            [Shared].SharedState.blnTextBoxChanged = True

            ' The new index is recorded only after a successful save and load.
            _selectedIndex = ComboBox1.SelectedIndex

            Cursor.Current = Cursors.Default

        End If

        ' Runs in both branches, so a failed validation also leaves tracking switched on.
        [Shared].SharedState.blnTextBoxChanged = True

        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Clears _isDirty while tracking is on. During programmatic filling it does nothing but
    ''' restore the menu.
    ''' </summary>
    Private Sub ClearTextChangedFlag(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        'Exit if one of the procedures has no changes
        If Not [Shared].SharedState.blnTextBoxChanged Then
            Menu = _mainMenu
            Exit Sub
        End If

        _isDirty = False

        Menu = _mainMenu
    End Sub

#End Region
#Region "Dwars Profile"

    Private Sub AddNewProfile(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles NewProfileMenuItem.Click

        Dim intId As Integer
        Dim newProfile As B2B6DataProjectWaterBottomTraverseProfile

        [Shared].SharedState.blnTextBoxChanged = False

        'Save the control
        If ValidateInputs() Then

            ' Nothing is saved or added unless SharedState.MessagePanel has been disposed.
            If [Shared].SharedState.MessagePanel.IsDisposed Then

                'Set the cursor at wait
                Cursor.Current = Cursors.WaitCursor

                'VERY IMPORTANT TO SAVE THE CURRENT PROJECT SETUP
                SaveProfile()

                intId = 0

                ' A guard against an empty array, on which Max would throw. With no existing
                ' profiles, nothing is added here.
                If curProject.WaterBottomTraverseProfiles.Length > 0 Then

                    ClearInputFields()

                    ' The new ID is one more than the highest ID, not the count, so IDs stay
                    ' distinct after gaps. For example, IDs 1, 2 and 5 give 6, and the name
                    ' becomes the decoded prefix followed by "6".
                    intId = curProject.WaterBottomTraverseProfiles.Max(Function(o) o.ID) + 1

                    newProfile = New B2B6DataProjectWaterBottomTraverseProfile
                    newProfile.ID = intId
                    newProfile.ProfileName = [Shared].StringDecoder2.DecodeString(490695661) & CStr(intId)

                    _isDirty = False
                    curProject.AddDwarsProfiel(newProfile, False)

                    'Reset the selected index
                    BindProfileList(curProject.WaterBottomTraverseProfiles.Count - 1)

                    'Fill up the controls with the data of the selected profile
                    SelectProfileById(CInt(ComboBox1.Text))
                    ' BindProfileList was given the last index, and the ID read back from the
                    ' combo box text picks which profile is loaded.
                    LoadProfileValues(CInt(ComboBox1.Text))

                    _selectedIndex = ComboBox1.SelectedIndex

                End If

                Cursor.Current = Cursors.Default

            End If

        End If

        ' Runs whether or not a profile was added, so tracking is never left off after validation
        ' fails or the message panel is still open.
        [Shared].SharedState.blnTextBoxChanged = True
        Menu = _mainMenu

    End Sub

#End Region

End Class
End Namespace

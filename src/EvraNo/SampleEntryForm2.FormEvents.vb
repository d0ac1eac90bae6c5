Imports [Shared]

Namespace EvraNo
Partial Public Class SampleEntryForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setup turns SharedState.blnTextBoxChanged off so that filling the controls is not treated as
    ''' user edits, and turns it back on at the end.
    ''' </summary>
    Private Sub CreateSample(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        SharedState.blnTextBoxChanged = False
        AttachEventHandlers()
        ResetControls()
        PopulateComboBoxes()
        ' When the project has no samples yet, a first sample with ID 1 is added and the wind
        ' display is updated before the list is bound. This gives the combo an entry to select.
        If curProject.IndividualSamples Is Nothing Then
            _currentSample.ID = 1
            _currentSample.SampleName = Global.[Shared].StringDecryptor.DecodeString(1261223377)
            _ignoreSampleChanges = False
            curProject.AddIndividualSample(_currentSample, False)
            UpdateWindDisplay()
        End If
        ' The list is bound before the sample number is read from CityComboBox.Text. That number
        ' selects the sample and loads its details, and CInt throws if the text is not numeric.
        BindSampleList(0)
        SelectSample(CInt(CityComboBox.Text))
        LoadSampleDetails(CInt(CityComboBox.Text))
        ' Depth fields and the matrix refresh come after the details load because both read
        ' _currentSample.
        UpdateDepthFields()
        RefreshMatrix()
        SharedState.blnTextBoxChanged = True
        Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' The first barcode sample whose Matrix differs from the decoded value sets the matrix. The
    ''' combo shows that matrix and is locked. For example, if only the second of two barcode
    ''' samples differs, the combo shows its matrix and is disabled. With no barcode samples, or
    ''' none that differ, the combo stays editable.
    ''' </summary>
    Private Sub RefreshMatrix()
        Dim matrixFound As Boolean = False
        If _currentSample.BarcodeSamples IsNot Nothing Then
            For Each barcodeSample As B2B6DataProjectIndividualSampleBarcodeSample In _currentSample.BarcodeSamples
                If barcodeSample.Matrix <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                    StateComboBox.Enabled = False
                    StateComboBox.Text = barcodeSample.Matrix
                    matrixFound = True
                    Exit For
                End If
            Next
        End If
        If Not matrixFound Then
            StateComboBox.Enabled = True
        End If
        Menu = _mainMenu
    End Sub

    Private Sub ShowGpsDialog(ByVal sender As Object, ByVal e As EventArgs) Handles CmdGpsSettings.Click
        Using gpsSettings As New GpsSettingsForm()
            gpsSettings.ShowDialog()
        End Using
        Menu = _mainMenu
    End Sub

    Private Sub SaveGpsSettings(ByVal sender As Object, ByVal e As EventArgs) Handles CmdConverteerHuidigeGpsLocatie.Click
        ' Converts the coordinates held in the latitude and longitude text boxes and hemisphere
        ' buttons through the shared helper.
        DrillingHelpers.OnConvertClick(CmdLattitudeNS, TxtLattitude, TxtLattitudeDec, CmdLongitudeEW, TxtLongitude, TxtLongitudeDec)
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' A close only goes ahead when the entries pass validation, and then the screen's fields are
    ''' copied into the sample and saved. Otherwise e.Cancel keeps the form open with nothing saved.
    ''' In both cases the input panel is disabled and edit tracking is turned back on.
    ''' </summary>
    Private Sub ValidateInput(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SharedState.blnTextBoxChanged = False
        SetInitialFocus()
        If ValidateInput() Then
            Cursor.Current = Cursors.WaitCursor
            CopySampleFields()
            SaveIndividualSample()
        Else
            e.Cancel = True
        End If
        _localSip.Enabled = False
        Cursor.Current = Cursors.Default
        SharedState.blnTextBoxChanged = True
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Acts only while SharedState.blnComboBoxChanged is set. Valid entries are copied into the
    ''' outgoing sample before the newly chosen sample is loaded, and its index is remembered.
    ''' </summary>
    Private Sub HandleComboChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CityComboBox.SelectedIndexChanged
        If SharedState.blnComboBoxChanged Then
            SharedState.blnTextBoxChanged = False
            If ValidateInput() Then
                Cursor.Current = Cursors.WaitCursor
                CopySampleFields()
                SelectSample(CInt(CityComboBox.Text))
                LoadSampleDetails(CInt(CityComboBox.Text))
                UpdateDepthFields()
                RefreshMatrix()
                _lastComboIndex = CityComboBox.SelectedIndex
                Cursor.Current = Cursors.Default
            Else
                ' On failed validation the selection goes back to _lastComboIndex. The combo flag
                ' is cleared during the reset so the handler does not run its switch logic again,
                ' and then the flag is restored.
                Dim previousComboState As Boolean = SharedState.blnComboBoxChanged
                SharedState.blnComboBoxChanged = False
                CityComboBox.SelectedIndex = _lastComboIndex
                SharedState.blnComboBoxChanged = previousComboState
            End If
            SharedState.blnTextBoxChanged = True
        End If
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Any edit made while tracking is on clears _ignoreSampleChanges.
    ''' </summary>
    Private Sub ResetSampleFlag(ByVal sender As Object, ByVal e As EventArgs) Handles txtName.TextChanged
        If SharedState.blnTextBoxChanged Then
            _ignoreSampleChanges = False
        End If
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' The position dialog opens only when the required files exist.
    ''' </summary>
    Private Sub TestGpsLocation(ByVal sender As Object, ByVal e As EventArgs) Handles CmdGps.Click
        If DrillingHelpers.CheckRequiredFilesExist() Then
            Using gpsPosition As New GpsPositionForm()
                gpsPosition.blnShowOkGpsTestMessage = True
                gpsPosition.ShowDialog()
            End Using
            ' Coordinates are shown only if the dialog set blnLatLonAccepted. The flag is then
            ' cleared so a later test does not reuse an old acceptance.
            If SharedState.blnLatLonAccepted Then
                ShowCoordinates()
                SharedState.blnLatLonAccepted = False
            End If
        End If
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' On a matrix change the sample's depth reference and depth are reset to decoded defaults, and
    ''' the depth fields are redrawn.
    ''' </summary>
    Private Sub UpdateFocusAndVisibility(ByVal sender As Object, ByVal e As EventArgs) Handles StateComboBox.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        If SharedState.blnComboBoxChanged Then
            _currentSample.DepthReference = Global.[Shared].StringDecoder.Decode(490695054)
            _currentSample.Depth = Global.[Shared].StringDecoder2.DecodeString(490695055)
            UpdateDepthFields()
            ' For one matrix value the combo is hidden and ReferenceTextBox takes over its tab
            ' position. The combo's tab index is moved to 1000, which puts it at the end of the
            ' tab order.
            If StateComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223113) Then
                ReferenceTextBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979)
                StateComboBox.Visible = False
                ReferenceTextBox.TabIndex = StateComboBox.TabIndex
                StateComboBox.TabIndex = 1000
                ReferenceTextBox.Visible = True
            End If
            If StateComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) Then
                ReferenceTextBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
            End If
            ' Focus goes to the background panel first, then to the reference box or the combo
            ' depending on the selected matrix.
            _pnlAchtergrond.Focus()
            If StateComboBox.Text = Global.[Shared].StringDecoder2.DecodeString(490694915) Then
                ReferenceTextBox.Focus()
            Else
                StateComboBox.Focus()
            End If
        End If
        Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub

End Class
End Namespace

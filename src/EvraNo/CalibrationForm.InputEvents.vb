Option Strict On
Option Explicit On

Imports [Shared]

Namespace EvraNo
Partial Public Class CalibrationForm
    Inherits Form

#Region "ValueChange"

    'Add EventHandler for changes made to the text boxes on the form 
    Private Sub WireTextChangedHandlers()

        ' The eight boxes form two groups: these four raise _gpsUpdatePending, and the four below
        ' raise _calibrationActive, so other code can tell which group was edited.
        AddHandler GetNotesTextBox.TextChanged, AddressOf OnTextBoxTextChanged
        AddHandler GetSearchTextBox.TextChanged, AddressOf OnTextBoxTextChanged
        AddHandler GetRateTextBox.TextChanged, AddressOf OnTextBoxTextChanged
        AddHandler LatitudeBox.TextChanged, AddressOf OnTextBoxTextChanged

        AddHandler GetCodeTextBox.TextChanged, AddressOf OnTextChangedNotify
        AddHandler GetAmountTextBox.TextChanged, AddressOf OnTextChangedNotify
        AddHandler GetQuantityTextBox.TextChanged, AddressOf OnTextChangedNotify
        AddHandler LongitudeBox.TextChanged, AddressOf OnTextChangedNotify

    End Sub

    Private Sub OnTextBoxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' While the shared flag is False, text changes are ignored, so text written to these boxes
        ' at that time is not recorded as an edit.
        If SharedState.blnTextBoxChanged = True Then
            _gpsUpdatePending = True
        End If
    End Sub

    Private Sub OnTextChangedNotify(ByVal sender As Object, ByVal e As System.EventArgs)
        If SharedState.blnTextBoxChanged = True Then
            _calibrationActive = True
        End If
    End Sub

    ''' <summary>
    ''' The LostFocus handlers and the combo box GotFocus handler call CollapseSipPanel, while the
    ''' text box GotFocus handlers call EnableSipLayout; each passes the form and BackgroundPanel
    ''' to the helper.
    ''' </summary>
    Private Sub OnNameBoxesLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PointNameTextBox.LostFocus, DescriptionTextBox.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub OnNameBoxesGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PointNameTextBox.GotFocus, DescriptionTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
    End Sub

    Private Sub OnCoordinateBoxesLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotesTextBox.LostFocus, SearchTextBox.LostFocus, RateTextBox.LostFocus, CodeTextBox.LostFocus, AmountTextBox.LostFocus, QuantityTextBox.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub OnCoordinateBoxesGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotesTextBox.GotFocus, SearchTextBox.GotFocus, RateTextBox.GotFocus, CodeTextBox.GotFocus, AmountTextBox.GotFocus, QuantityTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
    End Sub

    Private Sub OnPointComboGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PointIdComboBox.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub OnSipStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocalSip.EnabledChanged
        ' While blnLocalSIPChanged is on, each branch sets it to False around the keyboard change
        ' and the layout call, then sets it back to True, so anything that reads the flag during
        ' the relayout sees False.
        If SharedState.blnLocalSIPChanged = True Then
            If GetSoftKeyboard.Enabled Then
                SharedState.blnLocalSIPChanged = False
                GetSoftKeyboard.Enabled = False
                DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
                SharedState.blnLocalSIPChanged = True
            ElseIf Not GetSoftKeyboard.Enabled Then
                SharedState.blnLocalSIPChanged = False
                GetSoftKeyboard.Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
                SharedState.blnLocalSIPChanged = True
            End If
        Else
            ' With the shared flag off, the layout follows the keyboard's current state (enabled
            ' means EnableSipLayout, otherwise CollapseSipPanel), and the keyboard itself is left
            ' unchanged.
            If GetSoftKeyboard.Enabled Then
                DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
            Else
                DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
            End If
        End If
    End Sub

    Private Sub WireFocusHandlers()

        ' Only controls placed directly in BackgroundPanel are visited, so a control nested in a
        ' child container gets no GotFocus handler.
        For Each ctl As Control In BackgroundPanel.Controls
            If TypeOf (ctl) Is TextBox Or _
               TypeOf (ctl) Is ComboBox Or _
               TypeOf (ctl) Is CheckBox Or _
               TypeOf (ctl) Is ListBox Or _
               TypeOf (ctl) Is Button Then
                AddHandler ctl.GotFocus, AddressOf UpdateMessagePanel
            End If
        Next

        ' Opening either menu runs the same check as moving focus, so neither route can bypass an
        ' open message panel.
        AddHandler GetOpenMenuItem.Popup, AddressOf UpdateMessagePanel
        AddHandler GetSaveMenuItem.Popup, AddressOf UpdateMessagePanel

    End Sub

    Private Sub UpdateMessagePanel(ByVal sender As Object, ByVal e As System.EventArgs)
        ' If the shared message panel has been disposed, both menu items are enabled again. If it
        ' is still visible and its name is this form's name plus the decoded suffix, focus returns
        ' to its OK button and the menus are disabled. In any other case nothing changes.
        If SharedState.MessagePanel.IsDisposed Then
            DrillingHelpers.EnableMenuItems(GetOpenMenuItem, GetSaveMenuItem)
        ElseIf SharedState.MessagePanel.Name = Me.Name & StringDecoder2.DecodeString(490694742) And SharedState.MessagePanel.Visible Then
            DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
            DrillingHelpers.DisableMenuItems(GetOpenMenuItem, GetSaveMenuItem)
        End If
    End Sub

#End Region

#Region " KEYPRESS EVENTS "


    ''' <summary>
    ''' Setting Handled to True discards the key. Control characters such as backspace pass, so
    ''' typed text can still be edited. For example, '7' is accepted, while '.' and '-' are dropped,
    ''' so only unsigned whole numbers can be typed.
    ''' </summary>
    Private Sub OnDigitKeyPressFilter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NotesTextBox.KeyPress

        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            ' character is numerical of backspace key

        Else
            e.Handled = True
        End If
    End Sub

#End Region

#Region " LEAVE EVENTS "

    Private Sub OnLatitudeNsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LatitudeNsButton.Click

        ' The button's text serves as a yes/no state. If it reads "NO", it becomes FloatingShape1
        ' and the under-calibration message appears; any other text becomes GPSValidationYes and
        ' the completion message appears. MsgBox is modal, so the handler returns only after the
        ' user dismisses it.
        If GetLatitudeNsButton.Text = "NO" Then
            GetLatitudeNsButton.Text = My.Resources.ResourceString.FloatingShape1
            MsgBox(My.Resources.ResourceString.GPSValidationUnderCalibration, MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            GetLatitudeNsButton.Text = My.Resources.ResourceString.GPSValidationYes
            MsgBox(My.Resources.ResourceString.GPSValidationComplete, MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If

    End Sub

    Private Sub OnLongitudeEwClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LongitudeEwButton.Click

        ' This follows the same text-as-state pattern on the longitude E/W button. "NO" is replaced with
        ' ResourceString.No and the insert-device message appears; anything else becomes
        ' ResourceString.Yes and the installation-complete message appears.
        If GetLongitudeEwButton.Text = "NO" Then
            GetLongitudeEwButton.Text = My.Resources.ResourceString.No
            MsgBox(My.Resources.ResourceString.InsertDevice, MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            GetLongitudeEwButton.Text = My.Resources.ResourceString.Yes
            MsgBox(My.Resources.ResourceString.GPSDeviceInstallationComplete, MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If

    End Sub

#End Region

#Region " KEYPRESS EVENTS "

    ''' <summary>
    ''' This uses the same digit-or-control rule as OnDigitKeyPressFilter. Each of these handlers is
    ''' a separate copy, so changing the allowed characters means editing all six.
    ''' </summary>
    Private Sub OnDigitKeyPressGuard(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchTextBox.KeyPress


        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            ' character is numerical of backspace key
      
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub OnDigitKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RateTextBox.KeyPress
        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            ' character is numerical of backspace key
        
        Else
            e.Handled = True
        End If
    End Sub


    Private Sub OnDigitKeyPressLoop(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodeTextBox.KeyPress

        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            ' character is numerical of backspace key
          
        Else
            e.Handled = True
        End If
    End Sub


    Private Sub OnDigitKeyPressEnd(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AmountTextBox.KeyPress

        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            ' character is numerical of backspace key
           
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub OnDigitKeyPressValidate(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QuantityTextBox.KeyPress

        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            ' character is numerical of backspace key

        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Only the four arrow keys are acted on. A new Navigate is created for each press, and Handled
    ''' takes its result, so a key the navigator reports as unused stays unhandled for normal
    ''' processing.
    ''' </summary>
    Private Sub OnArrowKeyNavigate(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Each arrow key matches exactly one of the four tests below, so only one navigator call
        ' runs per press.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            Dim navigator As New Navigate
            If e.KeyCode = Keys.Up Then
                e.Handled = navigator.Up(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = navigator.Down(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = navigator.Right(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = navigator.Left(BackgroundPanel)
            End If
        End If

    End Sub

#End Region

#Region " CLEAR IDENTIFIER "
    ''' <summary>
    ''' Walks every project in SharedState.myB2B6Data. For each sample, drilling or profile bank
    ''' that refers to calibrationPointId, it blanks the id together with the validation start and
    ''' end times and the measured start latitude and longitude, so no record keeps measurements
    ''' tied to the removed point.
    ''' </summary>
    Private Sub ClearGpsCalibrationPoint(ByVal calibrationPointId As Integer)

        Dim IndividualSample As B2B6DataProjectIndividualSample
        Dim SIKB2000Drilling As B2B6DataProjectSIKB2000Drilling
        Dim WaterBottomTraverseProfile As B2B6DataProjectWaterBottomTraverseProfile

        ' A missing project list or a missing record collection is skipped rather than iterated,
        ' so an empty data set leaves nothing changed.
        If Not SharedState.myB2B6Data.Projects Is Nothing Then
            For Each Project As B2B6DataProject In SharedState.myB2B6Data.Projects
                If Not Project.IndividualSamples Is Nothing Then
                    For Each IndividualSample In Project.IndividualSamples
                        ' A stored id is passed through CInt before the comparison; an empty one (no
                        ' point) is skipped. Assigning Nothing below gives each field its type's
                        ' default value.
                        If IndividualSample.GPSCalibrationPointID <> "" AndAlso CInt(IndividualSample.GPSCalibrationPointID) = calibrationPointId Then
                            ' All five GPS fields are cleared together, so a record never keeps
                            ' validation times or coordinates without the point they were measured
                            ' against.
                            IndividualSample.GPSCalibrationPointID = Nothing
                            IndividualSample.GPSValidationMeasuringStartTime = Nothing
                            IndividualSample.GPSValidationMeasuringEndTime = Nothing
                            IndividualSample.GPSCalibrationPointStartMeasuredLattitude = Nothing
                            IndividualSample.GPSCalibrationPointStartMeasuredLongitude = Nothing

                        End If
                    Next
                End If


                If Not Project.SIKB2000Drillings Is Nothing Then
                    For Each SIKB2000Drilling In Project.SIKB2000Drillings
                        ' Drillings are cleared with the same five-field rule as individual
                        ' samples.
                        If SIKB2000Drilling.GPSCalibrationPointID <> "" AndAlso CInt(SIKB2000Drilling.GPSCalibrationPointID) = calibrationPointId Then
                            SIKB2000Drilling.GPSCalibrationPointID = Nothing
                            SIKB2000Drilling.GPSValidationMeasuringStartTime = Nothing
                            SIKB2000Drilling.GPSValidationMeasuringEndTime = Nothing
                            SIKB2000Drilling.GPSCalibrationPointStartMeasuredLattitude = Nothing
                            SIKB2000Drilling.GPSCalibrationPointStartMeasuredLongitude = Nothing

                        End If
                    Next
                End If


                If Not Project.WaterBottomTraverseProfiles Is Nothing Then
                    For Each WaterBottomTraverseProfile In Project.WaterBottomTraverseProfiles
                        ' A traverse profile holds a separate calibration point for each bank.
                        ' Both banks are tested independently, so a profile that uses the same
                        ' point on both banks has both sets cleared.
                        If WaterBottomTraverseProfile.Bank1GPSCalibrationPointID <> "" AndAlso CInt(WaterBottomTraverseProfile.Bank1GPSCalibrationPointID) = calibrationPointId Then
                            WaterBottomTraverseProfile.Bank1GPSCalibrationPointID = Nothing
                            WaterBottomTraverseProfile.Bank1GPSValidationMeasuringStartTime = Nothing
                            WaterBottomTraverseProfile.Bank1GPSValidationMeasuringEndTime = Nothing
                            WaterBottomTraverseProfile.Bank1GPSCalibrationPointStartMeasuredLattitude = Nothing
                            WaterBottomTraverseProfile.Bank1GPSCalibrationPointStartMeasuredLongitude = Nothing

                        End If

                        ' Bank 2 is checked even if bank 1 was just cleared, because both banks
                        ' can refer to the same point.
                        If WaterBottomTraverseProfile.Bank2GPSCalibrationPointID <> "" AndAlso CInt(WaterBottomTraverseProfile.Bank2GPSCalibrationPointID) = calibrationPointId Then
                            WaterBottomTraverseProfile.Bank2GPSCalibrationPointID = Nothing
                            WaterBottomTraverseProfile.Bank2GPSValidationMeasuringStartTime = Nothing
                            WaterBottomTraverseProfile.Bank2GPSValidationMeasuringEndTime = Nothing
                            WaterBottomTraverseProfile.Bank2GPSCalibrationPointStartMeasuredLattitude = Nothing
                            WaterBottomTraverseProfile.Bank2GPSCalibrationPointStartMeasuredLongitude = Nothing

                        End If
                    Next
                End If

            Next
        End If

    End Sub

#End Region '<--Clear Identifier

End Class

End Namespace

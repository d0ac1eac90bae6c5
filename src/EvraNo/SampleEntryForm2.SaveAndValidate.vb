Imports [Shared]

Namespace EvraNo
Partial Public Class SampleEntryForm2
    Inherits Form

#Region "Subs and functions"

    ''' <summary>
    ''' Picks the project's newest sample. It then either keeps the sample, or turns its blank text
    ''' fields into Nothing and deletes it. The outer With blocks add nothing, and every path leaves
    ''' through the EndTest label.
    ''' </summary>
    Private Sub SaveIndividualSample()
        With Me
            ' The newest sample is the one with the largest ID; for example, IDs 3, 7 and 5 give
            ' 7.
            Dim newMaxID As Integer

            'Take the sample with the highest ID
            If Me.curProject.IndividualSamples IsNot Nothing Then
                newMaxID = (From b As B2B6DataProjectIndividualSample In Me.curProject.IndividualSamples
                            Select b.ID).DefaultIfEmpty().Max
                ' Every sample is compared with the top ID, so if two samples shared it, the last
                ' one in the array would become the current sample.
                For Each Sample As B2B6DataProjectIndividualSample In Me.curProject.IndividualSamples
                    If Sample.ID = newMaxID Then
                        _currentSample = Sample
                    End If
                Next
            End If

            'Now test the obligatory data
            With _currentSample
                ' If the helper returns True for the parsed creation date and the first sample
                ' taker, the sample is left exactly as it is and nothing is cleared or deleted.
                If DrillingHelpers.IsRecordLocked(DrillingHelpers.ParseDateSafe(.IdCreationDate), .Sampletaker1) Then GoTo EndTest

                'delete this sample if it holds no more than its creation data
                Dim SampleDelete As New B2B6DataProjectIndividualSample()
                ' Builds a reference copy holding only the fields set at creation: ID, creation
                ' date, and both sample takers with their company and certificates. Its name is
                ' built from the ID, so ID 12 gives "SampleDelete12".
                With SampleDelete
                    .ID = _currentSample.ID
                    .IdCreationDate = _currentSample.IdCreationDate
                    .Sampletaker1 = _currentSample.Sampletaker1
                    .CompanySampletaker1 = _currentSample.CompanySampletaker1
                    .CertificatesSampletaker1 = _currentSample.CertificatesSampletaker1
                    .Sampletaker2 = _currentSample.Sampletaker2
                    .CompanySampletaker2 = _currentSample.CompanySampletaker2
                    .CertificatesSampletaker2 = _currentSample.CertificatesSampletaker2
                    .SampleName = "SampleDelete" & _currentSample.ID
                End With
                'empty fields are cleared before the sample is compared with its copy
                With _currentSample
                    ' In VB a string compared with vbNullString is equal when it is either "" or
                    ' Nothing, so each blank field ends up unset, like the same field in the
                    ' reference copy.
                    If .SampleName = vbNullString Then .SampleName = Nothing
                    If .Matrix = vbNullString Then .Matrix = Nothing
                    If .Description = vbNullString Then .Description = Nothing
                    If .Depth = vbNullString Then .Depth = Nothing
                    If .DepthReference = vbNullString Then .DepthReference = Nothing
                    If .WindDirection = vbNullString Then .WindDirection = Nothing
                    If .WindForce = vbNullString Then .WindForce = Nothing
                    If .Visibility = vbNullString Then .Visibility = Nothing
                    If .pH = vbNullString Then .pH = Nothing
                    If .EC = vbNullString Then .EC = Nothing
                    If .Temperature = vbNullString Then .Temperature = Nothing
                    If .O2 = vbNullString Then .O2 = Nothing
                    If .Redox = vbNullString Then .Redox = Nothing
                    If .SightDepth = vbNullString Then .SightDepth = Nothing
                    If .Clarity = vbNullString Then .Clarity = Nothing
                    If .AsbestosSuspected = vbNullString Then .AsbestosSuspected = Nothing
                    ' If the checksum helper returns True for the reference copy and the cleared
                    ' sample, the method ends here without deleting.
                    If DrillingHelpers.CompareXmlChecksums(SampleDelete, _currentSample) Then GoTo EndTest
                End With
                ' Reached only when both helper checks returned False; the second argument passed
                ' to the project is False.
                curProject.DeleteIndividualSample(_currentSample, False)
                GoTo EndTest

' Single exit point for both checks and the delete.
EndTest:
            End With
        End With
    End Sub

    ''' <summary>
    ''' Copies the shared wind direction, wind force and visibility values into three combo boxes. A
    ''' blank or Nothing value only clears the selected text of its box instead of setting the text.
    ''' </summary>
    Private Sub UpdateWindDisplay()
        If SharedState.strWindrichting = vbNullString Then
            RegionComboBox.SelectedText = vbNullString
        Else
            RegionComboBox.Text = SharedState.strWindrichting
        End If
        If SharedState.strWindkracht = vbNullString Then
            LanguageComboBox.SelectedText = vbNullString
        Else
            LanguageComboBox.Text = SharedState.strWindkracht
        End If
        If SharedState.strZicht = vbNullString Then
            TimeZoneComboBox.SelectedText = vbNullString
        Else
            TimeZoneComboBox.Text = SharedState.strZicht
        End If
    End Sub

    ''' <summary>
    ''' Splits the shared latitude and longitude strings. The first character is the hemisphere
    ''' letter shown on the button, and the rest goes through two helpers for the whole and decimal
    ''' parts. Both strings need at least one character, because Substring(1) throws on an empty
    ''' string.
    ''' </summary>
    Private Sub ShowCoordinates()
        'standard position parts
        CmdLattitudeNS.Text = Mid(SharedState.strLatitude, 1, 1)
        TxtLattitude.Text = DrillingHelpers.ExtractIdentifier(SharedState.strLatitude.Substring(1))
        TxtLattitudeDec.Text = DrillingHelpers.ExtractSegment(SharedState.strLatitude.Substring(1), 6)

        'standard position parts
        CmdLongitudeEW.Text = Mid(SharedState.strLongitude, 1, 1)
        TxtLongitude.Text = DrillingHelpers.ExtractIdentifier(SharedState.strLongitude.Substring(1))
        TxtLongitudeDec.Text = DrillingHelpers.ExtractSegment(SharedState.strLongitude.Substring(1), 6)

    End Sub

    ''' <summary>
    ''' Checks the form in three steps, each run only if the previous one passed: a non-blank name,
    ''' a name unique in the project, and the coordinate ranges. On the first two failures a message
    ''' is shown and the name box gets the focus with its text selected. The result is True only
    ''' when all steps pass.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        With Me
            Dim blnInputOk As Boolean = True

            If blnInputOk = True Then
                'blank fields are not allowed
                If txtName.Text = vbNullString Then
                    MsgBox("Gelieve een naam in te geven!", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    txtName.Focus()
                    txtName.SelectAll()
                    blnInputOk = False
                End If
            End If

            If blnInputOk = True Then
                ' The uniqueness check runs until it first succeeds; after that the flag stays
                ' True, so a name changed later is not checked again.
                If _ignoreSampleChanges = False Then
                    If DrillingHelpers.IsIndividualSampleNameUnique(txtName.Text, _currentSample, curProject) = True Then
                        _ignoreSampleChanges = True
                    Else
                        MsgBox("De naam " & txtName.Text & " is reeds in gebruik!", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        txtName.Focus()
                        With txtName
                            .SelectAll()
                        End With
                        blnInputOk = False
                    End If
                End If
            End If

            If blnInputOk = True Then
                'Testing al other fields before continuing
                If DrillingHelpers.ValidateCoordinateRanges(TxtLattitude, TxtLattitudeDec, TxtLongitude, TxtLongitudeDec) = False Then
                    blnInputOk = False
                End If
            End If

            Return blnInputOk
        End With
    End Function

    ''' <summary>
    ''' Renames the positions linked to the given sample and removes their link to it
    ''' </summary>
    ''' <param name="Sample">The individual sample whose links are removed</param>
    Private Sub ClearMeasurementLinks(ByVal Sample As B2B6DataProjectIndividualSample)
        Dim intC As Integer
        Dim intP As Integer

        'Check all positions of all level lists that are linked to this sample
        If curProject.LevelLists Is Nothing Then Exit Sub
        ' Walks every individual measuring of every level list. Lists without measurings are
        ' skipped, and a project with no level lists ends the method at once.
        For intP = 0 To curProject.LevelLists.Length - 1
            With curProject.LevelLists(intP)
                If .IndividualMeasurings Is Nothing Then
                    Continue For
                End If
                For intC = 0 To .IndividualMeasurings.Length - 1
                    With .IndividualMeasurings(intC)
                        ' The stored sample ID is converted to Integer before comparing. A
                        ' matching measuring gets a position name built from the sample's name, so
                        ' sample "S4" gives "Op S4".
                        If CType(.IndividualSampleID, Integer) = Sample.ID Then
                            'name of the position has to be altered
                            .PositionName = "Op " & Sample.SampleName
                            ' Cleared after the rename so the measuring no longer points at this
                            ' sample.
                            .IndividualSampleID = Nothing
                        End If
                    End With
                Next
            End With
        Next
    End Sub

#End Region

#Region "Routines"
    ''' <summary>
    ''' Moves the focus to the name box only when the free-text box currently has it; otherwise
    ''' focus is left alone.
    ''' </summary>
    Private Sub SetInitialFocus()
        If ReferenceTextBox.Focused = True Then
            txtName.Focus()
        End If
    End Sub

#End Region

#Region "Event raisers"
    ''' <summary>
    ''' The save, next and close handlers only call CollapseSipPanel for the form and its background
    ''' panel, while cancel, previous and help only call EnableSipLayout.
    ''' </summary>
    Private Sub OnSaveClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PnlAchtergrond.Click
        DrillingHelpers.CollapseSipPanel(Me, PnlAchtergrond)
    End Sub

    Private Sub OnCancelClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        DrillingHelpers.EnableSipLayout(Me, PnlAchtergrond)
    End Sub

    Private Sub OnNextClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, PnlAchtergrond)
    End Sub

    Private Sub OnPreviousClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.GotFocus
        DrillingHelpers.EnableSipLayout(Me, PnlAchtergrond)
    End Sub

    ''' <summary>
    ''' When a combo box loses focus, text typed into the free-text box is folded back into
    ''' StateComboBox. The shared flag is held False while the items change and set True again at
    ''' the end.
    ''' </summary>
    Private Sub OnComboBoxLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReferenceTextBox.LostFocus
        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, PnlAchtergrond)
        'Check if type can be captured, otherwise place the text in User defined part.
        Dim blnFound As Boolean = False
        ' An item whose text exactly matches the typed text, case included, leaves the list
        ' unchanged. The loop keeps going after a match.
        For Each itm As Object In StateComboBox.Items
            If itm.ToString = ReferenceTextBox.Text Then
                blnFound = True
            End If
        Next
        ReferenceTextBox.Visible = False
        StateComboBox.Visible = True
        ' Removing "Bewerke Waarden" and adding it again puts new non-blank text just before it.
        ' For example, items A, B, Bewerke Waarden plus the text C give A, B, C, Bewerke Waarden,
        ' and the new item is then selected.
        If blnFound = False And ReferenceTextBox.Text <> vbNullString Then
            StateComboBox.Items.Remove("Bewerke Waarden")
            StateComboBox.Items.Add(ReferenceTextBox.Text)
            StateComboBox.Items.Add("Bewerke Waarden")
            StateComboBox.SelectedItem = ReferenceTextBox.Text
        End If
        ' Cleared in every case so the next free-text entry starts empty.
        ReferenceTextBox.Text = vbNullString
        SharedState.blnComboBoxChanged = True
    End Sub

    Private Sub OnHelpClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReferenceTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, PnlAchtergrond)
    End Sub

    Private Sub OnCloseClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, PnlAchtergrond)
    End Sub

    ''' <summary>
    ''' With the shared flag True and LocalSip enabled, LocalSip is disabled and EnableSipLayout
    ''' runs; with it disabled, CollapseSipPanel runs. The flag is held False around each change
    ''' of LocalSip.Enabled. With the flag False, only the layout call matching LocalSip.Enabled
    ''' runs.
    ''' </summary>
    Private Sub OnLocalSipToggled(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocalSip.EnabledChanged
        If SharedState.blnLocalSIPChanged = True Then
            If LocalSip.Enabled = True Then
                'turn off event
                SharedState.blnLocalSIPChanged = False
                LocalSip.Enabled = False
                DrillingHelpers.EnableSipLayout(Me, PnlAchtergrond)
                'turn on event
                SharedState.blnLocalSIPChanged = True
            ElseIf LocalSip.Enabled = False Then
                'turn off event
                SharedState.blnLocalSIPChanged = False
                LocalSip.Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, PnlAchtergrond)
                'turn on event
                SharedState.blnLocalSIPChanged = True
            End If
        Else
            If LocalSip.Enabled = True Then
                DrillingHelpers.EnableSipLayout(Me, PnlAchtergrond)
            Else
                DrillingHelpers.CollapseSipPanel(Me, PnlAchtergrond)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each event flips the caption between "Andere" and "Omschrijving"; any other caption becomes
    ''' "Andere".
    ''' </summary>
    Private Sub OnTextStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        If ClearButton.Text = "Andere" Then
            ClearButton.Text = "Omschrijving"
        Else
            ClearButton.Text = "Andere"
        End If
    End Sub

    ''' <summary>
    ''' Flips the caption between "0" and "00"; any other caption becomes "0".
    ''' </summary>
    Private Sub OnAltitudeTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubmitButton.Click
        If SubmitButton.Text = "0" Then
            SubmitButton.Text = "00"
        Else
            SubmitButton.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same flip for CancelButton: "0" becomes "00", and anything else becomes "0".
    ''' </summary>
    Private Sub OnTemperatureTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        If CancelButton.Text = "0" Then
            CancelButton.Text = "00"
        Else
            CancelButton.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Both branches set the latitude button to "u" and show the same information message, so the
    ''' hemisphere letter cannot be changed from here whatever it held before.
    ''' </summary>
    Private Sub OnDepthTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdLattitudeNS.Click
        If CmdLattitudeNS.Text = "u" Then
            CmdLattitudeNS.Text = "u"
            MsgBox("Coordinaten kunnen niet gewijzigd worden, omwille van het OVAM-Protocol, de breedte-graden van de Belgische-Noordpool in LBB72 zijn noordelijk in plaats van zuidelijk, geaccepteerd zuidelijk. Enkel de GPS-coördinaten kunnen gewijzigd worden vooraleer de GPS-Coordinaten overgenomen worden!", MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            CmdLattitudeNS.Text = "u"
            MsgBox("Coördinaten kunnen niet gewijzigd worden, omwille van het OVAM-Protocol, de breedte-graden van de Belgische-Noordpool in LBB72 zijn noordelijk in plaats van zuidelijk, geaccepteerd zuidelijk. Enkel de GPS-coördinaten kunnen gewijzigd worden vooraleer de GPS-Coordinaten overgenomen worden!", MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If
    End Sub

    ''' <summary>
    ''' Both branches set the longitude button to "p" and show the same message, so this letter also
    ''' stays fixed.
    ''' </summary>
    Private Sub OnWindTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdLongitudeEW.Click
        If CmdLongitudeEW.Text = "p" Then
            CmdLongitudeEW.Text = "p"
            MsgBox("Coordinaten kunnen niet gewijzigd worden, omwille van het OVAM-Protocol, de lengte-graden van de Belgische-Noordbreedte in LBB72 zijn noordelijk in plaats van zuidelijk, geaccepteerd zuidelijk. Enkel de GPS-coördinaten kunnen gewijzigd worden vooraleer de GPS-Coordinaten overgenomen worden!", MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            CmdLongitudeEW.Text = "p"
            MsgBox("Coördinaten kunnen niet gewijzigd worden, omwille van het OVAM-Protocol, de lengte-graden van de Belgische-Noordbreedte in LBB72 zijn noordelijk in plaats van zuidelijk, geaccepteerd zuidelijk. Enkel de GPS-coördinaten kunnen gewijzigd worden vooraleer de GPS-Coordinaten overgenomen worden!", MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If
    End Sub

    ''' <summary>
    ''' Cancels every key that is neither a digit nor a control character. Backspace still works,
    ''' while letters, signs and decimal separators are blocked.
    ''' </summary>
    Private Sub OnDigitsOnlyKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NameTextBox2.KeyPress, PhoneTextBox.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub
#End Region


End Class
End Namespace

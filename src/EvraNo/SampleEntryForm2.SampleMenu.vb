Imports [Shared]

Namespace EvraNo
Partial Public Class SampleEntryForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a blank sample with the next free ID and shows it. It runs only when
    ''' SharedState.MessagePanel is disposed and ValidateInput passes.
    ''' </summary>
    Private Sub AddSample_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click

        Dim newId As Integer
        Dim newSample As B2B6DataProjectIndividualSample

        SharedState.blnTextBoxChanged = False

        If SharedState.MessagePanel.IsDisposed Then

            If ValidateInput() Then

                Cursor.Current = Cursors.WaitCursor

                ' Runs while the inputs still hold the current sample's values, before
                ' ResetControls below clears them.
                CopySampleFields()

                newId = 0

                ' Nothing is added when the project has no samples. This check also keeps Max from
                ' running on an empty array, which would throw InvalidOperationException.
                If curProject.IndividualSamples.Length > 0 Then

                    ResetControls()

                    ' New ID is the highest existing ID plus one, not the count. For IDs 1, 4 and
                    ' 2 the new ID is 5, and gaps left by deletions are never reused.
                    newId = curProject.IndividualSamples.Max(New Func(Of B2B6DataProjectIndividualSample, Integer)(AddressOf SelectId)) + 1

                    newSample = New B2B6DataProjectIndividualSample

                    newSample.ID = newId

                    ' Name is a fixed prefix followed by the ID, so ID 5 gives that prefix with
                    ' "5" appended.
                    newSample.SampleName = StringDecryptor.DecodeString(1261223376) & newId

                    _ignoreSampleChanges = False

                    curProject.AddIndividualSample(newSample, False)

                    ' Rebinds the list and selects its last entry, index Count - 1.
                    BindSampleList(curProject.IndividualSamples.Count - 1)

                    PopulateComboBoxes()

                    ' SelectSample and LoadSampleDetails take the integer CInt reads from
                    ' CityComboBox.Text after the rebind. CInt throws if that text is not numeric.
                    SelectSample(CInt(CityComboBox.Text))

                    LoadSampleDetails(CInt(CityComboBox.Text))

                    UpdateDepthFields()

                    UpdateWindDisplay()

                    RefreshMatrix()

                    _lastComboIndex = CityComboBox.SelectedIndex

                End If

                Cursor.Current = Cursors.Default

            End If

        End If

        SharedState.blnTextBoxChanged = True

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Copies the current sample under a new ID, a fresh creation time and a name that is unique in
    ''' the project. The copy's edit lock and barcode samples are cleared before it is added and
    ''' selected.
    ''' </summary>
    Private Sub DuplicateSample_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintMenuItem.Click

        Dim newSample As B2B6DataProjectIndividualSample
        Dim newId As Integer
        Dim suffix As String
        Dim counter As Integer

        If ValidateInput() Then

            Cursor.Current = Cursors.WaitCursor

            SharedState.blnTextBoxChanged = False

            ' Inputs are copied back only when HandheldEditLock differs from the fixed value
            ' compared here. Otherwise the stored fields are left untouched.
            If _currentSample.HandheldEditLock <> Global.Resources.StringDecoder2.Decode(1261222982) Then

                CopySampleFields()

            End If

            newId = 0

            If curProject.IndividualSamples.Length > 0 Then

                ' Controls are reset before cloning. The copy is taken from _currentSample's
                ' stored data, not from what the inputs showed.
                ResetControls()

                PopulateComboBoxes()

                ' New ID is the maximum SelectIdKey value plus one.
                newId = curProject.IndividualSamples.Max(New Func(Of B2B6DataProjectIndividualSample, Integer)(AddressOf SelectIdKey)) + 1

                newSample = New B2B6DataProjectIndividualSample

                ' The clone receives the new ID, date and name below. This method makes no change
                ' to _currentSample itself.
                newSample = DeepCloner.CloneAs(Of B2B6DataProjectIndividualSample)(_currentSample)

                newSample.ID = newId

                newSample.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(System.DateTime.Now)

                ' Clearing the lock means the copy never inherits the original's HandheldEditLock
                ' value.
                newSample.HandheldEditLock = Nothing

                suffix = StringDecoder.Decode(490695054)

                counter = 0

                ' Tries the name with the starting suffix, then rebuilds the suffix on each
                ' failure. Counter 1 gives a suffix without a number, and counter 2 and up embed
                ' the counter, e.g. 2 then 3. The loop ends only when the helper reports the name
                ' is unique.
                Do Until DrillingHelpers.IsIndividualSampleNameUnique(newSample.SampleName & suffix, Nothing, curProject)

                    counter = counter + 1

                    suffix = Global.Resources.StringDecoder2.Decode(1261223395) & If(counter > 1, Global.Resources.StringDecoder2.Decode(1261223394) & counter & StringDecoder2.DecodeString(490694664), StringDecoder3.DecodeString(490695052))

                Loop

                ' Because of the clone, newSample.SampleName still equals the original's name
                ' here, so this is the same string the loop just tested.
                newSample.SampleName = _currentSample.SampleName & suffix

                _ignoreSampleChanges = False

                newSample.BarcodeSamples = Nothing

                ' True here, whereas the add and delete paths pass False.
                curProject.AddIndividualSample(newSample, True)

                ' Unlike AddSample_Click, the sample is selected by its ID before the list is
                ' rebound.
                SelectSample(newId)

                BindSampleList(curProject.IndividualSamples.Count - 1)

                LoadSampleDetails(CInt(CityComboBox.Text))

                ' Focus and select-all let the user type over the copy's text at once.
                txtName.Focus()

                txtName.SelectAll()

                _lastComboIndex = CityComboBox.SelectedIndex

            End If

            ' Reached only after validation passed. When ValidateInput fails, the flag was never
            ' set False in this method.
            SharedState.blnTextBoxChanged = True

            Cursor.Current = Cursors.Default

        End If

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Deletes the current sample after confirmation. The project is never left with no samples.
    ''' </summary>
    Private Sub DeleteSample_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseMenuItem.Click

        ' Holds the value returned by CloseMessagePanel, which is compared with vbYes.
        Dim result As Double

        Dim links As String

        ' Deletion is skipped entirely when HandheldEditLock equals the fixed value compared here.
        If _currentSample.HandheldEditLock <> Global.Resources.StringDecoder3.GetString(1261223134) Then

            links = DrillingHelpers.GetLevelListNames(_currentSample, curProject)
            ' Joins the sample's level list names and its matching barcodes with a separator into
            ' one text for the warning.
            links = DrillingHelpers.CombineWithSeparator(links, StringDecoder3.DecodeString(490694674), DrillingHelpers.GetMatchingBarcodes(_currentSample, curProject))

            ' Warning is shown only when the joined link text differs from the fixed value
            ' compared here.
            If links <> Global.Resources.StringDecoder.GetString(1261222976) Then

                MsgBox(StringDecryptor.DecodeString(1261223379) & links & StringDecoder.Decode(490694846))

            End If

            result = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder3.GetString(1261223406), StringDecoder.Decode(490695156), SharedState.strDialogTitle)

            ' Any answer other than Yes leaves the project unchanged.
            If result = vbYes Then

                Cursor.Current = Cursors.WaitCursor

                ' Measurement links are cleared before the sample itself is removed.
                ClearMeasurementLinks(_currentSample)

                ' When deleting the only sample, the array is set to Nothing and a new sample with
                ' ID 1 and a default name is added. This keeps BindSampleList(0) and the CInt
                ' calls below working on a real entry.
                If curProject.IndividualSamples.Length = 1 Then

                    _currentSample = New B2B6DataProjectIndividualSample
                    curProject.IndividualSamples = Nothing
                    _currentSample.ID = 1

                    _currentSample.SampleName = StringDecoder3.DecodeString(490694701)

                    _ignoreSampleChanges = False

                    curProject.AddIndividualSample(_currentSample, False)

                Else

                    curProject.DeleteIndividualSample(_currentSample, True)

                End If

                ' Both branches then select the first entry.
                BindSampleList(0)

                SelectSample(CInt(CityComboBox.Text))

                LoadSampleDetails(CInt(CityComboBox.Text))

                _lastComboIndex = CityComboBox.SelectedIndex

            End If

        End If

        ' Runs on every path, including those where the wait cursor was never set.
        Cursor.Current = Cursors.Default

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Opens SampleBarcodeForm for the current sample. It refuses, with a warning and focus on
    ''' StateComboBox, while the matrix text matches either of the two values checked here.
    ''' </summary>
    Private Sub EditMatrix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdBarcodes.Click

        If ValidateInput() Then

            If StateComboBox.Text = StringDecoder3.DecodeString(490695052) Or StateComboBox.Text = StringDecoder.Decode(490695074) Then

                MsgBox(StringDecoder2.DecodeString(490694667), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

                StateComboBox.Focus()

            Else

                Cursor.Current = Cursors.WaitCursor

                ' Inputs are copied back before the dialog opens, because the dialog receives
                ' _currentSample itself.
                CopySampleFields()

                Using frmExampleSamples As New SampleBarcodeForm

                    frmExampleSamples.curProject = curProject

                    frmExampleSamples.curIndividualSample = _currentSample

                    frmExampleSamples.strMatrix = StateComboBox.Text

                    ' ShowDialog blocks until the dialog closes, so RefreshMatrix below sees any
                    ' changes made in it. Using disposes the dialog afterwards.
                    frmExampleSamples.ShowDialog()

                End Using

                RefreshMatrix()

            End If

        End If

        Cursor.Current = Cursors.Default

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Copies the inputs into the current sample first, then hands the save to
    ''' MainForm2.cmdSave_Click with the same sender and arguments.
    ''' </summary>
    Private Sub SaveProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpMenuItem.Click

        If ValidateInput() Then

            Cursor.Current = Cursors.WaitCursor

            CopySampleFields()

            Cursor.Current = Cursors.Default

            My.Forms.MainForm2.cmdSave_Click(sender, e)

            Cursor.Current = Cursors.Default

        End If

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Updates SharedState.strWindrichting only while blnComboBoxChanged is True. Text set by
    ''' ResetControls, BindSampleList or UpdateDepthFields happens while the flag is False and is
    ''' ignored here.
    ''' </summary>
    Private Sub WindDirection_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegionComboBox.SelectedIndexChanged

        If SharedState.blnComboBoxChanged Then

            SharedState.strWindrichting = RegionComboBox.Text

        End If

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Same flag rule as WindDirection_Changed, for SharedState.strWindkracht from
    ''' LanguageComboBox.
    ''' </summary>
    Private Sub WindForce_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles LanguageComboBox.SelectedIndexChanged

        If SharedState.blnComboBoxChanged Then

            SharedState.strWindkracht = LanguageComboBox.Text

        End If

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Same flag rule, for SharedState.strZicht from TimeZoneComboBox.
    ''' </summary>
    Private Sub Visibility_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimeZoneComboBox.SelectedIndexChanged

        If SharedState.blnComboBoxChanged Then

            SharedState.strZicht = TimeZoneComboBox.Text

        End If

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Sets every input to a fixed default, empties the combo item lists and hides the depth and
    ''' flow controls. The flag stays False meanwhile so the change handlers ignore these writes.
    ''' </summary>
    Private Sub ResetControls()

        SharedState.blnComboBoxChanged = False

        StateComboBox.Items.Clear()
        StateComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
        StateComboBox.Visible = True
        StateComboBox.TabIndex = 3
        ReferenceTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        ReferenceTextBox.Visible = False
        txtDescription.Text = Global.Resources.StringDecoder.GetString(1261222976)
        txtName.Text = Global.Resources.CharTable.Decrypt(1261222980)
        CountryComboBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        CountryComboBox.Visible = False
        CancelButton.Visible = False
        PostalLabel.Text = StringDecoder2.DecodeString(490695055)
        PostalLabel.Visible = False
        CancelButton.Text = StringDecoder3.DecodeString(490694700)
        CommentTextBox.Text = StringDecoder.Decode(490695054)
        NameTextBox.Text = StringDecoder2.DecodeString(490695055)
        CommentTextBox.Visible = False
        TitleLabel.Visible = False
        NameTextBox.Visible = False
        CommentLabel.Visible = False
        RegionComboBox.Items.Clear()
        RegionComboBox.Text = StringDecoder3.DecodeString(490695052)
        LanguageComboBox.Items.Clear()
        LanguageComboBox.Text = StringDecoder2.DecodeString(490695055)
        TimeZoneComboBox.Items.Clear()
        TimeZoneComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
        ReferralTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
        AddressTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
        FaxTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        ' Takes SharedState.strECLastUsedUnit, so the last unit used survives a reset instead of
        ' returning to a fixed caption.
        ResetButton.Text = SharedState.strECLastUsedUnit
        ZipTextBox2.Text = StringDecoder.Decode(490695054)
        ClearButton.Text = StringDecoder2.DecodeString(490694844)
        MiddleNameTextBox.Text = StringDecryptor.DecodeString(1261222979)
        SearchTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
        NotesTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
        EmailTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
        SubmitButton.Text = Global.Resources.StringDecoder2.Decode(1261223170)
        ExtraTextBox.Text = StringDecoder3.DecodeString(490695052)
        ZipTextBox.Text = StringDecoder.Decode(490695054)
        NameTextBox2.Text = StringDecoder2.DecodeString(490695055)
        PhoneTextBox.Text = StringDecryptor.DecodeString(1261222979)
        CountryComboBox2.Items.Clear()
        CountryComboBox2.Text = Global.Resources.StringDecoder.GetString(1261222976)
        chkAsbestSuspected.Checked = False

        SharedState.blnComboBoxChanged = True

    End Sub

    ''' <summary>
    ''' Rebinds CityComboBox to the sample array and selects index. The index must lie within the
    ''' list, or the setter throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub BindSampleList(ByVal index As Integer)

        SharedState.blnComboBoxChanged = False

        ' Setting DataSource to Nothing first makes the combo rebuild its items even when
        ' IndividualSamples is the same array instance as before.
        CityComboBox.DataSource = Nothing
        CityComboBox.DataSource = curProject.IndividualSamples
        CityComboBox.DisplayMember = StringDecoder3.DecodeString(490694703)
        CityComboBox.SelectedIndex = index
        SharedState.blnComboBoxChanged = True

    End Sub

    ''' <summary>
    ''' Hides and clears all depth and flow controls, then shows a set chosen by the matrix text in
    ''' StateComboBox. Two values show depth fields parsed from Depth, a third shows flow fields
    ''' from DebietVolume, and eight values hide everything.
    ''' </summary>
    Private Sub UpdateDepthFields()

        SharedState.blnComboBoxChanged = False

        PostalLabel.Visible = False
        CountryComboBox.Visible = False
        CountryComboBox.Items.Clear()
        CountryComboBox.Text = StringDecoder3.DecodeString(490695052)
        CancelButton.Visible = False
        CommentTextBox.Visible = False
        CommentTextBox.Text = StringDecryptor.DecodeString(1261222979)
        TitleLabel.Visible = False
        NameTextBox.Visible = False
        NameTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
        CommentLabel.Visible = False
        CommentLabel.Text = Global.Resources.StringDecoder3.GetString(1261223113)

        If StateComboBox.Text = StringDecoder2.DecodeString(490694666) Then

            CountryComboBox.Items.Add(Global.Resources.CharTable.Decrypt(1261223389))
            CountryComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223405)
            CountryComboBox.Visible = True

            ' Stored DepthReference replaces the default text only when it differs from the fixed
            ' value compared here.
            If _currentSample.DepthReference <> StringDecoder2.DecodeString(490695055) Then

                CountryComboBox.Text = _currentSample.DepthReference

            End If

            PostalLabel.Visible = False
            CancelButton.Visible = True

            ' CancelButton's caption depends on whether NormalizeFileName(Depth) equals the fixed
            ' value. ExtractIdentifier and ExtractSegment(…, 2) then split the same Depth string
            ' into the two text fields.
            If DrillingHelpers.NormalizeFileName(_currentSample.Depth) = StringDecoder.Decode(490694987) Then

                CancelButton.Text = Global.Resources.StringDecoder.GetString(1261223295)

            Else

                CancelButton.Text = StringDecoder.Decode(490694692)

            End If

            CommentTextBox.Visible = True
            CommentTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentSample.Depth)
            TitleLabel.Visible = True
            NameTextBox.Visible = True
            NameTextBox.Text = DrillingHelpers.ExtractSegment(_currentSample.Depth, 2)
            CommentLabel.Visible = True

        End If

        ' Same layout as the block above, except PostalLabel is shown in place of CountryComboBox.
        If StateComboBox.Text = Global.Resources.StringDecoder.GetString(1261223386) Then

            PostalLabel.Text = Global.Resources.StringDecoder3.GetString(1261223401)
            CountryComboBox.Visible = False
            PostalLabel.Visible = True
            CancelButton.Visible = True

            If DrillingHelpers.NormalizeFileName(_currentSample.Depth) = Global.Resources.CharTable.Decrypt(1261223052) Then

                CancelButton.Text = StringDecoder2.DecodeString(490694948)

            Else

                CancelButton.Text = Global.Resources.CharTable.Decrypt(1261223250)

            End If

            CommentTextBox.Visible = True
            CommentTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentSample.Depth)
            TitleLabel.Visible = True
            NameTextBox.Visible = True
            NameTextBox.Text = DrillingHelpers.ExtractSegment(_currentSample.Depth, 2)
            CommentLabel.Visible = True

        End If

        ' Flow layout: fields are read from DebietVolume instead of Depth, and CancelButton stays
        ' hidden.
        If StateComboBox.Text = StringDecoder2.DecodeString(490694661) Then

            CountryComboBox.Visible = False
            PostalLabel.Visible = True
            PostalLabel.Text = StringDecryptor.DecodeString(1261223378)
            CancelButton.Visible = False
            CommentTextBox.Visible = True
            CommentTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentSample.DebietVolume)
            TitleLabel.Visible = True
            NameTextBox.Visible = True
            NameTextBox.Text = DrillingHelpers.ExtractSegment(_currentSample.DebietVolume, 2)
            CommentLabel.Visible = True
            CommentLabel.Text = Global.Resources.CharTable.Decrypt(1261223388)

        End If

        ' Because this block runs last, a matrix matching any of these eight values ends with
        ' every depth and flow control hidden, whatever an earlier block showed.
        If StateComboBox.Text = Global.Resources.StringDecoder.GetString(1261223397) Or
            StateComboBox.Text = Global.Resources.CharTable.Decrypt(1261223391) Or
            StateComboBox.Text = StringDecoder3.DecodeString(490694702) Or
            StateComboBox.Text = StringDecoder2.DecodeString(490694660) Or
            StateComboBox.Text = Global.Resources.StringDecoder3.GetString(1261223400) Or
            StateComboBox.Text = Global.Resources.CharTable.Decrypt(1261223390) Or
            StateComboBox.Text = StringDecoder3.DecodeString(490694697) Or
            StateComboBox.Text = StringDecoder2.DecodeString(490694663) Then

            CountryComboBox.Visible = False
            PostalLabel.Visible = False
            CancelButton.Visible = False
            CommentTextBox.Visible = False
            TitleLabel.Visible = False
            NameTextBox.Visible = False
            CommentLabel.Visible = False

        End If

        ' Re-enables the change handlers only after all the text and visibility writes are done.
        SharedState.blnComboBoxChanged = True

    End Sub

End Class
End Namespace

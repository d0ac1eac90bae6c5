Imports [Shared]

Namespace EvraNo
Partial Public Class SampleEntryForm2
    Inherits System.Windows.Forms.Form

#Region "   Various subroutines and functions"
    ''' <summary>
    ''' Fills five combo boxes with fixed entries, each fetched from a string lookup by a numeric
    ''' key, then gives each box a starting text. Items.Add only appends, so a second call lists
    ''' every entry twice. The shared blnComboBoxChanged flag stays False for the whole fill.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        SharedState.blnComboBoxChanged = False
        StateComboBox.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223389))
        StateComboBox.Items.Add(Global.[Shared].StringDecoder.Decode(490694695))
        StateComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223404))
        StateComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261223396))
        StateComboBox.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223388))
        StateComboBox.Items.Add(Global.[Shared].StringDecoder.Decode(490694694))
        StateComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223407))
        StateComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261223399))
        StateComboBox.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223391))
        StateComboBox.Items.Add(Global.[Shared].StringDecoder.Decode(490694864))
        StateComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223092))
        StateComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261223398))
        StateComboBox.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223390))
        StateComboBox.Items.Add(Global.[Shared].StringDecoder.Decode(490694689))
        StateComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223406))
        StateComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261223386))
        StateComboBox.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223385))
        StateComboBox.Items.Add(Global.[Shared].StringDecoder.Decode(490694688))
        StateComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223401))
        StateComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261223393))
        StateComboBox.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223109))
        ' StateComboBox gets its starting value through Text, while the boxes below use
        ' SelectedText.
        StateComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)

        RegionComboBox.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694662))
        RegionComboBox.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694696))
        RegionComboBox.Items.Add(Global.Resources.CharTable.Decrypt(1261223385))
        RegionComboBox.Items.Add(Global.Resources.StringDecoder3.GetString(1261223403))
        RegionComboBox.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694657))
        RegionComboBox.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694699))
        RegionComboBox.Items.Add(Global.Resources.CharTable.Decrypt(1261223384))
        RegionComboBox.Items.Add(Global.Resources.StringDecoder3.GetString(1261223402))
        RegionComboBox.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490695055))
        RegionComboBox.SelectedText = Global.[Shared].StringDecryptor.DecodeString(1261222979)

        LanguageComboBox.Items.Add(Global.[Shared].StringDecoder.Decode(490695066))
        LanguageComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223400))
        LanguageComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261222922))
        LanguageComboBox.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223384))
        LanguageComboBox.Items.Add(Global.[Shared].StringDecoder.Decode(490694691))
        LanguageComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261222925))
        LanguageComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261223392))
        LanguageComboBox.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223387))
        LanguageComboBox.Items.Add(Global.[Shared].StringDecoder.Decode(490694690))
        LanguageComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223403))
        LanguageComboBox.Items.Add(Global.Resources.StringDecoder.GetString(1261222976))
        LanguageComboBox.SelectedText = Global.Resources.CharTable.Decrypt(1261222980)

        TimeZoneComboBox.Items.Add(Global.Resources.StringDecoder3.GetString(1261223413))
        TimeZoneComboBox.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694656))
        TimeZoneComboBox.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694698))
        TimeZoneComboBox.Items.Add(Global.Resources.CharTable.Decrypt(1261223387))
        TimeZoneComboBox.Items.Add(Global.Resources.StringDecoder3.GetString(1261223412))
        TimeZoneComboBox.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490695055))
        TimeZoneComboBox.SelectedText = Global.[Shared].StringDecryptor.DecodeString(1261222979)

        CountryComboBox2.Items.Add(Global.[Shared].StringDecoder.Decode(490694879))
        CountryComboBox2.Items.Add(Global.Resources.StringDecoder2.Decode(1261223174))
        CountryComboBox2.Items.Add(Global.Resources.StringDecoder.GetString(1261223177))
        CountryComboBox2.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223386))
        CountryComboBox2.Items.Add(Global.[Shared].StringDecoder.Decode(490694717))
        CountryComboBox2.Items.Add(Global.Resources.StringDecoder2.Decode(1261223402))
        CountryComboBox2.Items.Add(Global.Resources.StringDecoder.GetString(1261223135))
        CountryComboBox2.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261222979))
        CountryComboBox2.SelectedText = Global.Resources.StringDecoder3.GetString(1261222982)
        ' Restored only after every list and starting text is in place.
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Copies the current sample into the entry controls. Each stored numeric string is split:
    ''' ExtractIdentifier fills a first box and ExtractSegment fills a second. The segment argument
    ''' is 6 for coordinates, 2 for depth or flow and 1 for the other measurements. Signs go on
    ''' separate buttons, chosen by comparing NormalizeFileName's result with a constant.
    ''' </summary>
    Private Sub LoadSampleDetails(ByVal intSampleCount As Integer)
        SharedState.blnComboBoxChanged = False
        ' First assignment of the stored matrix, made before the item list is checked.
        StateComboBox.Text = _currentSample.Matrix
        Dim blnComboMatrixContainsData As Boolean = False
        Dim obj As Object
        ' Linear scan comparing each item's ToString with Matrix. One exact match is enough to set
        ' the flag.
        For Each obj In StateComboBox.Items
            If obj.ToString = _currentSample.Matrix Then blnComboMatrixContainsData = True
        Next
        ' Runs only when the stored matrix is missing from the list and also differs from one
        ' fixed value. For example, a stored matrix that is not among the 21 entries added by
        ' PopulateComboBoxes is appended here, so the box can show it.
        If (blnComboMatrixContainsData = False) And _currentSample.Matrix <> Global.Resources.StringDecoder2.Decode(1261222983) Then

            ' Drops one fixed entry and appends another after the stored value. The stored value
            ' therefore lands just before that trailing entry.
            StateComboBox.Items.Remove(Global.Resources.CharTable.Decrypt(1261223109))
            StateComboBox.Items.Add(_currentSample.Matrix)
            StateComboBox.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490695142))
        End If
        ' Assigned again because the item list may have changed since the first assignment.
        StateComboBox.Text = _currentSample.Matrix
        ' Description goes into txtDescription and SampleName into txtName.
        txtDescription.Text = _currentSample.Description
        txtName.Text = _currentSample.SampleName
        ' Any NormalizeFileName result other than the compared constant, including an unexpected
        ' one, takes the else text.
        If DrillingHelpers.NormalizeFileName(_currentSample.Lattitude) = Global.[Shared].StringDecoder.Decode(490694987) Then
            CmdLattitudeNS.Text = Global.Resources.StringDecoder.GetString(1261223078)
        Else
            CmdLattitudeNS.Text = Global.[Shared].StringDecoder.Decode(490694698)
        End If
        TxtLattitude.Text = DrillingHelpers.ExtractIdentifier(_currentSample.Lattitude)
        ' Coordinates use 6 as the ExtractSegment argument. Depth and flow use 2, and the
        ' remaining measurements use 1.
        TxtLattitudeDec.Text = DrillingHelpers.ExtractSegment(_currentSample.Lattitude, 6)
        If DrillingHelpers.NormalizeFileName(_currentSample.Longitude) = Global.Resources.StringDecoder.GetString(1261223295) Then
            CmdLongitudeEW.Text = Global.[Shared].StringDecoder.Decode(490694800)
        Else
            CmdLongitudeEW.Text = Global.Resources.StringDecoder.GetString(1261223395)
        End If
        TxtLongitude.Text = DrillingHelpers.ExtractIdentifier(_currentSample.Longitude)
        TxtLongitudeDec.Text = DrillingHelpers.ExtractSegment(_currentSample.Longitude, 6)
        ' BuildMeasurementStatus is called with zeros around the sample. Only an exact match with
        ' the constant turns emphasis on; any other result turns it off.
        If DrillingHelpers.BuildMeasurementStatus(0, _currentSample, 0) = Global.Resources.CharTable.Decrypt(1261223386) Then
            SetEmphasis(True)
        Else
            SetEmphasis(False)
        End If
        ' Flow and depth share CommentTextBox and NameTextBox, so whichever block matches
        ' last wins. When the matrix matches neither block, both boxes keep the text they had
        ' before this call.
        If StateComboBox.Text = Global.[Shared].StringDecoder2.DecodeString(490694661) Then
            CommentTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentSample.DebietVolume)
            NameTextBox.Text = DrillingHelpers.ExtractSegment(_currentSample.DebietVolume, 2)
        End If
        ' Or, not OrElse, so both comparisons always run. Here that costs only one extra string
        ' comparison.
        If StateComboBox.Text = Global.Resources.StringDecoder.GetString(1261223394) Or StateComboBox.Text = Global.Resources.CharTable.Decrypt(1261223397) Then
            CountryComboBox.Text = _currentSample.DepthReference
            ' The depth sign is shown on CancelButton, chosen the same way as the coordinate
            ' signs.
            If DrillingHelpers.NormalizeFileName(_currentSample.Depth) = Global.[Shared].StringDecoder.Decode(490694987) Then
                CancelButton.Text = Global.Resources.StringDecoder.GetString(1261223295)
            Else
                CancelButton.Text = Global.[Shared].StringDecoder.Decode(490694692)
            End If
            CommentTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentSample.Depth)
            NameTextBox.Text = DrillingHelpers.ExtractSegment(_currentSample.Depth, 2)
        End If
        RegionComboBox.Text = _currentSample.WindDirection
        LanguageComboBox.Text = _currentSample.WindForce
        TimeZoneComboBox.Text = _currentSample.Visibility
        ReferralTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentSample.pH)
        AddressTextBox.Text = DrillingHelpers.ExtractSegment(_currentSample.pH, 1)
        ' The three unit checks are independent Ifs that set the EC box size and ResetButton text.
        ' The width scales with intPixelFactor: with a factor of 2, the box is 106 pixels wide for
        ' the first unit and 60 for the other two. If ECUnit matches none of them, the box and
        ' button keep their previous settings.
        If _currentSample.ECUnit = Global.Resources.StringDecoder2.Decode(1261223267) Then
            FaxTextBox.Width = 53 * SharedState.intPixelFactor
            FaxTextBox.MaxLength = 6
            ResetButton.Text = Global.Resources.StringDecoder3.GetString(1261223279)
        End If
        If _currentSample.ECUnit = Global.[Shared].StringDecryptor.DecodeString(1261223276) Then
            FaxTextBox.Width = 30 * SharedState.intPixelFactor
            FaxTextBox.MaxLength = 3
            ResetButton.Text = Global.[Shared].StringDecoder3.DecodeString(490694807)
        End If
        If _currentSample.ECUnit = Global.Resources.StringDecoder2.Decode(1261223266) Then
            FaxTextBox.Width = 30 * SharedState.intPixelFactor
            FaxTextBox.MaxLength = 3
            ResetButton.Text = Global.Resources.StringDecoder3.GetString(1261223278)
        End If
        ' Records whatever ResetButton now shows. When no unit check matched, that is still the
        ' text from an earlier sample.
        SharedState.strECLastUsedUnit = ResetButton.Text
        FaxTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentSample.EC)

        ZipTextBox2.Text = DrillingHelpers.ExtractSegment(_currentSample.EC, 1)
        ' The temperature sign is shown on ClearButton.
        If DrillingHelpers.NormalizeFileName(_currentSample.Temperature) = Global.[Shared].StringDecoder.Decode(490694987) Then
            ClearButton.Text = Global.Resources.StringDecoder.GetString(1261223191)
        Else
            ClearButton.Text = Global.[Shared].StringDecoder.Decode(490694873)
        End If
        MiddleNameTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentSample.Temperature)
        SearchTextBox.Text = DrillingHelpers.ExtractSegment(_currentSample.Temperature, 1)
        NotesTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentSample.O2)
        EmailTextBox.Text = DrillingHelpers.ExtractSegment(_currentSample.O2, 1)
        ' Redox compares NormalizeFileName's result with a different constant from the one used
        ' for coordinates, depth and temperature.
        If DrillingHelpers.NormalizeFileName(_currentSample.Redox) = Global.Resources.CharTable.Decrypt(1261223052) Then
            SubmitButton.Text = Global.[Shared].StringDecoder2.DecodeString(490694816)
        Else
            SubmitButton.Text = Global.Resources.CharTable.Decrypt(1261223286)
        End If

        ExtraTextBox.Text = DrillingHelpers.ExtractIdentifier(_currentSample.Redox)
        ZipTextBox.Text = DrillingHelpers.ExtractSegment(_currentSample.Redox, 1)
        NameTextBox2.Text = DrillingHelpers.ExtractIdentifier(_currentSample.SightDepth)
        PhoneTextBox.Text = DrillingHelpers.ExtractSegment(_currentSample.SightDepth, 1)
        CountryComboBox2.Text = _currentSample.Clarity
        ' Checked only on an exact match with one constant. Every other stored value clears the
        ' box.
        If _currentSample.AsbestosSuspected = Global.Resources.StringDecoder.GetString(1261222979) Then
            chkAsbestSuspected.Checked = True
        Else
            chkAsbestSuspected.Checked = False
        End If
        ' Set back to True before the lock step, so the panel is enabled or disabled with the flag
        ' already True.
        SharedState.blnComboBoxChanged = True
        ' An exact match with one constant disables the input controls in PnlAchtergrond; any
        ' other value enables them.
        If _currentSample.HandheldEditLock = Global.[Shared].StringDecoder.Decode(490695049) Then
            DrillingHelpers.DisableInputControls(PnlAchtergrond)
        Else
            DrillingHelpers.EnableInputControls(PnlAchtergrond)
        End If
        ' Runs after the lock step, so these two controls are enabled whichever branch ran.
        CityComboBox.Enabled = True
        SubmitButton.Enabled = True
    End Sub
#End Region

#Region "     Next and Prev buttons"
    ''' <summary>
    ''' Makes the sample whose ID equals intSample current. It does not refresh any
    ''' control, so LoadSampleDetails has to follow to show it. First returns the earliest match
    ''' when numbers repeat and throws InvalidOperationException when nothing matches.
    ''' </summary>
    Private Sub SelectSample(ByVal intSample As Integer)
        Dim query As IEnumerable(Of B2B6DataProjectIndividualSample)
        ' The query is deferred and only runs when First enumerates it, so it sees the collection
        ' as it is at that moment.
        query = From indivSample In curProject.IndividualSamples
                Where indivSample.ID = intSample
                Select indivSample
        _currentSample = query.First()
    End Sub
#End Region

End Class
End Namespace

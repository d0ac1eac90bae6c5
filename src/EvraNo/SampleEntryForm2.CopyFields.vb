Imports [Shared]

Namespace EvraNo

    Partial Public Class SampleEntryForm2
        Inherits Form

        ''' <summary>
        ''' Copies the form's controls into _currentSample one field at a time. Nearly every field
        ''' follows the same pattern: build the value from the controls, compare it with the stored
        ''' value, and only when they differ assign it and call DrillingHelpers.MarkDataChanged. A
        ''' call that finds nothing new therefore raises no unsaved flag. A few steps (the GPS
        ''' stamp, the grid reset, DebietVolume and the Depth clearing) assign without marking, and
        ''' one step writes back to ZipTextBox2.
        ''' </summary>
        Private Sub CopySampleFields()
            ' The lock check comes first, so a locked record is left untouched: no field is
            ' written and MarkDataChanged is never reached.
            If _currentSample.HandheldEditLock = StringDecoder3.DecodeString(490695055) Then
                Exit Sub
            End If

            ' SampleName takes txtName text as it is, with no formatting, like the other
            ' plain copies below.
            If _currentSample.SampleName <> txtName.Text Then
                _currentSample.SampleName = txtName.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' VB's And does not short-circuit, so all three conditions are evaluated even when the
            ' combo box is hidden. The result only decides whether Matrix is written.
            If StateComboBox.Visible And StateComboBox.Text <> StringDecryptor.DecodeString(1261222979) And _currentSample.Matrix <> StateComboBox.Text Then
                _currentSample.Matrix = StateComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' When the combo box shows the decoded value tested here, Matrix gets a fixed decoded
            ' value instead of the combo box text, but only if the stored Matrix differs from the
            ' compared constant.
            If StateComboBox.Visible And StateComboBox.Text = Global.Resources.StringDecoder.GetString(1261222976) And _currentSample.Matrix <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                _currentSample.Matrix = StringDecoder.Decode(490695054)
                DrillingHelpers.MarkDataChanged()
            End If

            ' These text box blocks run after the combo box blocks, so when both controls are
            ' visible and qualify, the ReferenceTextBox value is what stays in Matrix. There is no
            ' comparison with the stored Matrix, so MarkDataChanged is called on every pass where
            ' the condition holds.
            If ReferenceTextBox.Visible And ReferenceTextBox.Text <> StringDecoder3.DecodeString(490695052) Then
                _currentSample.Matrix = ReferenceTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            If ReferenceTextBox.Visible And ReferenceTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983) Then
                _currentSample.Matrix = Global.Resources.CharTable.Decrypt(1261222980)
                DrillingHelpers.MarkDataChanged()
            End If

            ' Description is a direct copy of txtDescription.
            If _currentSample.Description <> txtDescription.Text Then
                _currentSample.Description = txtDescription.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' _isModified gates all latitude work. When it is False, the latitude, the GPS time
            ' and the grid fields keep their stored values.
            If _isModified Then
                ' The latitude string has three pieces. First comes an optional decoded prefix,
                ' used when the first character of CmdLattitudeNS matches a decoded value. Then
                ' the whole part from TxtLattitude, then a connector chosen by whether
                ' TxtLattitudeDec differs from a decoded value, then the decimal text. IIf
                ' evaluates both branches and returns Object, hence the ToString calls. Example:
                ' TxtLattitude "52" and TxtLattitudeDec "0831" give prefix-or-nothing, "52", the
                ' chosen connector, then "0831".
                If _currentSample.Lattitude <> IIf(Mid(CmdLattitudeNS.Text, 1, 1) = StringDecryptor.DecodeString(1261223266), StringDecoder.Decode(490694987) & TxtLattitude.Text & IIf(TxtLattitudeDec.Text <> Global.Resources.StringDecoder3.GetString(1261222982), Global.Resources.StringDecoder.GetString(1261223273), StringDecoder2.DecodeString(490695055)).ToString() & TxtLattitudeDec.Text, TxtLattitude.Text & IIf(TxtLattitudeDec.Text <> Global.Resources.StringDecoder2.Decode(1261222983), StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976)).ToString() & TxtLattitudeDec.Text).ToString() Then
                    _currentSample.Lattitude = IIf(Mid(CmdLattitudeNS.Text, 1, 1) = StringDecoder2.DecodeString(490694808), StringDecoder3.DecodeString(490694915) & TxtLattitude.Text & IIf(TxtLattitudeDec.Text <> StringDecryptor.DecodeString(1261222979), Global.Resources.StringDecoder3.GetString(1261223240), StringDecoder.Decode(490695054)).ToString() & TxtLattitudeDec.Text, TxtLattitude.Text & IIf(TxtLattitudeDec.Text <> Global.Resources.CharTable.Decrypt(1261222980), Global.Resources.StringDecoder2.Decode(1261223163), Global.Resources.StringDecoder3.GetString(1261222982)).ToString() & TxtLattitudeDec.Text).ToString()
                    DrillingHelpers.MarkDataChanged()
                End If

                ' This runs whenever _isModified is set, even if the latitude text did not change.
                ' GPSMeasuringTime becomes _lastChangeTime formatted with seconds, and Grid,
                ' Norhting and Easting are overwritten with fixed decoded values, all without
                ' calling MarkDataChanged.
                _currentSample.GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(_lastChangeTime)
                _currentSample.Grid = Global.Resources.CharTable.Decrypt(1261222980)
                _currentSample.Norhting = Global.Resources.StringDecoder2.Decode(1261222983)
                _currentSample.Easting = StringDecoder3.DecodeString(490695052)
            End If

            ' Longitude is built the same way from CmdLongitudeEW, TxtLongitude and
            ' TxtLongitudeDec, but it is gated by _hasPendingChange, so either coordinate can be
            ' updated without the other.
            If _hasPendingChange Then
                If _currentSample.Longitude <> IIf(Mid(CmdLongitudeEW.Text, 1, 1) = Global.Resources.StringDecoder3.GetString(1261223272), StringDecoder2.DecodeString(490694948) & TxtLongitude.Text & IIf(TxtLongitudeDec.Text <> Global.Resources.StringDecoder.GetString(1261222976), Global.Resources.CharTable.Decrypt(1261223140), StringDecryptor.DecodeString(1261222979)).ToString() & TxtLongitudeDec.Text, TxtLongitude.Text & IIf(TxtLongitudeDec.Text <> StringDecoder3.DecodeString(490695052), StringDecoder.Decode(490694846), Global.Resources.CharTable.Decrypt(1261222980)).ToString() & TxtLongitudeDec.Text).ToString() Then
                    _currentSample.Longitude = IIf(Mid(CmdLongitudeEW.Text, 1, 1) = StringDecryptor.DecodeString(1261223294), StringDecoder.Decode(490694987) & TxtLongitude.Text & IIf(TxtLongitudeDec.Text <> Global.Resources.StringDecoder3.GetString(1261222982), Global.Resources.StringDecoder.GetString(1261223273), StringDecoder2.DecodeString(490695055)).ToString() & TxtLongitudeDec.Text, TxtLongitude.Text & IIf(TxtLongitudeDec.Text <> Global.Resources.StringDecoder2.Decode(1261222983), StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976)).ToString() & TxtLongitudeDec.Text).ToString()
                    DrillingHelpers.MarkDataChanged()
                End If

                ' This is the same stamping as the latitude branch. If both flags are set, this
                ' second write to the time and grid fields is the one that remains.
                _currentSample.GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(_lastChangeTime)
                _currentSample.Grid = Global.Resources.StringDecoder2.Decode(1261222983)
                _currentSample.Norhting = StringDecoder3.DecodeString(490695052)
                _currentSample.Easting = StringDecoder.Decode(490695054)
            End If

            ' DebietVolume is kept only for one StateComboBox selection. Its value is
            ' CommentTextBox, then a connector only when NameTextBox differs from a decoded
            ' value, then NameTextBox.
            If StateComboBox.Text = StringDecoder3.DecodeString(490694693) Then
                If _currentSample.DebietVolume <> CommentTextBox.Text & IIf(NameTextBox.Text <> StringDecoder2.DecodeString(490695055), StringDecryptor.DecodeString(1261223154), StringDecoder3.DecodeString(490695052)).ToString() & NameTextBox.Text Then
                    _currentSample.DebietVolume = CommentTextBox.Text & IIf(NameTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982), Global.Resources.StringDecoder.GetString(1261223273), StringDecoder2.DecodeString(490695055)).ToString() & NameTextBox.Text
                    DrillingHelpers.MarkDataChanged()
                End If
            Else
                ' For any other selection, DebietVolume is cleared to Nothing without
                ' MarkDataChanged, so changing the selection silently drops a previously entered
                ' volume.
                _currentSample.DebietVolume = Nothing
            End If

            ' Depth is recorded for either of two StateComboBox selections. It uses the same
            ' CommentTextBox and NameTextBox pair as DebietVolume, with an optional decoded
            ' prefix chosen by the first character of CancelButton.Text.
            If StateComboBox.Text = StringDecoder.Decode(490694716) Or StateComboBox.Text = StringDecoder2.DecodeString(490694659) Then
                If _currentSample.Depth <> IIf(Mid(CancelButton.Text, 1, 1) = StringDecryptor.DecodeString(1261223247), StringDecoder.Decode(490694987) & CommentTextBox.Text & IIf(NameTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982), Global.Resources.StringDecoder.GetString(1261223273), StringDecoder2.DecodeString(490695055)).ToString() & NameTextBox.Text, CommentTextBox.Text & IIf(NameTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983), StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976)).ToString() & NameTextBox.Text).ToString() Then
                    _currentSample.Depth = IIf(Mid(CancelButton.Text, 1, 1) = StringDecoder2.DecodeString(490694948), StringDecoder3.DecodeString(490694915) & CommentTextBox.Text & IIf(NameTextBox.Text <> StringDecryptor.DecodeString(1261222979), Global.Resources.StringDecoder3.GetString(1261223240), StringDecoder.Decode(490695054)).ToString() & NameTextBox.Text, CommentTextBox.Text & IIf(NameTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980), Global.Resources.StringDecoder2.Decode(1261223163), Global.Resources.StringDecoder3.GetString(1261222982)).ToString() & NameTextBox.Text).ToString()
                    DrillingHelpers.MarkDataChanged()
                End If

                ' PostalLabel and CountryComboBox both feed DepthReference, each only while visible.
                ' If both are visible, the CountryComboBox check runs last and its text is what
                ' stays.
                If _currentSample.DepthReference <> PostalLabel.Text And PostalLabel.Visible Then
                    _currentSample.DepthReference = PostalLabel.Text
                    DrillingHelpers.MarkDataChanged()
                End If

                If _currentSample.DepthReference <> CountryComboBox.Text And CountryComboBox.Visible Then
                    _currentSample.DepthReference = CountryComboBox.Text
                    DrillingHelpers.MarkDataChanged()
                End If
            Else
                ' Outside those two selections, Depth and DepthReference are reset to decoded
                ' values, again without MarkDataChanged.
                _currentSample.Depth = Global.Resources.StringDecoder3.GetString(1261222982)
                _currentSample.DepthReference = Global.Resources.StringDecoder.GetString(1261222976)
            End If

            ' The weather fields that follow (wind direction, wind force, visibility) are direct
            ' copies of combo box text.
            If _currentSample.WindDirection <> RegionComboBox.Text Then
                _currentSample.WindDirection = RegionComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            If _currentSample.WindForce <> LanguageComboBox.Text Then
                _currentSample.WindForce = LanguageComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            If _currentSample.Visibility <> TimeZoneComboBox.Text Then
                _currentSample.Visibility = TimeZoneComboBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' pH joins ReferralTextBox and AddressTextBox, with the connector added only when
            ' AddressTextBox differs from a decoded value. O2 and SightDepth below use the same
            ' two-part pattern.
            If _currentSample.pH <> ReferralTextBox.Text & IIf(AddressTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980), Global.Resources.StringDecoder2.Decode(1261223163), Global.Resources.StringDecoder3.GetString(1261222982)).ToString() & AddressTextBox.Text Then
                _currentSample.pH = ReferralTextBox.Text & IIf(AddressTextBox.Text <> StringDecoder3.DecodeString(490695052), StringDecoder.Decode(490694846), Global.Resources.CharTable.Decrypt(1261222980)).ToString() & AddressTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' ECUnit is taken from ResetButton.Text only when at least one of FaxTextBox and
            ' ZipTextBox2 differs from its decoded value. Otherwise the stored unit is kept.
            If _currentSample.ECUnit <> ResetButton.Text And (FaxTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Or ZipTextBox2.Text <> StringDecoder2.DecodeString(490695055)) Then
                _currentSample.ECUnit = ResetButton.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' This must run before the EC join below. For one ResetButton caption, ZipTextBox2 is
            ' overwritten, so the joined EC value uses the reset text rather than what was typed.
            If ResetButton.Text = StringDecoder3.DecodeString(490694822) Then
                ZipTextBox2.Text = Global.Resources.StringDecoder3.GetString(1261222982)
            End If

            ' If the segment DrillingHelpers.ExtractSegment returns for index -1 matches a decoded
            ' value, EC is replaced by DrillingHelpers.ExtractIdentifier's result without marking
            ' a change. The comparison below then works against that reduced value.
            If DrillingHelpers.ExtractSegment(_currentSample.EC, -1) = StringDecoder3.DecodeString(490695052) Then
                _currentSample.EC = DrillingHelpers.ExtractIdentifier(_currentSample.EC)
            End If

            ' EC is rebuilt with DrillingHelpers.JoinParts from FaxTextBox and ZipTextBox2, placed
            ' between two decoded arguments.
            If _currentSample.EC <> DrillingHelpers.JoinParts(Global.Resources.StringDecoder.GetString(1261222976), FaxTextBox.Text, ZipTextBox2.Text, StringDecoder3.DecodeString(490695052)) Then
                _currentSample.EC = DrillingHelpers.JoinParts(StringDecoder.Decode(490695054), FaxTextBox.Text, ZipTextBox2.Text, Global.Resources.StringDecoder3.GetString(1261222982))
                DrillingHelpers.MarkDataChanged()
            End If

            ' Temperature chooses its optional prefix from the second character of
            ' ClearButton.Text. Mid returns an empty string when the caption has fewer than two
            ' characters.
            If _currentSample.Temperature <> IIf(Mid(ClearButton.Text, 2, 1) = StringDecoder3.DecodeString(490694915), Global.Resources.CharTable.Decrypt(1261223052) & MiddleNameTextBox.Text & IIf(SearchTextBox.Text <> StringDecoder.Decode(490695054), StringDecoder2.DecodeString(490695034), Global.Resources.StringDecoder2.Decode(1261222983)).ToString() & SearchTextBox.Text, MiddleNameTextBox.Text & IIf(SearchTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982), Global.Resources.StringDecoder.GetString(1261223273), StringDecoder2.DecodeString(490695055)).ToString() & SearchTextBox.Text).ToString() Then
                _currentSample.Temperature = IIf(Mid(ClearButton.Text, 2, 1) = Global.Resources.StringDecoder2.Decode(1261223156), Global.Resources.StringDecoder.GetString(1261223295) & MiddleNameTextBox.Text & IIf(SearchTextBox.Text <> StringDecoder3.DecodeString(490695052), StringDecoder.Decode(490694846), Global.Resources.CharTable.Decrypt(1261222980)).ToString() & SearchTextBox.Text, MiddleNameTextBox.Text & IIf(SearchTextBox.Text <> StringDecryptor.DecodeString(1261222979), Global.Resources.StringDecoder3.GetString(1261223240), StringDecoder.Decode(490695054)).ToString() & SearchTextBox.Text).ToString()
                DrillingHelpers.MarkDataChanged()
            End If

            ' O2 combines NotesTextBox and EmailTextBox, with the connector only when EmailTextBox differs
            ' from a decoded value.
            If _currentSample.O2 <> NotesTextBox.Text & IIf(EmailTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983), StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976)).ToString() & EmailTextBox.Text Then
                _currentSample.O2 = NotesTextBox.Text & IIf(EmailTextBox.Text <> StringDecoder.Decode(490695054), StringDecoder2.DecodeString(490695034), Global.Resources.StringDecoder2.Decode(1261222983)).ToString() & EmailTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' Redox tests the sixth character of SubmitButton.Text. A caption of five characters
            ' or fewer makes Mid return an empty string.
            If _currentSample.Redox <> IIf(Mid(SubmitButton.Text, 6, 1) = Global.Resources.StringDecoder2.Decode(1261223156), Global.Resources.StringDecoder.GetString(1261223295) & ExtraTextBox.Text & IIf(ZipTextBox.Text <> StringDecoder3.DecodeString(490695052), StringDecoder.Decode(490694846), Global.Resources.CharTable.Decrypt(1261222980)).ToString() & ZipTextBox.Text, ExtraTextBox.Text & IIf(ZipTextBox.Text <> StringDecryptor.DecodeString(1261222979), Global.Resources.StringDecoder3.GetString(1261223240), StringDecoder.Decode(490695054)).ToString() & ZipTextBox.Text).ToString() Then
                _currentSample.Redox = IIf(Mid(SubmitButton.Text, 6, 1) = Global.Resources.CharTable.Decrypt(1261223052), Global.Resources.StringDecoder3.GetString(1261223261) & ExtraTextBox.Text & IIf(ZipTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983), StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976)).ToString() & ZipTextBox.Text, ExtraTextBox.Text & IIf(ZipTextBox.Text <> StringDecoder2.DecodeString(490695055), StringDecryptor.DecodeString(1261223154), StringDecoder3.DecodeString(490695052)).ToString() & ZipTextBox.Text).ToString()
                DrillingHelpers.MarkDataChanged()
            End If

            ' SightDepth combines NameTextBox2 and PhoneTextBox in the same two-part form.
            If _currentSample.SightDepth <> NameTextBox2.Text & IIf(PhoneTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980), Global.Resources.StringDecoder2.Decode(1261223163), Global.Resources.StringDecoder3.GetString(1261222982)).ToString() & PhoneTextBox.Text Then
                _currentSample.SightDepth = NameTextBox2.Text & IIf(PhoneTextBox.Text <> StringDecoder3.DecodeString(490695052), StringDecoder.Decode(490694846), Global.Resources.CharTable.Decrypt(1261222980)).ToString() & PhoneTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' Clarity is a direct copy of CountryComboBox2.
            If _currentSample.Clarity <> CountryComboBox2.Text Then
                _currentSample.Clarity = CountryComboBox2.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' AsbestosSuspected is stored as one of two decoded strings chosen by chkAsbestSuspected,
            ' not as a Boolean. Each branch marks a change only when the stored string differs.
            If chkAsbestSuspected.Checked Then
                If _currentSample.AsbestosSuspected <> Global.Resources.StringDecoder.GetString(1261222979) Then
                    _currentSample.AsbestosSuspected = StringDecoder.Decode(490695049)
                    DrillingHelpers.MarkDataChanged()
                End If
            Else
                If _currentSample.AsbestosSuspected <> StringDecoder3.DecodeString(490695052) Then
                    _currentSample.AsbestosSuspected = Global.Resources.StringDecoder3.GetString(1261222982)
                    DrillingHelpers.MarkDataChanged()
                End If
            End If
        End Sub

    End Class
End Namespace

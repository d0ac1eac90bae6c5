Imports [Shared]

Namespace EvraNo
Partial Public Class WaterBottomProfileForm
    Inherits Form

    ''' <summary>
    ''' Does nothing when HandheldEditLock equals "6". Otherwise each scalar field is compared with
    ''' the stored value before it is assigned, so MarkDataChanged fires only on a real change. The
    ''' soundings are then rebuilt from the nine input rows on every call, and MarkDataChanged is
    ''' always called at the end.
    ''' </summary>
    Private Sub SaveProfile()
        'Check whether a Waterbottom traverse is opened for  adding or editing data.
        If _currentProfile.HandheldEditLock <> "6" Then
            'Save Profilename
            If _currentProfile.ProfileName <> TextBox1.Text Then
                _currentProfile.ProfileName = TextBox1.Text
                DrillingHelpers.MarkDataChanged()
            End If
            'Save Width
            If _currentProfile.WaterCourseWidth <> DrillingHelpers.JoinParts("", TextBox2.Text, InputBox19.Text, "_") Then
                _currentProfile.WaterCourseWidth = DrillingHelpers.JoinParts("", TextBox2.Text, InputBox19.Text, "_")
                DrillingHelpers.MarkDataChanged()
            End If
            'Save bank 1 latitude
            If _bank1LatitudeChanged = True Then
                ' Builds the coordinate text. If Bank1LatitudeNsButton's text starts with "N", the result is
                ' "N" & Bank1LatitudeTextBox & separator & Bank1LatitudeDecimalTextBox, where the separator is "_"
                ' unless Bank1LatitudeDecimalTextBox is "Minuten". For example, "51" and "12" give "N51_12". The
                ' other branch tests for "Secondes" instead. IIf evaluates both branches and
                ' returns Object, hence the ToString calls.
                If _currentProfile.Bank1Lattitude <> IIf(Mid(Bank1LatitudeNsButton.Text, 1, 1) = "N", "N" & Bank1LatitudeTextBox.Text & IIf(Bank1LatitudeDecimalTextBox.Text <> "Minuten", "_", "Minutes").ToString & Bank1LatitudeDecimalTextBox.Text, Bank1LatitudeTextBox.Text & IIf(Bank1LatitudeDecimalTextBox.Text <> "Secondes", "_", "Seconds").ToString & Bank1LatitudeDecimalTextBox.Text).ToString Then
                    _currentProfile.Bank1Lattitude = IIf(Mid(Bank1LatitudeNsButton.Text, 1, 1) = "N", "N" & Bank1LatitudeTextBox.Text & IIf(Bank1LatitudeDecimalTextBox.Text <> "Minuten", "_", "Minutes").ToString & Bank1LatitudeDecimalTextBox.Text, Bank1LatitudeTextBox.Text & IIf(Bank1LatitudeDecimalTextBox.Text <> "Secondes", "_", "Seconds").ToString & Bank1LatitudeDecimalTextBox.Text).ToString
                    DrillingHelpers.MarkDataChanged()
                End If
                ' These run whenever the flag is set, even if the coordinate text is unchanged,
                ' and they do not call MarkDataChanged.
                _currentProfile.Bank1GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(_bank1MeasuringTime)
                _currentProfile.Bank1Grid = "Lambert 1972"
                _currentProfile.Bank1Norhting = "Northing"
                _currentProfile.Bank1Easting = "Easting"
            End If
            'Save bank 1 longitude
            If _bank1LongitudeChanged = True Then
                ' Same pattern with Bank1LongitudeEwButton and an "E" prefix. Bank1LongitudeTextBox "4" and
                ' Bank1LongitudeDecimalTextBox "30" give "E4_30".
                If _currentProfile.Bank1Longitude <> IIf(Mid(Bank1LongitudeEwButton.Text, 1, 1) = "E", "E" & Bank1LongitudeTextBox.Text & IIf(Bank1LongitudeDecimalTextBox.Text <> "Minuten", "_", "Minutes").ToString & Bank1LongitudeDecimalTextBox.Text, Bank1LongitudeTextBox.Text & IIf(Bank1LongitudeDecimalTextBox.Text <> "Secondes", "_", "Seconds").ToString & Bank1LongitudeDecimalTextBox.Text).ToString Then
                    _currentProfile.Bank1Longitude = IIf(Mid(Bank1LongitudeEwButton.Text, 1, 1) = "E", "E" & Bank1LongitudeTextBox.Text & IIf(Bank1LongitudeDecimalTextBox.Text <> "Minuten", "_", "Minutes").ToString & Bank1LongitudeDecimalTextBox.Text, Bank1LongitudeTextBox.Text & IIf(Bank1LongitudeDecimalTextBox.Text <> "Secondes", "_", "Seconds").ToString & Bank1LongitudeDecimalTextBox.Text).ToString
                    DrillingHelpers.MarkDataChanged()
                End If
                ' Grid, Norhting and Easting get the same strings as in the latitude block. When
                ' both bank 1 flags are set, this block runs last.
                _currentProfile.Bank1GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(_bank1MeasuringTime)
                _currentProfile.Bank1Grid = "Lambert 1972"
                _currentProfile.Bank1Norhting = "Northing"
                _currentProfile.Bank1Easting = "Easting"
            End If
            'Save bank 2 latitude
            If _bank2LatitudeChanged = True Then
                ' Same construction for bank 2 from LatitudeNsButton and the latitude boxes, with an
                ' "N" prefix and the "Minuten"/"Secondes" tests deciding the separator.
                If _currentProfile.Bank2Lattitude <> IIf(Mid(LatitudeNsButton.Text, 1, 1) = "N", "N" & LatitudeTextBox.Text & IIf(LatitudeDecimalTextBox.Text <> "Minuten", "_", "Minutes").ToString & LatitudeDecimalTextBox.Text, LatitudeTextBox.Text & IIf(LatitudeDecimalTextBox.Text <> "Secondes", "_", "Seconds").ToString & LatitudeDecimalTextBox.Text).ToString Then
                    _currentProfile.Bank2Lattitude = IIf(Mid(LatitudeNsButton.Text, 1, 1) = "N", "N" & LatitudeTextBox.Text & IIf(LatitudeDecimalTextBox.Text <> "Minuten", "_", "Minutes").ToString & LatitudeDecimalTextBox.Text, LatitudeTextBox.Text & IIf(LatitudeDecimalTextBox.Text <> "Secondes", "_", "Seconds").ToString & LatitudeDecimalTextBox.Text).ToString
                    DrillingHelpers.MarkDataChanged()
                End If
                ' Uses _bank2MeasuringTime. The bank 2 longitude block below writes the same grid
                ' strings again when its flag is also set.
                _currentProfile.Bank2GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(_bank2MeasuringTime)
                _currentProfile.Bank2Grid = "Lambert 1972"
                _currentProfile.Bank2Norhting = "Northing"
                _currentProfile.Bank2Easting = "Easting"
            End If
            'Save bank 2 longitude
            If _bank2LongitudeChanged = True Then
                ' Same construction from LongitudeEwButton and the longitude boxes, with an "E" prefix.
                If _currentProfile.Bank2Longitude <> IIf(Mid(LongitudeEwButton.Text, 1, 1) = "E", "E" & LongitudeTextBox.Text & IIf(LongitudeDecimalTextBox.Text <> "Minuten", "_", "Minutes").ToString & LongitudeDecimalTextBox.Text, LongitudeTextBox.Text & IIf(LongitudeDecimalTextBox.Text <> "Secondes", "_", "Seconds").ToString & LongitudeDecimalTextBox.Text).ToString Then
                    _currentProfile.Bank2Longitude = IIf(Mid(LongitudeEwButton.Text, 1, 1) = "E", "E" & LongitudeTextBox.Text & IIf(LongitudeDecimalTextBox.Text <> "Minuten", "_", "Minutes").ToString & LongitudeDecimalTextBox.Text, LongitudeTextBox.Text & IIf(LongitudeDecimalTextBox.Text <> "Secondes", "_", "Seconds").ToString & LongitudeDecimalTextBox.Text).ToString
                    DrillingHelpers.MarkDataChanged()
                End If
                ' These are the final bank 2 grid strings whenever this flag is set.
                _currentProfile.Bank2GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(_bank2MeasuringTime)
                _currentProfile.Bank2Grid = "Lambert 1972"
                _currentProfile.Bank2Norhting = "Northing"
                _currentProfile.Bank2Easting = "Easting"
            End If
            ' Sample takers are copied only while the profile has no soundings yet, so an already
            ' sounded profile keeps its stored names. Row 1 supplies name, company and
            ' certificates in columns 1 to 3. Row 2 is copied only when cell (11, 1) holds "None".
            If _currentProfile.Soundings Is Nothing Then
                'Save Sampletakers
                _currentProfile.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                _currentProfile.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                _currentProfile.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
                If SharedState.strMonsternemersArray(11, 1) = "None" Then
                    _currentProfile.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                    _currentProfile.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                    _currentProfile.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
                End If
            End If
            ' Drops the existing soundings so that the list afterwards holds only the rows built
            ' below.
            If _currentProfile.Soundings IsNot Nothing Then
                'Clear the soundings list
                _currentProfile.Soundings = Nothing
            End If
            ' Nine rows are built in this fixed order, each from a label's text plus a pair of
            ' boxes for Depth and a pair for FixedBottom. Reordering these pairs changes which
            ' inputs belong to which row.
            AddSoundingRow(FirstLabel.Text)
            _currentSounding.Depth = DrillingHelpers.JoinParts("", InputBox18.Text, InputBox17.Text, "")
            _currentSounding.FixedBottom = DrillingHelpers.JoinParts("", InputBox16.Text, InputBox15.Text, "")
            AddSoundingRow(Label8.Text)
            _currentSounding.Depth = DrillingHelpers.JoinParts("", InputBox14.Text, InputBox13.Text, "")
            _currentSounding.FixedBottom = DrillingHelpers.JoinParts("", InputBox12.Text, InputBox11.Text, "")
            AddSoundingRow(Label6.Text)
            _currentSounding.Depth = DrillingHelpers.JoinParts("", InputBox10.Text, InputBox09.Text, "")
            _currentSounding.FixedBottom = DrillingHelpers.JoinParts("", InputBox08.Text, InputBox07.Text, "")
            AddSoundingRow(Label7.Text)
            _currentSounding.Depth = DrillingHelpers.JoinParts("", InputBox06.Text, InputBox05.Text, "")
            _currentSounding.FixedBottom = DrillingHelpers.JoinParts("", InputBox04.Text, InputBox03.Text, "")
            AddSoundingRow(Label4.Text)
            _currentSounding.Depth = DrillingHelpers.JoinParts("", InputBox02.Text, InputBox01.Text, "")
            _currentSounding.FixedBottom = DrillingHelpers.JoinParts("", TextBox20.Text, TextBox19.Text, "")
            AddSoundingRow(Label5.Text)
            _currentSounding.Depth = DrillingHelpers.JoinParts("", TextBox18.Text, TextBox17.Text, "")
            _currentSounding.FixedBottom = DrillingHelpers.JoinParts("", TextBox16.Text, TextBox15.Text, "")
            AddSoundingRow(ThirdLabel.Text)
            _currentSounding.Depth = DrillingHelpers.JoinParts("", TextBox14.Text, TextBox13.Text, "")
            _currentSounding.FixedBottom = DrillingHelpers.JoinParts("", TextBox12.Text, TextBox11.Text, "")
            AddSoundingRow(SecondLabel.Text)
            _currentSounding.Depth = DrillingHelpers.JoinParts("", TextBox10.Text, TextBox9.Text, "")
            _currentSounding.FixedBottom = DrillingHelpers.JoinParts("", TextBox8.Text, TextBox7.Text, "")
            AddSoundingRow(Label3.Text)
            _currentSounding.Depth = DrillingHelpers.JoinParts("", TextBox6.Text, TextBox5.Text, "")
            _currentSounding.FixedBottom = DrillingHelpers.JoinParts("", TextBox4.Text, TextBox3.Text, "")
            ' Removes rows whose Depth is "0" and whose FixedBottom is "+", so only rows that
            ' differ from these values remain. For example, a row with Depth "0" and FixedBottom
            ' "+" is deleted.
            If _currentProfile.Soundings IsNot Nothing Then
                For Each sounding As B2B6DataProjectWaterBottomTraverseProfileSounding In _currentProfile.Soundings
                    If sounding.Depth = "0" And sounding.FixedBottom = "+" Then _currentProfile.DeleteSounding(sounding, True)
                Next
            End If
            ' Called even if no field or sounding changed, because the sounding list was rebuilt
            ' above.
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub


    ''' <summary>
    ''' Creates a sounding whose Distance is ExtractIdentifier(rowLabel) &amp; "," &amp;
    ''' ExtractSegment(rowLabel, 2), adds it to _currentProfile with True, and leaves it in
    ''' _currentSounding for the caller to fill. _currentProfile must be set before this is called.
    ''' </summary>
    Private Sub AddSoundingRow(rowLabel As String)
        _currentSounding = New B2B6DataProjectWaterBottomTraverseProfileSounding
        _currentSounding.Distance = DrillingHelpers.ExtractIdentifier(rowLabel) & "," & DrillingHelpers.ExtractSegment(rowLabel, 2)
        _currentProfile.AddSounding(_currentSounding, True)
    End Sub

End Class
End Namespace

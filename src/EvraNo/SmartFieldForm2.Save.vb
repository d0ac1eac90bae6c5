Namespace EvraNo
Partial Public Class SmartFieldForm2
    Inherits Form


    ''' <summary>
    ''' Each block compares one control's Text with one property. Only when they differ does it
    ''' assign the text and call MarkDataChanged. An untouched form therefore makes no calls, and a
    ''' form with three edited fields makes three.
    ''' </summary>
    Public Sub SaveProjectInfo()
        ' A lock value of Nothing, or any string other than exactly "1", leaves the record
        ' editable. When it is "1" the method returns without copying anything, and what is on
        ' screen stays only on screen.
        If curProject.HandheldEditLock <> "1" Then
            'save field info into field
            If Me.GetSearchTextBox.Text <> curProject.ProjectNumber Then
                ' VB's <> treats Nothing and an empty string as equal. So if ProjectNumber is
                ' Nothing and the box is empty, nothing is assigned, MarkDataChanged is not
                ' called, and ProjectNumber stays Nothing rather than becoming an empty string.
                curProject.ProjectNumber = Me.GetSearchTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.SecondaryComboBox.Text <> curProject.ResearchType Then
                curProject.ResearchType = Me.SecondaryComboBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.PrimaryComboBox.Text <> curProject.Phase Then
                curProject.Phase = Me.PrimaryComboBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetNameTextBox.Text <> curProject.FieldWorkOffice Then
                curProject.FieldWorkOffice = Me.GetNameTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetStateTextBox.Text <> curProject.SponsorCompany Then
                curProject.SponsorCompany = Me.GetStateTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.FirstTextBox.Text <> curProject.SponsorProjectNumber Then
                curProject.SponsorProjectNumber = Me.FirstTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetCountryTextBox.Text <> curProject.SponsorContactPerson Then
                curProject.SponsorContactPerson = Me.GetCountryTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            ' Controls map to properties by these assignments, not by their names. For example,
            ' GetZipTextBox feeds SponsorContactPersonMobileNumber and GetCityTextBox feeds
            ' ProjectLeader. When moving or renaming controls, check these pairs.
            If Me.GetZipTextBox.Text <> curProject.SponsorContactPersonMobileNumber Then
                curProject.SponsorContactPersonMobileNumber = Me.GetZipTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetCityTextBox.Text <> curProject.ProjectLeader Then
                curProject.ProjectLeader = Me.GetCityTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetCodeTextBox.Text <> curProject.ProjectLeaderMobileNumber Then
                curProject.ProjectLeaderMobileNumber = Me.GetCodeTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetZipBox.Text <> curProject.LocationContactPerson Then
                curProject.LocationContactPerson = Me.GetZipBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetCityBox.Text <> curProject.LocationContactPersonMobileNumber Then
                curProject.LocationContactPersonMobileNumber = Me.GetCityBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.ReferenceTextBox.Text <> curProject.SponsorAddress1 Then
                curProject.SponsorAddress1 = Me.ReferenceTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.NameTextBox.Text <> curProject.SponsorAddress1Nr Then
                curProject.SponsorAddress1Nr = Me.NameTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.NotesTextBox.Text <> curProject.SponsorAddress1HousLetter Then
                curProject.SponsorAddress1HousLetter = Me.NotesTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.CodeTextBox.Text <> curProject.SponsorAddress1LetterAddition Then
                curProject.SponsorAddress1LetterAddition = Me.CodeTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.SponsorAddress2TextBox.Text <> curProject.SponsorAddress2 Then
                curProject.SponsorAddress2 = Me.SponsorAddress2TextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.QuantityTextBox.Text <> curProject.SponsorAddress1ZipCode Then
                curProject.SponsorAddress1ZipCode = Me.QuantityTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.AmountTextBox.Text <> curProject.SponsorAddress1City Then
                curProject.SponsorAddress1City = Me.AmountTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.SearchTextBox.Text <> curProject.SponsorAddress1Country Then
                curProject.SponsorAddress1Country = Me.SearchTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetPhoneBox.Text <> curProject.LocationName Then
                curProject.LocationName = Me.GetPhoneBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetEmailBox.Text <> curProject.LocationAddress1 Then
                curProject.LocationAddress1 = Me.GetEmailBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetCommentBox.Text <> curProject.LocationAddress1Nr Then
                curProject.LocationAddress1Nr = Me.GetCommentBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetStateBox.Text <> curProject.LocationAddress1HouseLetter Then
                curProject.LocationAddress1HouseLetter = Me.GetStateBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetCountryBox.Text <> curProject.LocationAddress1LetterAddition Then
                curProject.LocationAddress1LetterAddition = Me.GetCountryBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetNotesBox.Text <> curProject.LocationAddress2 Then
                curProject.LocationAddress2 = Me.GetNotesBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetLastNameBox.Text <> curProject.LocationZipCode Then
                curProject.LocationZipCode = Me.GetLastNameBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetNoteTextBox.Text <> curProject.LocationCity Then
                curProject.LocationCity = Me.GetNoteTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            ' LocationGemCode is written here, but ClearPlaceholderValues never checks or clears
            ' it.
            If Me.EntryTextBox.Text <> curProject.LocationGemCode Then
                curProject.LocationGemCode = Me.EntryTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.GetValueTextBox.Text <> curProject.LocationCountry Then
                curProject.LocationCountry = Me.GetValueTextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            ' The combo box's Text is stored, not its selected index, so SecurityLevel holds
            ' whatever text the combo shows when the method runs.
            If Me.GetChoiceComboBox.Text <> curProject.SecurityLevel Then
                curProject.SecurityLevel = Me.GetChoiceComboBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets a property to Nothing only when its current value equals the string from the decoder
    ''' call beside it. Any other value is kept, including text the user typed. It neither checks
    ''' HandheldEditLock nor calls MarkDataChanged, so a cleared property is not reported as a
    ''' change. Only the seventeen properties listed here are touched. ResearchType, Phase,
    ''' SponsorProjectNumber, the sponsor address fields, the LocationContactPerson fields and
    ''' LocationGemCode are left alone.
    ''' </summary>
    Private Sub ClearPlaceholderValues()
        'remove previous added by project located data
        If curProject.ProjectNumber = Global.[Shared].StringDecoder.Decode(490695054) Then
            ' Setting Nothing rather than an empty string still makes the property compare equal
            ' to an empty control in SaveProjectInfo. An emptied property is therefore not written
            ' back or marked as changed on the next save.
            curProject.ProjectNumber = Nothing
        End If
        ' The comparison strings come from four decoder calls used in a fixed rotation, each with
        ' its own key: StringDecoder.Decode, StringDecoder2.Decode, StringDecoder.GetString and
        ' StringDecryptor.DecodeString, after which the cycle repeats. Properties that share a
        ' call and key are compared against the same result.
        If curProject.FieldWorkOffice = Global.Resources.StringDecoder2.Decode(1261222983) Then
            curProject.FieldWorkOffice = Nothing
        End If
        If curProject.SponsorCompany = Global.Resources.StringDecoder.GetString(1261222976) Then
            curProject.SponsorCompany = Nothing
        End If
        If curProject.SponsorContactPerson = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            curProject.SponsorContactPerson = Nothing
        End If
        ' Same call and key as the ProjectNumber check, so both properties are compared against
        ' one string. LocationAddress1, LocationAddress2 and SecurityLevel below also use this
        ' call and key.
        If curProject.SponsorContactPersonMobileNumber = Global.[Shared].StringDecoder.Decode(490695054) Then
            curProject.SponsorContactPersonMobileNumber = Nothing
        End If
        If curProject.ProjectLeader = Global.Resources.StringDecoder2.Decode(1261222983) Then
            curProject.ProjectLeader = Nothing
        End If
        If curProject.ProjectLeaderMobileNumber = Global.Resources.StringDecoder.GetString(1261222976) Then
            curProject.ProjectLeaderMobileNumber = Nothing
        End If
        ' Each check calls its decoder again rather than reusing an earlier result, so one run of
        ' this method makes seventeen decoder calls.
        If curProject.LocationName = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            curProject.LocationName = Nothing
        End If
        If curProject.LocationAddress1 = Global.[Shared].StringDecoder.Decode(490695054) Then
            curProject.LocationAddress1 = Nothing
        End If
        If curProject.LocationAddress1Nr = Global.Resources.StringDecoder2.Decode(1261222983) Then
            curProject.LocationAddress1Nr = Nothing
        End If
        If curProject.LocationAddress1HouseLetter = Global.Resources.StringDecoder.GetString(1261222976) Then
            curProject.LocationAddress1HouseLetter = Nothing
        End If
        If curProject.LocationAddress1LetterAddition = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            curProject.LocationAddress1LetterAddition = Nothing
        End If
        If curProject.LocationAddress2 = Global.[Shared].StringDecoder.Decode(490695054) Then
            curProject.LocationAddress2 = Nothing
        End If
        If curProject.LocationZipCode = Global.Resources.StringDecoder2.Decode(1261222983) Then
            curProject.LocationZipCode = Nothing
        End If
        If curProject.LocationCity = Global.Resources.StringDecoder.GetString(1261222976) Then
            curProject.LocationCity = Nothing
        End If
        If curProject.LocationCountry = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            curProject.LocationCountry = Nothing
        End If
        ' This is the last check. Properties the decoder strings did not match keep their values,
        ' so running the method a second time changes nothing further.
        If curProject.SecurityLevel = Global.[Shared].StringDecoder.Decode(490695054) Then
            curProject.SecurityLevel = Nothing
        End If
    End Sub

End Class
End Namespace

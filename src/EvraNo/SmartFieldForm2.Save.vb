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
            If Me.txtProjectNummer.Text <> curProject.ProjectNumber Then
                ' VB's <> treats Nothing and an empty string as equal. So if ProjectNumber is
                ' Nothing and the box is empty, nothing is assigned, MarkDataChanged is not
                ' called, and ProjectNumber stays Nothing rather than becoming an empty string.
                curProject.ProjectNumber = Me.txtProjectNummer.Text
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
            If Me.txtVeldwerkbureau.Text <> curProject.FieldWorkOffice Then
                curProject.FieldWorkOffice = Me.txtVeldwerkbureau.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtOpdrachtgever.Text <> curProject.SponsorCompany Then
                curProject.SponsorCompany = Me.txtOpdrachtgever.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtOpdrachtgeverProjectNummer.Text <> curProject.SponsorProjectNumber Then
                curProject.SponsorProjectNumber = Me.txtOpdrachtgeverProjectNummer.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtContactpersoon.Text <> curProject.SponsorContactPerson Then
                curProject.SponsorContactPerson = Me.txtContactpersoon.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            ' Controls map to properties by these assignments, not by their names. For example,
            ' txtOpdrgMobiel feeds SponsorContactPersonMobileNumber and txtProjectleider feeds
            ' ProjectLeader. When moving or renaming controls, check these pairs.
            If Me.txtOpdrgMobiel.Text <> curProject.SponsorContactPersonMobileNumber Then
                curProject.SponsorContactPersonMobileNumber = Me.txtOpdrgMobiel.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtProjectleider.Text <> curProject.ProjectLeader Then
                curProject.ProjectLeader = Me.txtProjectleider.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtPLMobiel.Text <> curProject.ProjectLeaderMobileNumber Then
                curProject.ProjectLeaderMobileNumber = Me.txtPLMobiel.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtCPOLNaam.Text <> curProject.LocationContactPerson Then
                curProject.LocationContactPerson = Me.txtCPOLNaam.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtCPOLMobiel.Text <> curProject.LocationContactPersonMobileNumber Then
                curProject.LocationContactPersonMobileNumber = Me.txtCPOLMobiel.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtOpdrachtgeverAdres1.Text <> curProject.SponsorAddress1 Then
                curProject.SponsorAddress1 = Me.txtOpdrachtgeverAdres1.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtOpdrachtgeverAdres1Nr.Text <> curProject.SponsorAddress1Nr Then
                curProject.SponsorAddress1Nr = Me.txtOpdrachtgeverAdres1Nr.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtOpdrachtgeverAdres1Letter.Text <> curProject.SponsorAddress1HousLetter Then
                curProject.SponsorAddress1HousLetter = Me.txtOpdrachtgeverAdres1Letter.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtOpdrachtgeverAdres1Toevoeging.Text <> curProject.SponsorAddress1LetterAddition Then
                curProject.SponsorAddress1LetterAddition = Me.txtOpdrachtgeverAdres1Toevoeging.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.SponsorAddress2TextBox.Text <> curProject.SponsorAddress2 Then
                curProject.SponsorAddress2 = Me.SponsorAddress2TextBox.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtOpdrachtgeverAdres1Postcode.Text <> curProject.SponsorAddress1ZipCode Then
                curProject.SponsorAddress1ZipCode = Me.txtOpdrachtgeverAdres1Postcode.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtOpdrachtgeverAdres1Plaats.Text <> curProject.SponsorAddress1City Then
                curProject.SponsorAddress1City = Me.txtOpdrachtgeverAdres1Plaats.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtOpdrachtgeverAdres1Land.Text <> curProject.SponsorAddress1Country Then
                curProject.SponsorAddress1Country = Me.txtOpdrachtgeverAdres1Land.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtLocatieNaam.Text <> curProject.LocationName Then
                curProject.LocationName = Me.txtLocatieNaam.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtLocatieAdres1.Text <> curProject.LocationAddress1 Then
                curProject.LocationAddress1 = Me.txtLocatieAdres1.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtLocatieAdres1Nr.Text <> curProject.LocationAddress1Nr Then
                curProject.LocationAddress1Nr = Me.txtLocatieAdres1Nr.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtLocatieAdres1Letter.Text <> curProject.LocationAddress1HouseLetter Then
                curProject.LocationAddress1HouseLetter = Me.txtLocatieAdres1Letter.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtLocatieAdres1Toevoeging.Text <> curProject.LocationAddress1LetterAddition Then
                curProject.LocationAddress1LetterAddition = Me.txtLocatieAdres1Toevoeging.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtLocatieAdres2.Text <> curProject.LocationAddress2 Then
                curProject.LocationAddress2 = Me.txtLocatieAdres2.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtLocatiePostcode.Text <> curProject.LocationZipCode Then
                curProject.LocationZipCode = Me.txtLocatiePostcode.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtLocatiePlaats.Text <> curProject.LocationCity Then
                curProject.LocationCity = Me.txtLocatiePlaats.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            ' LocationGemCode is written here, but ClearPlaceholderValues never checks or clears
            ' it.
            If Me.txtGemeenteCode.Text <> curProject.LocationGemCode Then
                curProject.LocationGemCode = Me.txtGemeenteCode.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            If Me.txtLocatieLand.Text <> curProject.LocationCountry Then
                curProject.LocationCountry = Me.txtLocatieLand.Text
                Global.[Shared].DrillingHelpers.MarkDataChanged()

            End If
            ' The combo box's Text is stored, not its selected index, so SecurityLevel holds
            ' whatever text the combo shows when the method runs.
            If Me.cboVeiligheidsniveau.Text <> curProject.SecurityLevel Then
                curProject.SecurityLevel = Me.cboVeiligheidsniveau.Text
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

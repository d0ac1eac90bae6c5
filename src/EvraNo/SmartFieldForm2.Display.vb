#Region " Imports "

Imports [Shared].SharedState
Imports [Shared].DrillingHelpers

#End Region

Namespace EvraNo
Partial Public Class SmartFieldForm2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents SponsorAddress2TextBox As System.Windows.Forms.TextBox

#End Region

#Region " Global Declarations "

#End Region

#Region " Load Form "

    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' While both flags are False, OnProjectChangedReset leaves _isInitialized alone, so
        ' filling the form does not count as a user edit.
        blnTextBoxChanged = False
        blnComboBoxChanged = False

        ' PopulateComboBoxes must run first so the lists, including the project's own research
        ' type and phase, exist before DisplayProjectInfo sets the combo texts. The "Onbekend"
        ' default it leaves in cboVeiligheidsniveau is then overwritten with SecurityLevel.
        PopulateComboBoxes()
        DisplayProjectInfo()

        blnComboBoxChanged = True
        blnTextBoxChanged = True

        Me.Menu = _mainMenu
    End Sub

#End Region

#Region " Close Form "

    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        FocusFallbackControl()
        ' When validation fails the close is cancelled and nothing is saved; the cursor reset
        ' below runs on both paths.
        If ValidateFields() = False Then
            e.Cancel = True
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            SaveProjectInfo()
            ' Runs after SaveProjectInfo, so the saved values are read before this call runs.
            ClearPlaceholderValues()
        End If

        ' Restores the cursor after the wait cursor set on the success path; on the failure path
        ' it simply resets the cursor.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Menu = _mainMenu
    End Sub

#End Region

#Region " Changed Fields "

    ''' <summary>
    ''' Runs when the project number box changes, so ValidateFields checks the edited number again.
    ''' </summary>
    Private Sub OnProjectChangedReset(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProjectNummer.TextChanged
        If blnTextBoxChanged = True Then
            _isInitialized = False
        End If

        Me.Menu = _mainMenu
    End Sub

#End Region

#Region " Save "

    ''' <summary>
    ''' The save menu item; if validation fails, nothing is saved and MainForm2 is not called.
    ''' </summary>
    Private Sub OnSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBestandOpslaan.Click
        If ValidateFields() = True Then
            SaveProjectInfo()

            ' Runs the save handler of the MainForm2 on screen (My.Forms.MainForm2), passing this
            ' form's sender and e, after SaveProjectInfo has run.
            Call My.Forms.MainForm2.cmdSave_Click(sender, e)
        End If

        Me.Menu = _mainMenu
    End Sub

#End Region

#Region " Research Type Changed "

    Private Sub OnResearchTypeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondaryComboBox.TextChanged
        ' Compares the displayed text, so typing "---" hides the button just as choosing the "---"
        ' list entry does.
        If Me.SecondaryComboBox.Text = "---" Then
            Me.cmdTypeOnderzoekVraag.Visible = False
        Else
            Me.cmdTypeOnderzoekVraag.Visible = True
        End If
    End Sub

#End Region

#Region " Show Info "

    Private Sub OnShowInfoClick(ByVal sender As System.Object, ByVal e As EventArgs) Handles cmdTypeOnderzoekVraag.Click
        ' Shows the current research type text in an information box titled with strDialogTitle.
        MsgBox(Me.SecondaryComboBox.Text, MsgBoxStyle.Information, strDialogTitle)
    End Sub

#End Region

#Region " Load Project Info "

    Public Sub DisplayProjectInfo()
        Me.lblBestandsnaam.Text = strFilename
        Me.lblProjectID.Text = curProject.ID.ToString
        Me.txtProjectNummer.Text = curProject.ProjectNumber
        ' An empty project number puts focus on that field so it is filled in first.
        If Me.txtProjectNummer.Text = "" Then
            Me.txtProjectNummer.Focus()
        End If

        Me.SecondaryComboBox.Text = curProject.ResearchType
        Me.PrimaryComboBox.Text = curProject.Phase
        Me.txtVeldwerkbureau.Text = curProject.FieldWorkOffice
        Me.txtOpdrachtgever.Text = curProject.SponsorCompany
        Me.txtOpdrachtgeverProjectNummer.Text = curProject.SponsorProjectNumber
        Me.txtContactpersoon.Text = curProject.SponsorContactPerson
        Me.txtOpdrgMobiel.Text = curProject.SponsorContactPersonMobileNumber
        Me.txtProjectleider.Text = curProject.ProjectLeader
        Me.txtPLMobiel.Text = curProject.ProjectLeaderMobileNumber
        Me.txtCPOLNaam.Text = curProject.LocationContactPerson
        Me.txtCPOLMobiel.Text = curProject.LocationContactPersonMobileNumber
        ' The sponsor company appears twice, in the editable txtOpdrachtgever and in this label.
        Me.lblOpdrachtgever1.Text = curProject.SponsorCompany
        Me.txtOpdrachtgeverAdres1.Text = curProject.SponsorAddress1
        Me.txtOpdrachtgeverAdres1Nr.Text = curProject.SponsorAddress1Nr
        Me.txtOpdrachtgeverAdres1Letter.Text = curProject.SponsorAddress1HousLetter
        Me.txtOpdrachtgeverAdres1Toevoeging.Text = curProject.SponsorAddress1LetterAddition
        Me.SponsorAddress2TextBox.Text = curProject.SponsorAddress2
        Me.txtOpdrachtgeverAdres1Postcode.Text = curProject.SponsorAddress1ZipCode
        Me.txtOpdrachtgeverAdres1Plaats.Text = curProject.SponsorAddress1City
        Me.txtOpdrachtgeverAdres1Land.Text = curProject.SponsorAddress1Country
        Me.txtLocatieNaam.Text = curProject.LocationName
        Me.txtLocatieAdres1.Text = curProject.LocationAddress1
        Me.txtLocatieAdres1Nr.Text = curProject.LocationAddress1Nr
        Me.txtLocatieAdres1Letter.Text = curProject.LocationAddress1HouseLetter
        Me.txtLocatieAdres1Toevoeging.Text = curProject.LocationAddress1LetterAddition
        Me.txtLocatieAdres2.Text = curProject.LocationAddress2
        Me.txtLocatiePostcode.Text = curProject.LocationZipCode
        Me.txtLocatiePlaats.Text = curProject.LocationCity
        Me.txtGemeenteCode.Text = curProject.LocationGemCode
        Me.txtLocatieLand.Text = curProject.LocationCountry
        Me.cboVeiligheidsniveau.Text = curProject.SecurityLevel

        ' The match is exact, so any other value, including Nothing, takes the Else branch and
        ' enables all four panels. For example, "voluit" in lower case leaves the form editable.
        If curProject.HandheldEditLock = "Voluit" Then
            Call DisableInputControls(Me.ProjectPanel)
            Call DisableInputControls(Me.ContactPanel)
            Call DisableInputControls(Me.SponsorPanel)
            Call DisableInputControls(Me.LocationPanel)
        Else
            Call EnableInputControls(Me.ProjectPanel)
            Call EnableInputControls(Me.ContactPanel)
            Call EnableInputControls(Me.SponsorPanel)
            Call EnableInputControls(Me.LocationPanel)
        End If
    End Sub

#End Region

#Region " Load ComboBox Items "

    Private Sub PopulateComboBoxes()
        ' Each list is cleared before it is filled, so a repeated call does not add the entries a
        ' second time.
        Me.cboVeiligheidsniveau.Items.Clear()
        Me.cboVeiligheidsniveau.Text = "aaa"
        Me.cboVeiligheidsniveau.Items.Add("A.B.C.")
        Me.cboVeiligheidsniveau.Items.Add("A.P.A.")
        Me.cboVeiligheidsniveau.Items.Add("APX")
        Me.cboVeiligheidsniveau.Items.Add("aaa")
        Me.cboVeiligheidsniveau.Items.Add("ABC")
        Me.cboVeiligheidsniveau.Items.Add("APA")
        Me.cboVeiligheidsniveau.Items.Add("BlK")
        Me.cboVeiligheidsniveau.Items.Add("aab")
        Me.cboVeiligheidsniveau.Items.Add("A/m")
        Me.cboVeiligheidsniveau.Items.Add("AAC")
        Me.cboVeiligheidsniveau.Items.Add("CRM")
        Me.cboVeiligheidsniveau.Items.Add("aac")
        Me.cboVeiligheidsniveau.Items.Add("APe")
        Me.cboVeiligheidsniveau.Items.Add("aad")
        Me.cboVeiligheidsniveau.Items.Add("PAA")
        Me.cboVeiligheidsniveau.Items.Add("aae")
        Me.cboVeiligheidsniveau.Items.Add("AMA")
        ' Receives the list and curProject after the fixed entries, so anything it adds falls
        ' between "AMA" and "Anders naar film".
        Call FillSecurityLevelList(Me.cboVeiligheidsniveau, curProject)
        Me.cboVeiligheidsniveau.Items.Add("Anders naar film")
        ' Replaces the earlier "aaa" text; DisplayProjectInfo later overwrites it with the
        ' project's SecurityLevel.
        Me.cboVeiligheidsniveau.Text = "Onbekend"


        Me.SecondaryComboBox.Items.Clear()
        Me.SecondaryComboBox.Text = "---"
        Me.SecondaryComboBox.Items.Add("Onderzoek")
        Me.SecondaryComboBox.Items.Add("Prospectie")
        Me.SecondaryComboBox.Items.Add("Vooronderzoek")
        Me.SecondaryComboBox.Items.Add("---")
        Me.SecondaryComboBox.Items.Add("Onderzoek")
        Me.SecondaryComboBox.Items.Add("Prospectie")
        Me.SecondaryComboBox.Items.Add("Vooronderzoek")
        Me.SecondaryComboBox.Items.Add("---")
        Me.SecondaryComboBox.Items.Add("Onderzoek")
        Me.SecondaryComboBox.Items.Add("Prospectie")
        Me.SecondaryComboBox.Items.Add("Vooronderzoek")
        Me.SecondaryComboBox.Items.Add("---")
        Me.SecondaryComboBox.Items.Add("Onderzoek")
        Me.SecondaryComboBox.Items.Add("Prospectie")
        Me.SecondaryComboBox.Items.Add("Vooronderzoek")
        Me.SecondaryComboBox.Items.Add("---")
        Me.SecondaryComboBox.Items.Add("Onderzoek")
        Me.SecondaryComboBox.Items.Add("Prospectie")
        Me.SecondaryComboBox.Items.Add("Vooronderzoek")
        Me.SecondaryComboBox.Items.Add("---")
        Me.SecondaryComboBox.Items.Add("Onderzoek")
        Me.SecondaryComboBox.Items.Add("Prospectie")
        Me.SecondaryComboBox.Items.Add("Vooronderzoek")
        Me.SecondaryComboBox.Items.Add("---")
        Me.SecondaryComboBox.Items.Add("Onderzoek")
        Me.SecondaryComboBox.Items.Add("Prospectie")
        Me.SecondaryComboBox.Items.Add("Vooronderzoek")
        Me.SecondaryComboBox.Items.Add("---")
        Me.SecondaryComboBox.Items.Add("Onderzoek")
        Me.SecondaryComboBox.Items.Add("Prospectie")
        Me.SecondaryComboBox.Items.Add("Vooronderzoek")
        Me.SecondaryComboBox.Items.Add("---")
        Me.SecondaryComboBox.Items.Add("Onderzoek")
        Me.SecondaryComboBox.Items.Add("Prospectie")
        ' Adds the project's research type only when the list lacks it, so a stored value outside
        ' the fixed entries can still be shown. A research type of Nothing is not added (a list
        ' cannot hold Nothing); the search then uses "aaa" instead. For example, "Onderzoek" is
        ' found and not added, while an unlisted type is added just before "Bureau".
        If ComboContainsItem(Me.SecondaryComboBox, If(curProject.ResearchType, "aaa"), False) = False And curProject.ResearchType IsNot Nothing Then
            Me.SecondaryComboBox.Items.Add(curProject.ResearchType)
        End If
        ' Always added after the fixed entries and any research type that was added.
        Me.SecondaryComboBox.Items.Add("Bureau")


        Me.PrimaryComboBox.Items.Clear()
        Me.PrimaryComboBox.Text = "Onderzoek"
        Me.PrimaryComboBox.Items.Add("Archeologie")
        Me.PrimaryComboBox.Items.Add("Monumentenzorg")
        Me.PrimaryComboBox.Items.Add("Aardwetenschappen")
        Me.PrimaryComboBox.Items.Add("Onderzoek")
        Me.PrimaryComboBox.Items.Add("Archeologie")
        Me.PrimaryComboBox.Items.Add("Monumentenzorg")
        Me.PrimaryComboBox.Items.Add("Aardwetenschappen")
        Me.PrimaryComboBox.Items.Add("Onderzoek")
        Me.PrimaryComboBox.Items.Add("Archeologie")
        Me.PrimaryComboBox.Items.Add("Monumentenzorg")
        Me.PrimaryComboBox.Items.Add("Aardwetenschappen")

        ' Same check for the phase; a Nothing phase is searched as an empty string and not added.
        If ComboContainsItem(Me.PrimaryComboBox, If(curProject.Phase, ""), False) = False And curProject.Phase IsNot Nothing Then
            Me.PrimaryComboBox.Items.Add(curProject.Phase)
        End If
        ' Always placed after any phase that was added, as the last entry of PrimaryComboBox.
        Me.PrimaryComboBox.Items.Add("Onderzoek")

    End Sub

#End Region

End Class
End Namespace

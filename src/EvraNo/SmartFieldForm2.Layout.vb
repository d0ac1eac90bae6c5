' Builds the form's layout in code: a background panel holds four tabs, project, contacts, sponsor
' address and location, added in that order so their indexes run 0 to 3, and each tab holds one
' scrolling panel. AddField stacks a caption and a field below whatever the panel already holds,
' so the order of its calls is the top-to-bottom order. AddFreeTextBox lays a hidden text box over
' a combo box that has already been placed.
Namespace EvraNo
Partial Public Class SmartFieldForm2
    Inherits System.Windows.Forms.Form

#Region " Layout "

    ''' <summary>
    ''' The controls the code uses that no other part of the class declares.
    ''' </summary>
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents ProjectTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ContactTabPage As System.Windows.Forms.TabPage
    Friend WithEvents SponsorTabPage As System.Windows.Forms.TabPage
    Friend WithEvents LocationTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ProjectPanel As System.Windows.Forms.Panel
    Friend WithEvents ContactPanel As System.Windows.Forms.Panel
    Friend WithEvents SponsorPanel As System.Windows.Forms.Panel
    Friend WithEvents SoftInputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents lblBestandsnaam As System.Windows.Forms.Label
    Friend WithEvents lblProjectID As System.Windows.Forms.Label
    Friend WithEvents txtProjectNummer As System.Windows.Forms.TextBox
    Friend WithEvents txtVeldwerkbureau As System.Windows.Forms.TextBox
    Friend WithEvents txtOpdrachtgever As System.Windows.Forms.TextBox
    Friend WithEvents txtContactpersoon As System.Windows.Forms.TextBox
    Friend WithEvents txtOpdrgMobiel As System.Windows.Forms.TextBox
    Friend WithEvents txtProjectleider As System.Windows.Forms.TextBox
    Friend WithEvents txtPLMobiel As System.Windows.Forms.TextBox
    Friend WithEvents txtLocatiePlaats As System.Windows.Forms.TextBox
    Friend WithEvents txtLocatieLand As System.Windows.Forms.TextBox
    Friend WithEvents cboVeiligheidsniveau As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Builds the form: a background panel holding four tabs (project, contacts, sponsor address,
    ''' location), each with one scrolling panel whose fields stand one below the other. Each
    ''' combo box has a hidden free-text box on the same spot for the combo/free-text swaps.
    ''' ResizeLayout and UpdateFocusedPanelLayout change the sizes later.
    ''' </summary>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me._mainMenu = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.cmdBestandOpslaan = New System.Windows.Forms.MenuItem
        Me.SoftInputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.MainTabs = New System.Windows.Forms.TabControl
        Me.ProjectTabPage = New System.Windows.Forms.TabPage
        Me.ContactTabPage = New System.Windows.Forms.TabPage
        Me.SponsorTabPage = New System.Windows.Forms.TabPage
        Me.LocationTabPage = New System.Windows.Forms.TabPage
        Me.ProjectPanel = New System.Windows.Forms.Panel
        Me.ContactPanel = New System.Windows.Forms.Panel
        Me.SponsorPanel = New System.Windows.Forms.Panel
        Me.LocationPanel = New System.Windows.Forms.Panel
        Me.lblBestandsnaam = New System.Windows.Forms.Label
        Me.lblProjectID = New System.Windows.Forms.Label
        Me.txtProjectNummer = New System.Windows.Forms.TextBox
        Me.SecondaryComboBox = New System.Windows.Forms.ComboBox
        Me.cmdTypeOnderzoekVraag = New System.Windows.Forms.Button
        Me.txtTypeOnderzoek = New System.Windows.Forms.TextBox
        Me.PrimaryComboBox = New System.Windows.Forms.ComboBox
        Me.txtFase = New System.Windows.Forms.TextBox
        Me.txtVeldwerkbureau = New System.Windows.Forms.TextBox
        Me.txtOpdrachtgever = New System.Windows.Forms.TextBox
        Me.txtOpdrachtgeverProjectNummer = New System.Windows.Forms.TextBox
        Me.txtContactpersoon = New System.Windows.Forms.TextBox
        Me.txtOpdrgMobiel = New System.Windows.Forms.TextBox
        Me.txtProjectleider = New System.Windows.Forms.TextBox
        Me.txtPLMobiel = New System.Windows.Forms.TextBox
        Me.txtCPOLNaam = New System.Windows.Forms.TextBox
        Me.txtCPOLMobiel = New System.Windows.Forms.TextBox
        Me.lblOpdrachtgever1 = New System.Windows.Forms.Label
        Me.txtOpdrachtgeverAdres1 = New System.Windows.Forms.TextBox
        Me.txtOpdrachtgeverAdres1Nr = New System.Windows.Forms.TextBox
        Me.txtOpdrachtgeverAdres1Letter = New System.Windows.Forms.TextBox
        Me.txtOpdrachtgeverAdres1Toevoeging = New System.Windows.Forms.TextBox
        Me.SponsorAddress2TextBox = New System.Windows.Forms.TextBox
        Me.txtOpdrachtgeverAdres1Postcode = New System.Windows.Forms.TextBox
        Me.txtOpdrachtgeverAdres1Plaats = New System.Windows.Forms.TextBox
        Me.txtOpdrachtgeverAdres1Land = New System.Windows.Forms.TextBox
        Me.txtLocatieNaam = New System.Windows.Forms.TextBox
        Me.txtLocatieAdres1 = New System.Windows.Forms.TextBox
        Me.txtLocatieAdres1Nr = New System.Windows.Forms.TextBox
        Me.txtLocatieAdres1Letter = New System.Windows.Forms.TextBox
        Me.txtLocatieAdres1Toevoeging = New System.Windows.Forms.TextBox
        Me.txtLocatieAdres2 = New System.Windows.Forms.TextBox
        Me.txtLocatiePostcode = New System.Windows.Forms.TextBox
        Me.txtLocatiePlaats = New System.Windows.Forms.TextBox
        Me.txtGemeenteCode = New System.Windows.Forms.TextBox
        Me.txtLocatieLand = New System.Windows.Forms.TextBox
        Me.cboVeiligheidsniveau = New System.Windows.Forms.ComboBox
        Me.txtVeiligheidsniveau = New System.Windows.Forms.TextBox
        Me.BackgroundPanel.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'menu
        '
        Me._mainMenu.MenuItems.Add(Me.MenuItem1)
        Me.MenuItem1.MenuItems.Add(Me.cmdBestandOpslaan)
        Me.MenuItem1.Text = "Menu"
        Me.cmdBestandOpslaan.Text = "Bestand opslaan"
        '
        'BackgroundPanel, MainTabs and the four tab pages
        '
        Me.BackgroundPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackgroundPanel.AutoScroll = True
        Me.BackgroundPanel.Controls.Add(Me.MainTabs)
        Me.MainTabs.Location = New System.Drawing.Point(0, 0)
        Me.MainTabs.Size = New System.Drawing.Size(240, 268)
        Me.MainTabs.Controls.Add(Me.ProjectTabPage)
        Me.MainTabs.Controls.Add(Me.ContactTabPage)
        Me.MainTabs.Controls.Add(Me.SponsorTabPage)
        Me.MainTabs.Controls.Add(Me.LocationTabPage)
        Me.ProjectTabPage.Text = "Project"
        Me.ProjectTabPage.Controls.Add(Me.ProjectPanel)
        Me.ContactTabPage.Text = "Contact"
        Me.ContactTabPage.Controls.Add(Me.ContactPanel)
        Me.SponsorTabPage.Text = "Opdrachtgever"
        Me.SponsorTabPage.Controls.Add(Me.SponsorPanel)
        Me.LocationTabPage.Text = "Locatie"
        Me.LocationTabPage.Controls.Add(Me.LocationPanel)
        For Each pnlTab As System.Windows.Forms.Panel In New System.Windows.Forms.Panel() {Me.ProjectPanel, Me.ContactPanel, Me.SponsorPanel, Me.LocationPanel}
            pnlTab.Location = New System.Drawing.Point(0, 0)
            pnlTab.Size = New System.Drawing.Size(232, 242)
            pnlTab.AutoScroll = True
        Next
        '
        'tab 0: project
        '
        AddField(Me.ProjectPanel, "Bestandsnaam", Me.lblBestandsnaam)
        AddField(Me.ProjectPanel, "Project ID", Me.lblProjectID)
        AddField(Me.ProjectPanel, "Projectnummer", Me.txtProjectNummer)
        AddField(Me.ProjectPanel, "Type onderzoek", Me.SecondaryComboBox)
        Me.SecondaryComboBox.Width = 184
        Me.cmdTypeOnderzoekVraag.Text = "?"
        Me.cmdTypeOnderzoekVraag.Bounds = New System.Drawing.Rectangle(192, Me.SecondaryComboBox.Top, 24, 21)
        Me.ProjectPanel.Controls.Add(Me.cmdTypeOnderzoekVraag)
        AddFreeTextBox(Me.ProjectPanel, Me.txtTypeOnderzoek, Me.SecondaryComboBox)
        AddField(Me.ProjectPanel, "Fase", Me.PrimaryComboBox)
        AddFreeTextBox(Me.ProjectPanel, Me.txtFase, Me.PrimaryComboBox)
        AddField(Me.ProjectPanel, "Veldwerkbureau", Me.txtVeldwerkbureau)
        '
        'tab 1: contacts
        '
        AddField(Me.ContactPanel, "Opdrachtgever", Me.txtOpdrachtgever)
        AddField(Me.ContactPanel, "Projectnummer opdrachtgever", Me.txtOpdrachtgeverProjectNummer)
        AddField(Me.ContactPanel, "Contactpersoon opdrachtgever", Me.txtContactpersoon)
        AddField(Me.ContactPanel, "Mobiel contactpersoon", Me.txtOpdrgMobiel)
        AddField(Me.ContactPanel, "Projectleider", Me.txtProjectleider)
        AddField(Me.ContactPanel, "Mobiel projectleider", Me.txtPLMobiel)
        AddField(Me.ContactPanel, "Contactpersoon locatie", Me.txtCPOLNaam)
        AddField(Me.ContactPanel, "Mobiel contactpersoon locatie", Me.txtCPOLMobiel)
        '
        'tab 2: sponsor address
        '
        AddField(Me.SponsorPanel, "Opdrachtgever", Me.lblOpdrachtgever1)
        AddField(Me.SponsorPanel, "Adres", Me.txtOpdrachtgeverAdres1)
        AddField(Me.SponsorPanel, "Huisnummer", Me.txtOpdrachtgeverAdres1Nr)
        AddField(Me.SponsorPanel, "Huisletter", Me.txtOpdrachtgeverAdres1Letter)
        AddField(Me.SponsorPanel, "Toevoeging", Me.txtOpdrachtgeverAdres1Toevoeging)
        AddField(Me.SponsorPanel, "Adres 2", Me.SponsorAddress2TextBox)
        AddField(Me.SponsorPanel, "Postcode", Me.txtOpdrachtgeverAdres1Postcode)
        AddField(Me.SponsorPanel, "Plaats", Me.txtOpdrachtgeverAdres1Plaats)
        AddField(Me.SponsorPanel, "Land", Me.txtOpdrachtgeverAdres1Land)
        '
        'tab 3: location
        '
        AddField(Me.LocationPanel, "Locatienaam", Me.txtLocatieNaam)
        AddField(Me.LocationPanel, "Adres", Me.txtLocatieAdres1)
        AddField(Me.LocationPanel, "Huisnummer", Me.txtLocatieAdres1Nr)
        AddField(Me.LocationPanel, "Huisletter", Me.txtLocatieAdres1Letter)
        AddField(Me.LocationPanel, "Toevoeging", Me.txtLocatieAdres1Toevoeging)
        AddField(Me.LocationPanel, "Adres 2", Me.txtLocatieAdres2)
        AddField(Me.LocationPanel, "Postcode", Me.txtLocatiePostcode)
        AddField(Me.LocationPanel, "Plaats", Me.txtLocatiePlaats)
        AddField(Me.LocationPanel, "Gemeentecode", Me.txtGemeenteCode)
        AddField(Me.LocationPanel, "Land", Me.txtLocatieLand)
        AddField(Me.LocationPanel, "Veiligheidsniveau", Me.cboVeiligheidsniveau)
        AddFreeTextBox(Me.LocationPanel, Me.txtVeiligheidsniveau, Me.cboVeiligheidsniveau)
        '
        'SmartFieldForm2
        '
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "SmartFieldForm2"
        Me.Text = "Projectgegevens"
        Me.MainTabs.ResumeLayout(False)
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Puts a caption label and then the given control below the lowest control already on the
    ''' panel, so the fields of a tab read top to bottom in the order they are added.
    ''' </summary>
    Private Sub AddField(ByVal pnlTab As System.Windows.Forms.Panel, ByVal strCaption As String, ByVal ctlField As System.Windows.Forms.Control)
        ' On an empty panel intTop stays 0, so the first caption's top is 4. Otherwise intTop is
        ' the largest Bottom of any child, including hidden free-text boxes and the "?" button.
        Dim intTop As Integer = 0
        For Each ctl As System.Windows.Forms.Control In pnlTab.Controls
            intTop = Math.Max(intTop, ctl.Bottom)
        Next
        Dim lblCaption As New System.Windows.Forms.Label
        lblCaption.Text = strCaption
        ' For example, on an empty panel the caption spans 4 to 20 and the field starts at 20. A
        ' label field is 18 high and ends at 38, so the next caption starts at 42.
        lblCaption.Bounds = New System.Drawing.Rectangle(4, intTop + 4, 212, 16)
        pnlTab.Controls.Add(lblCaption)
        ctlField.Location = New System.Drawing.Point(4, lblCaption.Bottom)
        ctlField.Width = 212
        If TypeOf ctlField Is System.Windows.Forms.Label Then
            ctlField.Height = 18
        End If
        ' The count already includes the new caption, so TabIndex follows the order of adding. The
        ' first field on a panel gets 1.
        ctlField.TabIndex = pnlTab.Controls.Count
        pnlTab.Controls.Add(ctlField)
    End Sub

    ''' <summary>
    ''' Puts a hidden free-text box on the spot of its combo box; the swap routines in
    ''' SmartFieldForm2.KeysAndFreeText.vb show it in the combo box's place.
    ''' </summary>
    Private Sub AddFreeTextBox(ByVal pnlTab As System.Windows.Forms.Panel, ByVal txtFree As System.Windows.Forms.TextBox, ByVal cboOwner As System.Windows.Forms.ComboBox)
        ' The bounds are copied at call time, so this must follow the combo's AddField and any
        ' width change. The type box is therefore 184 wide, not 212.
        txtFree.Bounds = cboOwner.Bounds
        txtFree.Visible = False
        ' The swap routines later exchange this TabIndex with the combo's.
        txtFree.TabIndex = pnlTab.Controls.Count
        pnlTab.Controls.Add(txtFree)
    End Sub

#End Region

End Class
End Namespace

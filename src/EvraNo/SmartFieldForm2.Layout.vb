Namespace EvraNo
Partial Public Class SmartFieldForm2
    Inherits System.Windows.Forms.Form

#Region " Layout "

    ''' <summary>
    ''' The controls the code uses that no other part of the class declares. The project number,
    ''' field office and project leader's mobile number boxes are GetSearchTextBox, GetNameTextBox and
    ''' GetCodeTextBox; SearchTextBox, NameTextBox and CodeTextBox are sponsor address fields.
    ''' </summary>
    Friend WithEvents GetMainPanel As System.Windows.Forms.Panel
    Friend WithEvents GetMainTabs As System.Windows.Forms.TabControl
    Friend WithEvents ProjectTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ContactTabPage As System.Windows.Forms.TabPage
    Friend WithEvents SponsorTabPage As System.Windows.Forms.TabPage
    Friend WithEvents LocationTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GetActionPanel As System.Windows.Forms.Panel
    Friend WithEvents GetFooterPanel As System.Windows.Forms.Panel
    Friend WithEvents GetToolbarPanel As System.Windows.Forms.Panel
    Friend WithEvents GetInputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents TitleLabel2 As System.Windows.Forms.Label
    Friend WithEvents StatusLabel2 As System.Windows.Forms.Label
    Friend WithEvents GetSearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetSearchBox As System.Windows.Forms.TextBox
    Friend WithEvents GetTitleBox As System.Windows.Forms.TextBox
    Friend WithEvents GetNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetStateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetCountryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetZipTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetCityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetZipBox As System.Windows.Forms.TextBox
    Friend WithEvents GetCityBox As System.Windows.Forms.TextBox
    Friend WithEvents GetPhoneBox As System.Windows.Forms.TextBox
    Friend WithEvents GetEmailBox As System.Windows.Forms.TextBox
    Friend WithEvents GetCommentBox As System.Windows.Forms.TextBox
    Friend WithEvents GetStateBox As System.Windows.Forms.TextBox
    Friend WithEvents GetCountryBox As System.Windows.Forms.TextBox
    Friend WithEvents GetNotesBox As System.Windows.Forms.TextBox
    Friend WithEvents GetLastNameBox As System.Windows.Forms.TextBox
    Friend WithEvents GetNoteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetStreetBox As System.Windows.Forms.TextBox
    Friend WithEvents ChoiceComboBox As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' The security level combo box, under the name the save, key and swap routines use.
    ''' </summary>
    Friend Function GetChoiceComboBox() As System.Windows.Forms.ComboBox
        Return ChoiceComboBox
    End Function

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
        Me.GetInputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.GetMainPanel = New System.Windows.Forms.Panel
        Me.GetMainTabs = New System.Windows.Forms.TabControl
        Me.ProjectTabPage = New System.Windows.Forms.TabPage
        Me.ContactTabPage = New System.Windows.Forms.TabPage
        Me.SponsorTabPage = New System.Windows.Forms.TabPage
        Me.LocationTabPage = New System.Windows.Forms.TabPage
        Me.GetActionPanel = New System.Windows.Forms.Panel
        Me.GetFooterPanel = New System.Windows.Forms.Panel
        Me.GetToolbarPanel = New System.Windows.Forms.Panel
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.TitleLabel2 = New System.Windows.Forms.Label
        Me.StatusLabel2 = New System.Windows.Forms.Label
        Me.GetSearchTextBox = New System.Windows.Forms.TextBox
        Me.SecondaryComboBox = New System.Windows.Forms.ComboBox
        Me.ActionButton = New System.Windows.Forms.Button
        Me.GetSearchBox = New System.Windows.Forms.TextBox
        Me.PrimaryComboBox = New System.Windows.Forms.ComboBox
        Me.GetTitleBox = New System.Windows.Forms.TextBox
        Me.GetNameTextBox = New System.Windows.Forms.TextBox
        Me.GetStateTextBox = New System.Windows.Forms.TextBox
        Me.FirstTextBox = New System.Windows.Forms.TextBox
        Me.GetCountryTextBox = New System.Windows.Forms.TextBox
        Me.GetZipTextBox = New System.Windows.Forms.TextBox
        Me.GetCityTextBox = New System.Windows.Forms.TextBox
        Me.GetCodeTextBox = New System.Windows.Forms.TextBox
        Me.GetZipBox = New System.Windows.Forms.TextBox
        Me.GetCityBox = New System.Windows.Forms.TextBox
        Me.lblOpdrachtgever1 = New System.Windows.Forms.Label
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.NotesTextBox = New System.Windows.Forms.TextBox
        Me.CodeTextBox = New System.Windows.Forms.TextBox
        Me.SponsorAddress2TextBox = New System.Windows.Forms.TextBox
        Me.QuantityTextBox = New System.Windows.Forms.TextBox
        Me.AmountTextBox = New System.Windows.Forms.TextBox
        Me.SearchTextBox = New System.Windows.Forms.TextBox
        Me.GetPhoneBox = New System.Windows.Forms.TextBox
        Me.GetEmailBox = New System.Windows.Forms.TextBox
        Me.GetCommentBox = New System.Windows.Forms.TextBox
        Me.GetStateBox = New System.Windows.Forms.TextBox
        Me.GetCountryBox = New System.Windows.Forms.TextBox
        Me.GetNotesBox = New System.Windows.Forms.TextBox
        Me.GetLastNameBox = New System.Windows.Forms.TextBox
        Me.GetNoteTextBox = New System.Windows.Forms.TextBox
        Me.EntryTextBox = New System.Windows.Forms.TextBox
        Me.GetValueTextBox = New System.Windows.Forms.TextBox
        Me.ChoiceComboBox = New System.Windows.Forms.ComboBox
        Me.GetStreetBox = New System.Windows.Forms.TextBox
        Me.GetMainPanel.SuspendLayout()
        Me.GetMainTabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'menu
        '
        Me._mainMenu.MenuItems.Add(Me.MenuItem1)
        Me.MenuItem1.MenuItems.Add(Me.cmdBestandOpslaan)
        Me.MenuItem1.Text = "Menu"
        Me.cmdBestandOpslaan.Text = "Bestand opslaan"
        '
        'GetMainPanel, GetMainTabs and the four tab pages
        '
        Me.GetMainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetMainPanel.AutoScroll = True
        Me.GetMainPanel.Controls.Add(Me.GetMainTabs)
        Me.GetMainTabs.Location = New System.Drawing.Point(0, 0)
        Me.GetMainTabs.Size = New System.Drawing.Size(240, 268)
        Me.GetMainTabs.Controls.Add(Me.ProjectTabPage)
        Me.GetMainTabs.Controls.Add(Me.ContactTabPage)
        Me.GetMainTabs.Controls.Add(Me.SponsorTabPage)
        Me.GetMainTabs.Controls.Add(Me.LocationTabPage)
        Me.ProjectTabPage.Text = "Project"
        Me.ProjectTabPage.Controls.Add(Me.GetActionPanel)
        Me.ContactTabPage.Text = "Contact"
        Me.ContactTabPage.Controls.Add(Me.GetFooterPanel)
        Me.SponsorTabPage.Text = "Opdrachtgever"
        Me.SponsorTabPage.Controls.Add(Me.GetToolbarPanel)
        Me.LocationTabPage.Text = "Locatie"
        Me.LocationTabPage.Controls.Add(Me.ContentPanel)
        For Each pnlTab As System.Windows.Forms.Panel In New System.Windows.Forms.Panel() {Me.GetActionPanel, Me.GetFooterPanel, Me.GetToolbarPanel, Me.ContentPanel}
            pnlTab.Location = New System.Drawing.Point(0, 0)
            pnlTab.Size = New System.Drawing.Size(232, 242)
            pnlTab.AutoScroll = True
        Next
        '
        'tab 0: project
        '
        AddField(Me.GetActionPanel, "Bestandsnaam", Me.TitleLabel2)
        AddField(Me.GetActionPanel, "Project ID", Me.StatusLabel2)
        AddField(Me.GetActionPanel, "Projectnummer", Me.GetSearchTextBox)
        AddField(Me.GetActionPanel, "Type onderzoek", Me.SecondaryComboBox)
        Me.SecondaryComboBox.Width = 184
        Me.ActionButton.Text = "?"
        Me.ActionButton.Bounds = New System.Drawing.Rectangle(192, Me.SecondaryComboBox.Top, 24, 21)
        Me.GetActionPanel.Controls.Add(Me.ActionButton)
        AddFreeTextBox(Me.GetActionPanel, Me.GetSearchBox, Me.SecondaryComboBox)
        AddField(Me.GetActionPanel, "Fase", Me.PrimaryComboBox)
        AddFreeTextBox(Me.GetActionPanel, Me.GetTitleBox, Me.PrimaryComboBox)
        AddField(Me.GetActionPanel, "Veldwerkbureau", Me.GetNameTextBox)
        '
        'tab 1: contacts
        '
        AddField(Me.GetFooterPanel, "Opdrachtgever", Me.GetStateTextBox)
        AddField(Me.GetFooterPanel, "Projectnummer opdrachtgever", Me.FirstTextBox)
        AddField(Me.GetFooterPanel, "Contactpersoon opdrachtgever", Me.GetCountryTextBox)
        AddField(Me.GetFooterPanel, "Mobiel contactpersoon", Me.GetZipTextBox)
        AddField(Me.GetFooterPanel, "Projectleider", Me.GetCityTextBox)
        AddField(Me.GetFooterPanel, "Mobiel projectleider", Me.GetCodeTextBox)
        AddField(Me.GetFooterPanel, "Contactpersoon locatie", Me.GetZipBox)
        AddField(Me.GetFooterPanel, "Mobiel contactpersoon locatie", Me.GetCityBox)
        '
        'tab 2: sponsor address
        '
        AddField(Me.GetToolbarPanel, "Opdrachtgever", Me.lblOpdrachtgever1)
        AddField(Me.GetToolbarPanel, "Adres", Me.ReferenceTextBox)
        AddField(Me.GetToolbarPanel, "Huisnummer", Me.NameTextBox)
        AddField(Me.GetToolbarPanel, "Huisletter", Me.NotesTextBox)
        AddField(Me.GetToolbarPanel, "Toevoeging", Me.CodeTextBox)
        AddField(Me.GetToolbarPanel, "Adres 2", Me.SponsorAddress2TextBox)
        AddField(Me.GetToolbarPanel, "Postcode", Me.QuantityTextBox)
        AddField(Me.GetToolbarPanel, "Plaats", Me.AmountTextBox)
        AddField(Me.GetToolbarPanel, "Land", Me.SearchTextBox)
        '
        'tab 3: location
        '
        AddField(Me.ContentPanel, "Locatienaam", Me.GetPhoneBox)
        AddField(Me.ContentPanel, "Adres", Me.GetEmailBox)
        AddField(Me.ContentPanel, "Huisnummer", Me.GetCommentBox)
        AddField(Me.ContentPanel, "Huisletter", Me.GetStateBox)
        AddField(Me.ContentPanel, "Toevoeging", Me.GetCountryBox)
        AddField(Me.ContentPanel, "Adres 2", Me.GetNotesBox)
        AddField(Me.ContentPanel, "Postcode", Me.GetLastNameBox)
        AddField(Me.ContentPanel, "Plaats", Me.GetNoteTextBox)
        AddField(Me.ContentPanel, "Gemeentecode", Me.EntryTextBox)
        AddField(Me.ContentPanel, "Land", Me.GetValueTextBox)
        AddField(Me.ContentPanel, "Veiligheidsniveau", Me.ChoiceComboBox)
        AddFreeTextBox(Me.ContentPanel, Me.GetStreetBox, Me.ChoiceComboBox)
        '
        'SmartFieldForm2
        '
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.GetMainPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "SmartFieldForm2"
        Me.Text = "Projectgegevens"
        Me.GetMainTabs.ResumeLayout(False)
        Me.GetMainPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Puts a caption label and then the given control below the lowest control already on the
    ''' panel, so the fields of a tab read top to bottom in the order they are added.
    ''' </summary>
    Private Sub AddField(ByVal pnlTab As System.Windows.Forms.Panel, ByVal strCaption As String, ByVal ctlField As System.Windows.Forms.Control)
        Dim intTop As Integer = 0
        For Each ctl As System.Windows.Forms.Control In pnlTab.Controls
            intTop = Math.Max(intTop, ctl.Bottom)
        Next
        Dim lblCaption As New System.Windows.Forms.Label
        lblCaption.Text = strCaption
        lblCaption.Bounds = New System.Drawing.Rectangle(4, intTop + 4, 212, 16)
        pnlTab.Controls.Add(lblCaption)
        ctlField.Location = New System.Drawing.Point(4, lblCaption.Bottom)
        ctlField.Width = 212
        If TypeOf ctlField Is System.Windows.Forms.Label Then
            ctlField.Height = 18
        End If
        ctlField.TabIndex = pnlTab.Controls.Count
        pnlTab.Controls.Add(ctlField)
    End Sub

    ''' <summary>
    ''' Puts a hidden free-text box on the spot of its combo box; the swap routines in
    ''' SmartFieldForm2.KeysAndFreeText.vb show it in the combo box's place.
    ''' </summary>
    Private Sub AddFreeTextBox(ByVal pnlTab As System.Windows.Forms.Panel, ByVal txtFree As System.Windows.Forms.TextBox, ByVal cboOwner As System.Windows.Forms.ComboBox)
        txtFree.Bounds = cboOwner.Bounds
        txtFree.Visible = False
        txtFree.TabIndex = pnlTab.Controls.Count
        pnlTab.Controls.Add(txtFree)
    End Sub

#End Region

End Class
End Namespace

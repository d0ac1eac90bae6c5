Namespace EvraNo
Partial Class SampleEntryForm2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub _
InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me._mainMenu = New System.Windows.Forms.MainMenu
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem
        Me.FileMenuItem = New System.Windows.Forms.MenuItem
        Me.OpenMenuItem = New System.Windows.Forms.MenuItem
        Me.CloseMenuItem = New System.Windows.Forms.MenuItem
        Me.PrintMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.CmdGpsSettings = New System.Windows.Forms.MenuItem
        Me.CmdConverteerHuidigeGpsLocatie = New System.Windows.Forms.MenuItem
        Me.ExitMenuItem = New System.Windows.Forms.MenuItem
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.NameLabel = New System.Windows.Forms.Label
        Me.SubmitButton = New System.Windows.Forms.Button
        Me.EmailLabel = New System.Windows.Forms.Label
        Me.PhoneLabel = New System.Windows.Forms.Label
        Me.AddressLabel = New System.Windows.Forms.Label
        Me.CityLabel = New System.Windows.Forms.Label
        Me.EmailTextBox = New System.Windows.Forms.TextBox
        Me.ZipLabel = New System.Windows.Forms.Label
        Me.ZipTextBox = New System.Windows.Forms.TextBox
        Me.StateLabel = New System.Windows.Forms.Label
        Me.PhoneTextBox = New System.Windows.Forms.TextBox
        Me.CountryLabel = New System.Windows.Forms.Label
        Me.ClearButton = New System.Windows.Forms.Button
        Me.AgeLabel = New System.Windows.Forms.Label
        Me.GenderLabel = New System.Windows.Forms.Label
        Me.IncomeLabel = New System.Windows.Forms.Label
        Me.OccupationLabel = New System.Windows.Forms.Label
        Me.CountryComboBox = New System.Windows.Forms.ComboBox
        Me.CommentTextBox = New System.Windows.Forms.TextBox
        Me.CommentLabel = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.HintLabel = New System.Windows.Forms.Label
        Me.chkAsbestSuspected = New System.Windows.Forms.CheckBox
        Me.AgreeLabel = New System.Windows.Forms.Label
        Me.ReferralTextBox = New System.Windows.Forms.TextBox
        Me.NotesTextBox = New System.Windows.Forms.TextBox
        Me.ExtraTextBox = New System.Windows.Forms.TextBox
        Me.StatusLabel2 = New System.Windows.Forms.Label
        Me.TitleLabel2 = New System.Windows.Forms.Label
        Me.NameTextBox2 = New System.Windows.Forms.TextBox
        Me.CmdBarcodes = New System.Windows.Forms.Button
        Me.ErrorLabel = New System.Windows.Forms.Label
        Me.CountryComboBox2 = New System.Windows.Forms.ComboBox
        Me.PostalLabel = New System.Windows.Forms.Label
        Me.PhoneLabel2 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.StateComboBox = New System.Windows.Forms.ComboBox
        Me.CityComboBox = New System.Windows.Forms.ComboBox
        Me.RegionComboBox = New System.Windows.Forms.ComboBox
        Me.LanguageComboBox = New System.Windows.Forms.ComboBox
        Me.TimeZoneComboBox = New System.Windows.Forms.ComboBox
        Me.AddressTextBox = New System.Windows.Forms.TextBox
        Me.NotesLabel = New System.Windows.Forms.Label
        Me.ZipTextBox2 = New System.Windows.Forms.TextBox
        Me.FaxTextBox = New System.Windows.Forms.TextBox
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.SearchTextBox = New System.Windows.Forms.TextBox
        Me.MiddleNameTextBox = New System.Windows.Forms.TextBox
        Me.CancelButton = New System.Windows.Forms.Button
        Me.ResetButton = New System.Windows.Forms.Button
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox
        Me.CmdGPS = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.TxtLattitudeDec = New System.Windows.Forms.TextBox
        Me.TxtLattitude = New System.Windows.Forms.TextBox
        Me.PnlAchtergrond = New System.Windows.Forms.Panel
        Me.CmdLattitudeNS = New System.Windows.Forms.Button
        Me.CmdLongitudeEW = New System.Windows.Forms.Button
        Me.TxtLongitude = New System.Windows.Forms.TextBox
        Me.TxtLongitudeDec = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.LocalSip = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.PnlAchtergrond.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.SaveMenuItem)
        Me._mainMenu.MenuItems.Add(Me.FileMenuItem)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Text = "View"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.MenuItems.Add(Me.OpenMenuItem)
        Me.FileMenuItem.MenuItems.Add(Me.MenuItem3)
        Me.FileMenuItem.MenuItems.Add(Me.ExitMenuItem)
        Me.FileMenuItem.Text = "Attach"
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.MenuItems.Add(Me.CloseMenuItem)
        Me.OpenMenuItem.MenuItems.Add(Me.PrintMenuItem)
        Me.OpenMenuItem.Text = "Dashboard"
        '
        'CloseMenuItem
        '
        Me.CloseMenuItem.Text = "Expenses"
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Text = "View"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.CmdGpsSettings)
        Me.MenuItem3.MenuItems.Add(Me.CmdConverteerHuidigeGpsLocatie)
        Me.MenuItem3.Text = "Attach"
        '
        'CmdGpsSettings
        '
        Me.CmdGpsSettings.Text = "Update"
        '
        'CmdConverteerHuidigeGpsLocatie
        '
        Me.CmdConverteerHuidigeGpsLocatie.Text = "Dashboard"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.MenuItems.Add(Me.HelpMenuItem)
        Me.ExitMenuItem.Text = "Menu"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Text = "File"
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(161, 106)
        Me.TitleLabel.Name = "Label27"
        Me.TitleLabel.Size = New System.Drawing.Size(10, 20)
        Me.TitleLabel.Text = "+"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(166, 104)
        Me.NameTextBox.MaxLength = 2
        Me.NameTextBox.Multiline = True
        Me.NameTextBox.Name = "TextBox29"
        Me.NameTextBox.Size = New System.Drawing.Size(24, 21)
        Me.NameTextBox.TabIndex = 15
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(129, 155)
        Me.NameLabel.Name = "Label24"
        Me.NameLabel.Size = New System.Drawing.Size(25, 21)
        Me.NameLabel.Text = "Until"
        '
        'SubmitButton
        '
        Me.SubmitButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.SubmitButton.Location = New System.Drawing.Point(114, 174)
        Me.SubmitButton.Name = "Button4"
        Me.SubmitButton.Size = New System.Drawing.Size(52, 21)
        Me.SubmitButton.TabIndex = 26
        Me.SubmitButton.Text = "Calculate"
        '
        'EmailLabel
        '
        Me.EmailLabel.Location = New System.Drawing.Point(211, 175)
        Me.EmailLabel.Name = "Label23"
        Me.EmailLabel.Size = New System.Drawing.Size(29, 21)
        Me.EmailLabel.Text = "hours"
        '
        'PhoneLabel
        '
        Me.PhoneLabel.Location = New System.Drawing.Point(211, 155)
        Me.PhoneLabel.Name = "Label26"
        Me.PhoneLabel.Size = New System.Drawing.Size(29, 21)
        Me.PhoneLabel.Text = "Until"
        '
        'AddressLabel
        '
        Me.AddressLabel.Location = New System.Drawing.Point(211, 195)
        Me.AddressLabel.Name = "Label28"
        Me.AddressLabel.Size = New System.Drawing.Size(29, 21)
        Me.AddressLabel.Text = "Total"
        '
        'CityLabel
        '
        Me.CityLabel.Location = New System.Drawing.Point(189, 156)
        Me.CityLabel.Name = "Label25"
        Me.CityLabel.Size = New System.Drawing.Size(10, 20)
        Me.CityLabel.Text = ":"
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(194, 154)
        Me.EmailTextBox.MaxLength = 1
        Me.EmailTextBox.Multiline = True
        Me.EmailTextBox.Name = "TextBox34"
        Me.EmailTextBox.Size = New System.Drawing.Size(17, 21)
        Me.EmailTextBox.TabIndex = 22
        '
        'ZipLabel
        '
        Me.ZipLabel.Location = New System.Drawing.Point(189, 176)
        Me.ZipLabel.Name = "Label29"
        Me.ZipLabel.Size = New System.Drawing.Size(10, 20)
        Me.ZipLabel.Text = ":"
        '
        'ZipTextBox
        '
        Me.ZipTextBox.Location = New System.Drawing.Point(194, 174)
        Me.ZipTextBox.MaxLength = 1
        Me.ZipTextBox.Multiline = True
        Me.ZipTextBox.Name = "TextBox35"
        Me.ZipTextBox.Size = New System.Drawing.Size(17, 21)
        Me.ZipTextBox.TabIndex = 28
        '
        'StateLabel
        '
        Me.StateLabel.Location = New System.Drawing.Point(189, 196)
        Me.StateLabel.Name = "Label30"
        Me.StateLabel.Size = New System.Drawing.Size(10, 20)
        Me.StateLabel.Text = ":"
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Location = New System.Drawing.Point(194, 194)
        Me.PhoneTextBox.MaxLength = 1
        Me.PhoneTextBox.Multiline = True
        Me.PhoneTextBox.Name = "TextBox36"
        Me.PhoneTextBox.Size = New System.Drawing.Size(17, 21)
        Me.PhoneTextBox.TabIndex = 33
        '
        'CountryLabel
        '
        Me.CountryLabel.Location = New System.Drawing.Point(1, 175)
        Me.CountryLabel.Name = "Label31"
        Me.CountryLabel.Size = New System.Drawing.Size(25, 21)
        Me.CountryLabel.Text = "Year"
        '
        'ClearButton
        '
        Me.ClearButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ClearButton.Location = New System.Drawing.Point(0, 194)
        Me.ClearButton.Name = "Button5"
        Me.ClearButton.Size = New System.Drawing.Size(23, 21)
        Me.ClearButton.TabIndex = 29
        Me.ClearButton.Text = "Fix"
        '
        'AgeLabel
        '
        Me.AgeLabel.Location = New System.Drawing.Point(48, 156)
        Me.AgeLabel.Name = "Label33"
        Me.AgeLabel.Size = New System.Drawing.Size(10, 20)
        Me.AgeLabel.Text = ":"
        '
        'GenderLabel
        '
        Me.GenderLabel.Location = New System.Drawing.Point(109, 6)
        Me.GenderLabel.Name = "Label35"
        Me.GenderLabel.Size = New System.Drawing.Size(49, 21)
        Me.GenderLabel.Text = "Amount"
        '
        'IncomeLabel
        '
        Me.IncomeLabel.Location = New System.Drawing.Point(4, 26)
        Me.IncomeLabel.Name = "Label36"
        Me.IncomeLabel.Size = New System.Drawing.Size(89, 21)
        Me.IncomeLabel.Text = "Expense type"
        '
        'OccupationLabel
        '
        Me.OccupationLabel.Location = New System.Drawing.Point(4, 43)
        Me.OccupationLabel.Name = "Label37"
        Me.OccupationLabel.Size = New System.Drawing.Size(89, 21)
        Me.OccupationLabel.Text = "Description"
        '
        'CountryComboBox
        '
        Me.CountryComboBox.Location = New System.Drawing.Point(4, 104)
        Me.CountryComboBox.Name = "ComboBox12"
        Me.CountryComboBox.Size = New System.Drawing.Size(109, 22)
        Me.CountryComboBox.TabIndex = 12
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(132, 104)
        Me.CommentTextBox.MaxLength = 3
        Me.CommentTextBox.Multiline = True
        Me.CommentTextBox.Name = "TextBox37"
        Me.CommentTextBox.Size = New System.Drawing.Size(30, 21)
        Me.CommentTextBox.TabIndex = 14
        Me.CommentTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CommentLabel
        '
        Me.CommentLabel.Location = New System.Drawing.Point(191, 105)
        Me.CommentLabel.Name = "Label39"
        Me.CommentLabel.Size = New System.Drawing.Size(25, 22)
        Me.CommentLabel.Text = "Cost"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(1, 131)
        Me.StatusLabel.Name = "Label40"
        Me.StatusLabel.Size = New System.Drawing.Size(63, 21)
        Me.StatusLabel.Text = "Reimbursed"
        '
        'HintLabel
        '
        Me.HintLabel.Location = New System.Drawing.Point(141, 131)
        Me.HintLabel.Name = "Label41"
        Me.HintLabel.Size = New System.Drawing.Size(38, 21)
        Me.HintLabel.Text = "Total "
        '
        'chkAsbestSuspected
        '
        Me.chkAsbestSuspected.Location = New System.Drawing.Point(7, 244)
        Me.chkAsbestSuspected.Name = "CheckBox12"
        Me.chkAsbestSuspected.Size = New System.Drawing.Size(127, 20)
        Me.chkAsbestSuspected.TabIndex = 35
        Me.chkAsbestSuspected.Text = "Pocket Money "
        '
        'AgreeLabel
        '
        Me.AgreeLabel.Location = New System.Drawing.Point(1, 155)
        Me.AgreeLabel.Name = "Label42"
        Me.AgreeLabel.Size = New System.Drawing.Size(25, 21)
        Me.AgreeLabel.Text = "Day"
        '
        'ReferralTextBox
        '
        Me.ReferralTextBox.Location = New System.Drawing.Point(18, 154)
        Me.ReferralTextBox.MaxLength = 2
        Me.ReferralTextBox.Multiline = True
        Me.ReferralTextBox.Name = "TextBox38"
        Me.ReferralTextBox.Size = New System.Drawing.Size(30, 21)
        Me.ReferralTextBox.TabIndex = 19
        Me.ReferralTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Location = New System.Drawing.Point(160, 154)
        Me.NotesTextBox.MaxLength = 3
        Me.NotesTextBox.Multiline = True
        Me.NotesTextBox.Name = "TextBox39"
        Me.NotesTextBox.Size = New System.Drawing.Size(30, 21)
        Me.NotesTextBox.TabIndex = 21
        Me.NotesTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ExtraTextBox
        '
        Me.ExtraTextBox.Location = New System.Drawing.Point(160, 174)
        Me.ExtraTextBox.MaxLength = 3
        Me.ExtraTextBox.Multiline = True
        Me.ExtraTextBox.Name = "TextBox40"
        Me.ExtraTextBox.Size = New System.Drawing.Size(30, 21)
        Me.ExtraTextBox.TabIndex = 27
        Me.ExtraTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StatusLabel2
        '
        Me.StatusLabel2.Location = New System.Drawing.Point(69, 195)
        Me.StatusLabel2.Name = "Label43"
        Me.StatusLabel2.Size = New System.Drawing.Size(26, 21)
        Me.StatusLabel2.Text = "Code"
        '
        'TitleLabel2
        '
        Me.TitleLabel2.Location = New System.Drawing.Point(95, 195)
        Me.TitleLabel2.Name = "Label44"
        Me.TitleLabel2.Size = New System.Drawing.Size(66, 21)
        Me.TitleLabel2.Text = "Cost Center"
        '
        'NameTextBox2
        '
        Me.NameTextBox2.Location = New System.Drawing.Point(160, 194)
        Me.NameTextBox2.MaxLength = 4
        Me.NameTextBox2.Multiline = True
        Me.NameTextBox2.Name = "TextBox41"
        Me.NameTextBox2.Size = New System.Drawing.Size(51, 21)
        Me.NameTextBox2.TabIndex = 32
        Me.NameTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmdBarcodes
        '
        Me.CmdBarcodes.Location = New System.Drawing.Point(161, 245)
        Me.CmdBarcodes.Name = "Button6"
        Me.CmdBarcodes.Size = New System.Drawing.Size(76, 20)
        Me.CmdBarcodes.TabIndex = 36
        Me.CmdBarcodes.Text = "Calculate"
        '
        'ErrorLabel
        '
        Me.ErrorLabel.Location = New System.Drawing.Point(4, 222)
        Me.ErrorLabel.Name = "Label34"
        Me.ErrorLabel.Size = New System.Drawing.Size(77, 20)
        Me.ErrorLabel.Text = "P Center"
        '
        'CountryComboBox2
        '
        Me.CountryComboBox2.Location = New System.Drawing.Point(76, 219)
        Me.CountryComboBox2.Name = "ComboBox6"
        Me.CountryComboBox2.Size = New System.Drawing.Size(161, 22)
        Me.CountryComboBox2.TabIndex = 34
        '
        'PostalLabel
        '
        Me.PostalLabel.Location = New System.Drawing.Point(4, 104)
        Me.PostalLabel.Name = "Label45"
        Me.PostalLabel.Size = New System.Drawing.Size(109, 22)
        Me.PostalLabel.Text = "Expense Type"
        '
        'PhoneLabel2
        '
        Me.PhoneLabel2.Location = New System.Drawing.Point(3, 5)
        Me.PhoneLabel2.Name = "Label46"
        Me.PhoneLabel2.Size = New System.Drawing.Size(61, 21)
        Me.PhoneLabel2.Text = "Currency"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(148, 5)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "TextBox42"
        Me.txtName.Size = New System.Drawing.Size(91, 21)
        Me.txtName.TabIndex = 2
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.AcceptsTab = True
        Me.txtDescription.Location = New System.Drawing.Point(84, 43)
        Me.txtDescription.MaxLength = 250
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "TextBox43"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(155, 38)
        Me.txtDescription.TabIndex = 4
        '
        'StateComboBox
        '
        Me.StateComboBox.Location = New System.Drawing.Point(84, 24)
        Me.StateComboBox.Name = "ComboBox13"
        Me.StateComboBox.Size = New System.Drawing.Size(155, 22)
        Me.StateComboBox.TabIndex = 3
        '
        'CityComboBox
        '
        Me.CityComboBox.Location = New System.Drawing.Point(61, 5)
        Me.CityComboBox.Name = "ComboBox14"
        Me.CityComboBox.Size = New System.Drawing.Size(45, 22)
        Me.CityComboBox.TabIndex = 1
        '
        'RegionComboBox
        '
        Me.RegionComboBox.Location = New System.Drawing.Point(61, 129)
        Me.RegionComboBox.Name = "ComboBox15"
        Me.RegionComboBox.Size = New System.Drawing.Size(45, 22)
        Me.RegionComboBox.TabIndex = 16
        '
        'LanguageComboBox
        '
        Me.LanguageComboBox.Location = New System.Drawing.Point(105, 129)
        Me.LanguageComboBox.Name = "ComboBox16"
        Me.LanguageComboBox.Size = New System.Drawing.Size(35, 22)
        Me.LanguageComboBox.TabIndex = 17
        '
        'TimeZoneComboBox
        '
        Me.TimeZoneComboBox.Location = New System.Drawing.Point(176, 129)
        Me.TimeZoneComboBox.Name = "ComboBox5"
        Me.TimeZoneComboBox.Size = New System.Drawing.Size(62, 22)
        Me.TimeZoneComboBox.TabIndex = 18
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(53, 154)
        Me.AddressTextBox.MaxLength = 1
        Me.AddressTextBox.Multiline = True
        Me.AddressTextBox.Name = "TextBox44"
        Me.AddressTextBox.Size = New System.Drawing.Size(17, 21)
        Me.AddressTextBox.TabIndex = 20
        '
        'NotesLabel
        '
        Me.NotesLabel.Location = New System.Drawing.Point(48, 176)
        Me.NotesLabel.Name = "Label47"
        Me.NotesLabel.Size = New System.Drawing.Size(10, 20)
        Me.NotesLabel.Text = ":"
        '
        'ZipTextBox2
        '
        Me.ZipTextBox2.Location = New System.Drawing.Point(53, 174)
        Me.ZipTextBox2.MaxLength = 1
        Me.ZipTextBox2.Multiline = True
        Me.ZipTextBox2.Name = "TextBox45"
        Me.ZipTextBox2.Size = New System.Drawing.Size(17, 21)
        Me.ZipTextBox2.TabIndex = 24
        '
        'FaxTextBox
        '
        Me.FaxTextBox.Location = New System.Drawing.Point(18, 174)
        Me.FaxTextBox.MaxLength = 6
        Me.FaxTextBox.Multiline = True
        Me.FaxTextBox.Name = "TextBox46"
        Me.FaxTextBox.Size = New System.Drawing.Size(53, 21)
        Me.FaxTextBox.TabIndex = 23
        Me.FaxTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(48, 196)
        Me.DescriptionLabel.Name = "Label48"
        Me.DescriptionLabel.Size = New System.Drawing.Size(10, 20)
        Me.DescriptionLabel.Text = ":"
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Location = New System.Drawing.Point(53, 194)
        Me.SearchTextBox.MaxLength = 1
        Me.SearchTextBox.Multiline = True
        Me.SearchTextBox.Name = "TextBox47"
        Me.SearchTextBox.Size = New System.Drawing.Size(17, 21)
        Me.SearchTextBox.TabIndex = 31
        '
        'MiddleNameTextBox
        '
        Me.MiddleNameTextBox.Location = New System.Drawing.Point(18, 194)
        Me.MiddleNameTextBox.MaxLength = 3
        Me.MiddleNameTextBox.Multiline = True
        Me.MiddleNameTextBox.Name = "TextBox48"
        Me.MiddleNameTextBox.Size = New System.Drawing.Size(30, 21)
        Me.MiddleNameTextBox.TabIndex = 30
        Me.MiddleNameTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MiddleNameTextBox.WordWrap = False
        '
        'CancelButton
        '
        Me.CancelButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CancelButton.Location = New System.Drawing.Point(119, 104)
        Me.CancelButton.Name = "Button7"
        Me.CancelButton.Size = New System.Drawing.Size(15, 21)
        Me.CancelButton.TabIndex = 13
        Me.CancelButton.Text = "f"
        '
        'ResetButton
        '
        Me.ResetButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ResetButton.Location = New System.Drawing.Point(69, 174)
        Me.ResetButton.Name = "Button8"
        Me.ResetButton.Size = New System.Drawing.Size(44, 21)
        Me.ResetButton.TabIndex = 25
        Me.ResetButton.Text = "Fix Year"
        '
        'ReferenceTextBox
        '
        Me.ReferenceTextBox.Location = New System.Drawing.Point(84, 24)
        Me.ReferenceTextBox.MaxLength = 100
        Me.ReferenceTextBox.Name = "TextBox49"
        Me.ReferenceTextBox.Size = New System.Drawing.Size(155, 21)
        Me.ReferenceTextBox.TabIndex = 50
        '
        'CmdGPS
        '
        Me.CmdGPS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CmdGPS.Location = New System.Drawing.Point(2, 80)
        Me.CmdGPS.Name = "Button9"
        Me.CmdGPS.Size = New System.Drawing.Size(30, 21)
        Me.CmdGPS.TabIndex = 5
        Me.CmdGPS.Text = "You"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(82, 82)
        Me.Label21.Name = "Label49"
        Me.Label21.Size = New System.Drawing.Size(10, 20)
        Me.Label21.Text = ":"
        '
        'TxtLattitudeDec
        '
        Me.TxtLattitudeDec.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtLattitudeDec.Location = New System.Drawing.Point(87, 80)
        Me.TxtLattitudeDec.MaxLength = 6
        Me.TxtLattitudeDec.Multiline = True
        Me.TxtLattitudeDec.Name = "TextBox50"
        Me.TxtLattitudeDec.Size = New System.Drawing.Size(42, 21)
        Me.TxtLattitudeDec.TabIndex = 8
        '
        'TxtLattitude
        '
        Me.TxtLattitude.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtLattitude.Location = New System.Drawing.Point(52, 80)
        Me.TxtLattitude.MaxLength = 2
        Me.TxtLattitude.Multiline = True
        Me.TxtLattitude.Name = "TextBox51"
        Me.TxtLattitude.Size = New System.Drawing.Size(30, 21)
        Me.TxtLattitude.TabIndex = 7
        Me.TxtLattitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PnlAchtergrond
        '
        Me.PnlAchtergrond.Controls.Add(Me.CmdLattitudeNS)
        Me.PnlAchtergrond.Controls.Add(Me.CmdLongitudeEW)
        Me.PnlAchtergrond.Controls.Add(Me.TxtLongitude)
        Me.PnlAchtergrond.Controls.Add(Me.TxtLongitudeDec)
        Me.PnlAchtergrond.Controls.Add(Me.Label20)
        Me.PnlAchtergrond.Controls.Add(Me.TxtLattitude)
        Me.PnlAchtergrond.Controls.Add(Me.TxtLattitudeDec)
        Me.PnlAchtergrond.Controls.Add(Me.Label21)
        Me.PnlAchtergrond.Controls.Add(Me.CmdGPS)
        Me.PnlAchtergrond.Controls.Add(Me.ReferenceTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.ResetButton)
        Me.PnlAchtergrond.Controls.Add(Me.CancelButton)
        Me.PnlAchtergrond.Controls.Add(Me.MiddleNameTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.SearchTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.DescriptionLabel)
        Me.PnlAchtergrond.Controls.Add(Me.FaxTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.ZipTextBox2)
        Me.PnlAchtergrond.Controls.Add(Me.NotesLabel)
        Me.PnlAchtergrond.Controls.Add(Me.AddressTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.TimeZoneComboBox)
        Me.PnlAchtergrond.Controls.Add(Me.LanguageComboBox)
        Me.PnlAchtergrond.Controls.Add(Me.RegionComboBox)
        Me.PnlAchtergrond.Controls.Add(Me.CityComboBox)
        Me.PnlAchtergrond.Controls.Add(Me.StateComboBox)
        Me.PnlAchtergrond.Controls.Add(Me.txtDescription)
        Me.PnlAchtergrond.Controls.Add(Me.txtName)
        Me.PnlAchtergrond.Controls.Add(Me.PhoneLabel2)
        Me.PnlAchtergrond.Controls.Add(Me.PostalLabel)
        Me.PnlAchtergrond.Controls.Add(Me.CountryComboBox2)
        Me.PnlAchtergrond.Controls.Add(Me.ErrorLabel)
        Me.PnlAchtergrond.Controls.Add(Me.CmdBarcodes)
        Me.PnlAchtergrond.Controls.Add(Me.NameTextBox2)
        Me.PnlAchtergrond.Controls.Add(Me.TitleLabel2)
        Me.PnlAchtergrond.Controls.Add(Me.StatusLabel2)
        Me.PnlAchtergrond.Controls.Add(Me.ExtraTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.NotesTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.ReferralTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.AgreeLabel)
        Me.PnlAchtergrond.Controls.Add(Me.chkAsbestSuspected)
        Me.PnlAchtergrond.Controls.Add(Me.HintLabel)
        Me.PnlAchtergrond.Controls.Add(Me.StatusLabel)
        Me.PnlAchtergrond.Controls.Add(Me.CommentLabel)
        Me.PnlAchtergrond.Controls.Add(Me.CommentTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.CountryComboBox)
        Me.PnlAchtergrond.Controls.Add(Me.OccupationLabel)
        Me.PnlAchtergrond.Controls.Add(Me.IncomeLabel)
        Me.PnlAchtergrond.Controls.Add(Me.GenderLabel)
        Me.PnlAchtergrond.Controls.Add(Me.AgeLabel)
        Me.PnlAchtergrond.Controls.Add(Me.ClearButton)
        Me.PnlAchtergrond.Controls.Add(Me.CountryLabel)
        Me.PnlAchtergrond.Controls.Add(Me.PhoneTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.StateLabel)
        Me.PnlAchtergrond.Controls.Add(Me.ZipTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.ZipLabel)
        Me.PnlAchtergrond.Controls.Add(Me.EmailTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.CityLabel)
        Me.PnlAchtergrond.Controls.Add(Me.AddressLabel)
        Me.PnlAchtergrond.Controls.Add(Me.PhoneLabel)
        Me.PnlAchtergrond.Controls.Add(Me.EmailLabel)
        Me.PnlAchtergrond.Controls.Add(Me.SubmitButton)
        Me.PnlAchtergrond.Controls.Add(Me.NameLabel)
        Me.PnlAchtergrond.Controls.Add(Me.NameTextBox)
        Me.PnlAchtergrond.Controls.Add(Me.TitleLabel)
        Me.PnlAchtergrond.Controls.Add(Me.Label2)
        Me.PnlAchtergrond.Controls.Add(Me.Label22)
        Me.PnlAchtergrond.Location = New System.Drawing.Point(0, 0)
        Me.PnlAchtergrond.Name = "Panel1"
        Me.PnlAchtergrond.Size = New System.Drawing.Size(240, 268)
        '
        'CmdLattitudeNS
        '
        Me.CmdLattitudeNS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CmdLattitudeNS.Location = New System.Drawing.Point(35, 80)
        Me.CmdLattitudeNS.Name = "Button20"
        Me.CmdLattitudeNS.Size = New System.Drawing.Size(18, 21)
        Me.CmdLattitudeNS.TabIndex = 6
        Me.CmdLattitudeNS.Text = "Me"
        '
        'CmdLongitudeEW
        '
        Me.CmdLongitudeEW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CmdLongitudeEW.Location = New System.Drawing.Point(137, 80)
        Me.CmdLongitudeEW.Name = "Button1"
        Me.CmdLongitudeEW.Size = New System.Drawing.Size(18, 21)
        Me.CmdLongitudeEW.TabIndex = 9
        Me.CmdLongitudeEW.Text = "+/-"
        '
        'TxtLongitude
        '
        Me.TxtLongitude.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtLongitude.Location = New System.Drawing.Point(153, 80)
        Me.TxtLongitude.MaxLength = 3
        Me.TxtLongitude.Multiline = True
        Me.TxtLongitude.Name = "TextBox52"
        Me.TxtLongitude.Size = New System.Drawing.Size(30, 21)
        Me.TxtLongitude.TabIndex = 10
        Me.TxtLongitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtLongitudeDec
        '
        Me.TxtLongitudeDec.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtLongitudeDec.Location = New System.Drawing.Point(188, 80)
        Me.TxtLongitudeDec.MaxLength = 6
        Me.TxtLongitudeDec.Multiline = True
        Me.TxtLongitudeDec.Name = "TextBox53"
        Me.TxtLongitudeDec.Size = New System.Drawing.Size(42, 21)
        Me.TxtLongitudeDec.TabIndex = 11
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(183, 82)
        Me.Label20.Name = "Label50"
        Me.Label20.Size = New System.Drawing.Size(10, 20)
        Me.Label20.Text = "-"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(128, 81)
        Me.Label2.Name = "Label51"
        Me.Label2.Size = New System.Drawing.Size(10, 21)
        Me.Label2.Text = "+"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(229, 82)
        Me.Label22.Name = "Label52"
        Me.Label22.Size = New System.Drawing.Size(10, 21)
        Me.Label22.Text = "="
        '
        'SampleEntryForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.PnlAchtergrond)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "frm4"
        Me.Text = "Reimbursement"
        Me.PnlAchtergrond.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private _components As System.ComponentModel.IContainer
    Private _mainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CloseMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PrintMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents CmdGpsSettings As System.Windows.Forms.MenuItem
    Friend WithEvents CmdConverteerHuidigeGpsLocatie As System.Windows.Forms.MenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents AddressLabel As System.Windows.Forms.Label
    Friend WithEvents CityLabel As System.Windows.Forms.Label
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ZipLabel As System.Windows.Forms.Label
    Friend WithEvents ZipTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CountryLabel As System.Windows.Forms.Label
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents AgeLabel As System.Windows.Forms.Label
    Friend WithEvents GenderLabel As System.Windows.Forms.Label
    Friend WithEvents IncomeLabel As System.Windows.Forms.Label
    Friend WithEvents OccupationLabel As System.Windows.Forms.Label
    Friend WithEvents CountryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CommentLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents chkAsbestSuspected As System.Windows.Forms.CheckBox
    Friend WithEvents AgreeLabel As System.Windows.Forms.Label
    Friend WithEvents ReferralTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NotesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExtraTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel2 As System.Windows.Forms.Label
    Friend WithEvents TitleLabel2 As System.Windows.Forms.Label
    Friend WithEvents NameTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CmdBarcodes As System.Windows.Forms.Button
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents CountryComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents PostalLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneLabel2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents StateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RegionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TimeZoneComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents ZipTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents FaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MiddleNameTextBox As System.Windows.Forms.TextBox
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents ReferenceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CmdGPS As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtLattitudeDec As System.Windows.Forms.TextBox
    Friend WithEvents TxtLattitude As System.Windows.Forms.TextBox
    Friend WithEvents PnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents CmdLattitudeNS As System.Windows.Forms.Button
    Friend WithEvents CmdLongitudeEW As System.Windows.Forms.Button
    Friend WithEvents TxtLongitude As System.Windows.Forms.TextBox
    Friend WithEvents TxtLongitudeDec As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents LocalSip As Microsoft.WindowsCE.Forms.InputPanel

End Class
End Namespace

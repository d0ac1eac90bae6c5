Namespace EvraNo
    Partial Class CalibrationForm
        Inherits System.Windows.Forms.Form

        Private _components As System.ComponentModel.IContainer
        Private _mainMenu As System.Windows.Forms.MainMenu
        Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
        Friend WithEvents OpenMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents CopyLocationItem As System.Windows.Forms.MenuItem
        Friend WithEvents DeleteLocationItem As System.Windows.Forms.MenuItem
        Friend WithEvents LinkLocationItem As System.Windows.Forms.MenuItem
        Friend WithEvents GpsSettingsItem As System.Windows.Forms.MenuItem
        Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents ClearMenuItem As System.Windows.Forms.MenuItem
        Friend LongitudeLabel As System.Windows.Forms.Label
        Friend WithEvents PointNameTextBox As System.Windows.Forms.TextBox
        Friend WithEvents PointIdComboBox As System.Windows.Forms.ComboBox
        Friend WithEvents RequiredLabel As System.Windows.Forms.Label
        Friend WithEvents ErrorLabel As System.Windows.Forms.Label
        Friend WithEvents ConfirmButton As System.Windows.Forms.Button
        Friend WithEvents RateTextBox As System.Windows.Forms.TextBox
        Friend WithEvents QuantityTextBox As System.Windows.Forms.TextBox
        Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
        Friend WithEvents LatitudeNsButton As System.Windows.Forms.Button
        Friend WithEvents LongitudeEwButton As System.Windows.Forms.Button
        Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
        Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
        Friend WithEvents CaptionLabel As System.Windows.Forms.Label
        Friend WithEvents NotesTextBox As System.Windows.Forms.TextBox
        Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
        Friend WithEvents UnitLabel As System.Windows.Forms.Label
        Friend WithEvents DateLabel As System.Windows.Forms.Label
        Friend WithEvents TotalLabel As System.Windows.Forms.Label
        Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
        Friend WithEvents PriceLabel As System.Windows.Forms.Label
        Friend WithEvents TaxLabel As System.Windows.Forms.Label
        Friend WithEvents DiscountLabel As System.Windows.Forms.Label
        Friend WithEvents ReferenceLabel As System.Windows.Forms.Label
        Friend WithEvents TitleLabel As System.Windows.Forms.Label
        Friend WithEvents HintLabel As System.Windows.Forms.Label

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer. 
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me._components = New System.ComponentModel.Container
            Me._mainMenu = New System.Windows.Forms.MainMenu
            Me.OpenMenuItem = New System.Windows.Forms.MenuItem
            Me.SaveMenuItem = New System.Windows.Forms.MenuItem
            Me.MenuItem1 = New System.Windows.Forms.MenuItem
            Me.CopyLocationItem = New System.Windows.Forms.MenuItem
            Me.DeleteLocationItem = New System.Windows.Forms.MenuItem
            Me.LinkLocationItem = New System.Windows.Forms.MenuItem
            Me.MenuItem2 = New System.Windows.Forms.MenuItem
            Me.GpsSettingsItem = New System.Windows.Forms.MenuItem
            Me.ExitMenuItem = New System.Windows.Forms.MenuItem
            Me.ClearMenuItem = New System.Windows.Forms.MenuItem
            Me.BackgroundPanel = New System.Windows.Forms.Panel
            Me.LatitudeBox = New System.Windows.Forms.TextBox
            Me.LongitudeBox = New System.Windows.Forms.TextBox
            Me.LongitudeLabel = New System.Windows.Forms.Label
            Me.PointNameTextBox = New System.Windows.Forms.TextBox
            Me.PointIdComboBox = New System.Windows.Forms.ComboBox
            Me.RequiredLabel = New System.Windows.Forms.Label
            Me.ErrorLabel = New System.Windows.Forms.Label
            Me.ConfirmButton = New System.Windows.Forms.Button
            Me.RateTextBox = New System.Windows.Forms.TextBox
            Me.QuantityTextBox = New System.Windows.Forms.TextBox
            Me.DescriptionTextBox = New System.Windows.Forms.TextBox
            Me.LatitudeNsButton = New System.Windows.Forms.Button
            Me.LongitudeEwButton = New System.Windows.Forms.Button
            Me.CodeTextBox = New System.Windows.Forms.TextBox
            Me.AmountTextBox = New System.Windows.Forms.TextBox
            Me.CaptionLabel = New System.Windows.Forms.Label
            Me.NotesTextBox = New System.Windows.Forms.TextBox
            Me.SearchTextBox = New System.Windows.Forms.TextBox
            Me.UnitLabel = New System.Windows.Forms.Label
            Me.DateLabel = New System.Windows.Forms.Label
            Me.TotalLabel = New System.Windows.Forms.Label
            Me.SubtitleLabel = New System.Windows.Forms.Label
            Me.PriceLabel = New System.Windows.Forms.Label
            Me.TaxLabel = New System.Windows.Forms.Label
            Me.DiscountLabel = New System.Windows.Forms.Label
            Me.ReferenceLabel = New System.Windows.Forms.Label
            Me.TitleLabel = New System.Windows.Forms.Label
            Me.LatitudeLabel = New System.Windows.Forms.Label
            Me.HintLabel = New System.Windows.Forms.Label
            Me.LocalSip = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
            Me.BackgroundPanel.SuspendLayout()
            Me.SuspendLayout()
            '
            '_mainMenu
            '
            Me._mainMenu.MenuItems.Add(Me.OpenMenuItem)
            Me._mainMenu.MenuItems.Add(Me.SaveMenuItem)
            '
            'OpenMenuItem
            '
            Me.OpenMenuItem.Text = "Afslu&iten"
            '
            'SaveMenuItem
            '
            Me.SaveMenuItem.MenuItems.Add(Me.MenuItem1)
            Me.SaveMenuItem.MenuItems.Add(Me.MenuItem2)
            Me.SaveMenuItem.MenuItems.Add(Me.ExitMenuItem)
            Me.SaveMenuItem.Text = "&Bestand"
            '
            'MenuItem1
            '
            Me.MenuItem1.MenuItems.Add(Me.CopyLocationItem)
            Me.MenuItem1.MenuItems.Add(Me.DeleteLocationItem)
            Me.MenuItem1.MenuItems.Add(Me.LinkLocationItem)
            Me.MenuItem1.Text = "Zoek &Locatie"
            '
            'CopyLocationItem
            '
            Me.CopyLocationItem.Text = "Vorige locatie"
            '
            'DeleteLocationItem
            '
            Me.DeleteLocationItem.Text = "Volgende locatie"
            '
            'LinkLocationItem
            '
            Me.LinkLocationItem.Text = "Zoek locatie"
            '
            'MenuItem2
            '
            Me.MenuItem2.MenuItems.Add(Me.GpsSettingsItem)
            Me.MenuItem2.Text = "Lijst locaties"
            '
            'GpsSettingsItem
            '
            Me.GpsSettingsItem.Text = "Gegevens &opslaan"
            '
            'ExitMenuItem
            '
            Me.ExitMenuItem.MenuItems.Add(Me.ClearMenuItem)
            Me.ExitMenuItem.Text = "Opties"
            '
            'ClearMenuItem
            '
            Me.ClearMenuItem.Text = "Tuinafval"
            '
            'BackgroundPanel
            '
            Me.BackgroundPanel.Controls.Add(Me.LatitudeBox)
            Me.BackgroundPanel.Controls.Add(Me.LongitudeBox)
            Me.BackgroundPanel.Controls.Add(Me.LongitudeLabel)
            Me.BackgroundPanel.Controls.Add(Me.PointNameTextBox)
            Me.BackgroundPanel.Controls.Add(Me.PointIdComboBox)
            Me.BackgroundPanel.Controls.Add(Me.RequiredLabel)
            Me.BackgroundPanel.Controls.Add(Me.ErrorLabel)
            Me.BackgroundPanel.Controls.Add(Me.ConfirmButton)
            Me.BackgroundPanel.Controls.Add(Me.RateTextBox)
            Me.BackgroundPanel.Controls.Add(Me.QuantityTextBox)
            Me.BackgroundPanel.Controls.Add(Me.DescriptionTextBox)
            Me.BackgroundPanel.Controls.Add(Me.LatitudeNsButton)
            Me.BackgroundPanel.Controls.Add(Me.LongitudeEwButton)
            Me.BackgroundPanel.Controls.Add(Me.CodeTextBox)
            Me.BackgroundPanel.Controls.Add(Me.AmountTextBox)
            Me.BackgroundPanel.Controls.Add(Me.CaptionLabel)
            Me.BackgroundPanel.Controls.Add(Me.NotesTextBox)
            Me.BackgroundPanel.Controls.Add(Me.SearchTextBox)
            Me.BackgroundPanel.Controls.Add(Me.UnitLabel)
            Me.BackgroundPanel.Controls.Add(Me.DateLabel)
            Me.BackgroundPanel.Controls.Add(Me.TotalLabel)
            Me.BackgroundPanel.Controls.Add(Me.SubtitleLabel)
            Me.BackgroundPanel.Controls.Add(Me.PriceLabel)
            Me.BackgroundPanel.Controls.Add(Me.TaxLabel)
            Me.BackgroundPanel.Controls.Add(Me.DiscountLabel)
            Me.BackgroundPanel.Controls.Add(Me.ReferenceLabel)
            Me.BackgroundPanel.Controls.Add(Me.TitleLabel)
            Me.BackgroundPanel.Controls.Add(Me.LatitudeLabel)
            Me.BackgroundPanel.Controls.Add(Me.HintLabel)
            Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
            Me.BackgroundPanel.Name = "pnlAchtergrond"
            Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
            '
            'LatitudeBox
            '
            Me.LatitudeBox.Location = New System.Drawing.Point(179, 77)
            Me.LatitudeBox.MaxLength = 5
            Me.LatitudeBox.Multiline = True
            Me.LatitudeBox.Name = "txtDatum"
            Me.LatitudeBox.Size = New System.Drawing.Size(20, 21)
            Me.LatitudeBox.TabIndex = 8
            Me.LatitudeBox.Visible = False
            '
            'LongitudeBox
            '
            Me.LongitudeBox.Location = New System.Drawing.Point(179, 97)
            Me.LongitudeBox.MaxLength = 5
            Me.LongitudeBox.Multiline = True
            Me.LongitudeBox.Name = Resources.StringDecoder.GetString(1261223612)
            Me.LongitudeBox.Size = New System.Drawing.Size(20, 21)
            Me.LongitudeBox.TabIndex = 13
            Me.LongitudeBox.Visible = False
            '
            'LongitudeLabel
            '
            Me.LongitudeLabel.Location = New System.Drawing.Point(3, 99)
            Me.LongitudeLabel.Name = [Shared].StringDecoder2.DecodeString(490695508)
            Me.LongitudeLabel.Size = New System.Drawing.Size(76, 21)
            Me.LongitudeLabel.Text = Resources.StringDecoder3.GetString(1261223569)
            '
            'PointNameTextBox
            '
            Me.PointNameTextBox.Location = New System.Drawing.Point(146, 4)
            Me.PointNameTextBox.MaxLength = 100
            Me.PointNameTextBox.Name = Resources.CharTable.Decrypt(1261223406)
            Me.PointNameTextBox.Size = New System.Drawing.Size(82, 21)
            Me.PointNameTextBox.TabIndex = 2
            '
            'PointIdComboBox
            '
            Me.PointIdComboBox.Location = New System.Drawing.Point(49, 4)
            Me.PointIdComboBox.Name = "txtKlantenNummer"
            Me.PointIdComboBox.Size = New System.Drawing.Size(52, 22)
            Me.PointIdComboBox.TabIndex = 1
            '
            'RequiredLabel
            '
            Me.RequiredLabel.Location = New System.Drawing.Point(106, 6)
            Me.RequiredLabel.Name = Resources.StringDecoder3.GetString(1261223420)
            Me.RequiredLabel.Size = New System.Drawing.Size(49, 21)
            Me.RequiredLabel.Text = Resources.CharTable.Decrypt(1261223173)
            '
            'ErrorLabel
            '
            Me.ErrorLabel.Location = New System.Drawing.Point(3, 7)
            Me.ErrorLabel.Name = Resources.CharTable.Decrypt(1261223085)
            Me.ErrorLabel.Size = New System.Drawing.Size(46, 21)
            Me.ErrorLabel.Text = [Shared].StringDecoder3.DecodeString(490695538)
            '
            'ConfirmButton
            '
            Me.ConfirmButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
            Me.ConfirmButton.Location = New System.Drawing.Point(84, 57)
            Me.ConfirmButton.Name = "cmdNieuweLocatie"
            Me.ConfirmButton.Size = New System.Drawing.Size(144, 16)
            Me.ConfirmButton.TabIndex = 3
            Me.ConfirmButton.Text = "Nieuwe locatie"
            '
            'RateTextBox
            '
            Me.RateTextBox.Location = New System.Drawing.Point(158, 77)
            Me.RateTextBox.MaxLength = 5
            Me.RateTextBox.Multiline = True
            Me.RateTextBox.Name = "txtHuisNummerToevoeging"
            Me.RateTextBox.Size = New System.Drawing.Size(20, 21)
            Me.RateTextBox.TabIndex = 7
            Me.RateTextBox.Visible = False
            '
            'QuantityTextBox
            '
            Me.QuantityTextBox.Location = New System.Drawing.Point(158, 97)
            Me.QuantityTextBox.MaxLength = 5
            Me.QuantityTextBox.Multiline = True
            Me.QuantityTextBox.Name = "txtHuisNummer"
            Me.QuantityTextBox.Size = New System.Drawing.Size(20, 21)
            Me.QuantityTextBox.TabIndex = 12
            Me.QuantityTextBox.Visible = False
            '
            'DescriptionTextBox
            '
            Me.DescriptionTextBox.Location = New System.Drawing.Point(5, 146)
            Me.DescriptionTextBox.MaxLength = 512
            Me.DescriptionTextBox.Multiline = True
            Me.DescriptionTextBox.Name = "txtOpmerkingen"
            Me.DescriptionTextBox.Size = New System.Drawing.Size(223, 116)
            Me.DescriptionTextBox.TabIndex = 14
            '
            'LatitudeNsButton
            '
            Me.LatitudeNsButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
            Me.LatitudeNsButton.Location = New System.Drawing.Point(85, 77)
            Me.LatitudeNsButton.Name = "cmdZoekPostCode"
            Me.LatitudeNsButton.Size = New System.Drawing.Size(18, 21)
            Me.LatitudeNsButton.TabIndex = 4
            Me.LatitudeNsButton.Text = "&>"
            '
            'LongitudeEwButton
            '
            Me.LongitudeEwButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
            Me.LongitudeEwButton.Location = New System.Drawing.Point(85, 97)
            Me.LongitudeEwButton.Name = "btnLijst"
            Me.LongitudeEwButton.Size = New System.Drawing.Size(18, 21)
            Me.LongitudeEwButton.TabIndex = 9
            Me.LongitudeEwButton.Text = "..."
            '
            'CodeTextBox
            '
            Me.CodeTextBox.Location = New System.Drawing.Point(102, 97)
            Me.CodeTextBox.MaxLength = 3
            Me.CodeTextBox.Multiline = True
            Me.CodeTextBox.Name = "Txt_Cluster"
            Me.CodeTextBox.Size = New System.Drawing.Size(30, 21)
            Me.CodeTextBox.TabIndex = 10
            Me.CodeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.CodeTextBox.Visible = False
            '
            'AmountTextBox
            '
            Me.AmountTextBox.Location = New System.Drawing.Point(137, 97)
            Me.AmountTextBox.MaxLength = 5
            Me.AmountTextBox.Multiline = True
            Me.AmountTextBox.Name = "Txt_Volgnummer"
            Me.AmountTextBox.Size = New System.Drawing.Size(20, 21)
            Me.AmountTextBox.TabIndex = 11
            Me.AmountTextBox.Visible = False
            '
            'CaptionLabel
            '
            Me.CaptionLabel.Location = New System.Drawing.Point(132, 99)
            Me.CaptionLabel.Name = "lblVolgnummer"
            Me.CaptionLabel.Size = New System.Drawing.Size(10, 20)
            Me.CaptionLabel.Text = "-"
            Me.CaptionLabel.Visible = False
            '
            'NotesTextBox
            '
            Me.NotesTextBox.Location = New System.Drawing.Point(102, 77)
            Me.NotesTextBox.MaxLength = 10
            Me.NotesTextBox.Multiline = True
            Me.NotesTextBox.Name = "txtPostCode"
            Me.NotesTextBox.Size = New System.Drawing.Size(30, 21)
            Me.NotesTextBox.TabIndex = 5
            Me.NotesTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.NotesTextBox.Visible = False
            '
            'SearchTextBox
            '
            Me.SearchTextBox.Location = New System.Drawing.Point(137, 77)
            Me.SearchTextBox.MaxLength = 5
            Me.SearchTextBox.Multiline = True
            Me.SearchTextBox.Name = Resources.StringDecoder3.GetString(1261223571)
            Me.SearchTextBox.Size = New System.Drawing.Size(20, 21)
            Me.SearchTextBox.TabIndex = 6
            Me.SearchTextBox.Visible = False
            '
            'UnitLabel
            '
            Me.UnitLabel.Location = New System.Drawing.Point(132, 79)
            Me.UnitLabel.Name = "lblFrequentie"
            Me.UnitLabel.Size = New System.Drawing.Size(10, 20)
            Me.UnitLabel.Text = "-"
            Me.UnitLabel.Visible = False
            '
            'DateLabel
            '
            Me.DateLabel.Location = New System.Drawing.Point(204, 78)
            Me.DateLabel.Name = "lblStartDatFactuur"
            Me.DateLabel.Size = New System.Drawing.Size(10, 21)
            Me.DateLabel.Text = "."
            Me.DateLabel.Visible = False
            '
            'TotalLabel
            '
            Me.TotalLabel.Location = New System.Drawing.Point(204, 98)
            Me.TotalLabel.Name = "lblVolume"
            Me.TotalLabel.Size = New System.Drawing.Size(8, 21)
            Me.TotalLabel.Text = "*"
            Me.TotalLabel.Visible = False
            '
            'SubtitleLabel
            '
            Me.SubtitleLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
            Me.SubtitleLabel.Location = New System.Drawing.Point(3, 25)
            Me.SubtitleLabel.Name = "lblOpmerkingen"
            Me.SubtitleLabel.Size = New System.Drawing.Size(215, 30)
            Me.SubtitleLabel.Text = "Opmerkingen"
            '
            'PriceLabel
            '
            Me.PriceLabel.Location = New System.Drawing.Point(219, 79)
            Me.PriceLabel.Name = "lblCategorie"
            Me.PriceLabel.Size = New System.Drawing.Size(18, 21)
            Me.PriceLabel.Text = "..."
            Me.PriceLabel.Visible = False
            '
            'TaxLabel
            '
            Me.TaxLabel.Location = New System.Drawing.Point(213, 79)
            Me.TaxLabel.Name = "lblDatum"
            Me.TaxLabel.Size = New System.Drawing.Size(18, 21)
            Me.TaxLabel.Text = ":"
            Me.TaxLabel.Visible = False
            '
            'DiscountLabel
            '
            Me.DiscountLabel.Location = New System.Drawing.Point(220, 99)
            Me.DiscountLabel.Name = [Shared].StringDecoder.Decode(490695325)
            Me.DiscountLabel.Size = New System.Drawing.Size(8, 21)
            Me.DiscountLabel.Text = [Shared].StringDecoder2.DecodeString(490695510)
            Me.DiscountLabel.Visible = False
            '
            'ReferenceLabel
            '
            Me.ReferenceLabel.Location = New System.Drawing.Point(213, 99)
            Me.ReferenceLabel.Name = Resources.StringDecoder3.GetString(1261223583)
            Me.ReferenceLabel.Size = New System.Drawing.Size(8, 21)
            Me.ReferenceLabel.Text = Resources.StringDecoder.GetString(1261223608)
            Me.ReferenceLabel.Visible = False
            '
            'TitleLabel
            '
            Me.TitleLabel.Location = New System.Drawing.Point(3, 129)
            Me.TitleLabel.Name = "lblHuisNummerToevoeging"
            Me.TitleLabel.Size = New System.Drawing.Size(219, 21)
            Me.TitleLabel.Text = "Huisnummer toevoeging:"
            '
            'LatitudeLabel
            '
            Me.LatitudeLabel.Location = New System.Drawing.Point(3, 79)
            Me.LatitudeLabel.Name = "lblWoonPlaats"
            Me.LatitudeLabel.Size = New System.Drawing.Size(76, 21)
            Me.LatitudeLabel.Text = "Woonplaats:"
            '
            'HintLabel
            '
            Me.HintLabel.Location = New System.Drawing.Point(3, 57)
            Me.HintLabel.Name = "lblPostCode"
            Me.HintLabel.Size = New System.Drawing.Size(90, 21)
            Me.HintLabel.Text = "Postcode:"
            '
            'CalibrationForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
            Me.AutoScroll = True
            Me.ClientSize = New System.Drawing.Size(240, 268)
            Me.Controls.Add(Me.BackgroundPanel)
            Me.KeyPreview = True
            Me.Menu = Me._mainMenu
            Me.Name = "frmG01"
            Me.Text = "Locaties"
            Me.BackgroundPanel.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace

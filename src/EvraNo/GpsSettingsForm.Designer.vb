Namespace EvraNo
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class GpsSettingsForm
        Inherits System.Windows.Forms.Form

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer
        Private mnuMain As System.Windows.Forms.MainMenu

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.mnuMain = New System.Windows.Forms.MainMenu
            Me.CancelMenuItem = New System.Windows.Forms.MenuItem
            Me.MoreSettingsMenuItem = New System.Windows.Forms.MenuItem
            Me.RestoreFactorySettingsMenuItem = New System.Windows.Forms.MenuItem
            Me.StaticNavigationOnMenuItem = New System.Windows.Forms.MenuItem
            Me.StaticNavigationOffMenuItem = New System.Windows.Forms.MenuItem
            Me.WaasOnMenuItem = New System.Windows.Forms.MenuItem
            Me.WaasOffMenuItem = New System.Windows.Forms.MenuItem
            Me.BackgroundPanel = New System.Windows.Forms.Panel
            Me.CountryBox = New System.Windows.Forms.ComboBox
            Me.CountryLabel = New System.Windows.Forms.Label
            Me.TestGps2Button = New System.Windows.Forms.Button
            Me.TestGps1Button = New System.Windows.Forms.Button
            Me.SearchGpsButton = New System.Windows.Forms.Button
            Me.SearchProgressBar = New System.Windows.Forms.ProgressBar
            Me.GridBox = New System.Windows.Forms.ComboBox
            Me.GridCaptionLabel = New System.Windows.Forms.Label
            Me.Gps2PortLabel = New System.Windows.Forms.Label
            Me.Gps2BaudRateBox = New System.Windows.Forms.ComboBox
            Me.Gps2BaudLabel = New System.Windows.Forms.Label
            Me.Gps2ReceiverLabel = New System.Windows.Forms.Label
            Me.Gps2ComPortBox = New System.Windows.Forms.ComboBox
            Me.Gps1TitleLabel = New System.Windows.Forms.Label
            Me.Gps1ReceiverLabel = New System.Windows.Forms.Label
            Me.GridLabel = New System.Windows.Forms.Label
            Me.Gps1BaudRateBox = New System.Windows.Forms.ComboBox
            Me.Gps1BaudLabel = New System.Windows.Forms.Label
            Me.Gps1PortLabel = New System.Windows.Forms.Label
            Me.Gps1ComPortBox = New System.Windows.Forms.ComboBox
            Me.Gps2TitleLabel = New System.Windows.Forms.Label
            Me.Gps1CheckBox = New System.Windows.Forms.CheckBox
            Me.Gps2CheckBox = New System.Windows.Forms.CheckBox
            Me.BackgroundPanel.SuspendLayout()
            Me.SuspendLayout()
            '
            'mnuMain
            '
            Me.mnuMain.MenuItems.Add(Me.CancelMenuItem)
            Me.mnuMain.MenuItems.Add(Me.MoreSettingsMenuItem)
            '
            'CancelMenuItem
            '
            Me.CancelMenuItem.Text = "Cancel"
            '
            'MoreSettingsMenuItem
            '
            Me.MoreSettingsMenuItem.MenuItems.Add(Me.RestoreFactorySettingsMenuItem)
            Me.MoreSettingsMenuItem.MenuItems.Add(Me.StaticNavigationOnMenuItem)
            Me.MoreSettingsMenuItem.MenuItems.Add(Me.StaticNavigationOffMenuItem)
            Me.MoreSettingsMenuItem.MenuItems.Add(Me.WaasOnMenuItem)
            Me.MoreSettingsMenuItem.MenuItems.Add(Me.WaasOffMenuItem)
            Me.MoreSettingsMenuItem.Text = "More Settings"
            '
            'RestoreFactorySettingsMenuItem
            '
            Me.RestoreFactorySettingsMenuItem.Text = "Restore Factory Settings"
            '
            'StaticNavigationOnMenuItem
            '
            Me.StaticNavigationOnMenuItem.Text = "Switch On Static Navigation"
            '
            'StaticNavigationOffMenuItem
            '
            Me.StaticNavigationOffMenuItem.Text = "Switch Off Static Navigation"
            '
            'WaasOnMenuItem
            '
            Me.WaasOnMenuItem.Text = "Switch OFF Wass"
            '
            'WaasOffMenuItem
            '
            Me.WaasOffMenuItem.Text = "Switch ON Wass"
            '
            'BackgroundPanel
            '
            Me.BackgroundPanel.Controls.Add(Me.CountryBox)
            Me.BackgroundPanel.Controls.Add(Me.CountryLabel)
            Me.BackgroundPanel.Controls.Add(Me.TestGps2Button)
            Me.BackgroundPanel.Controls.Add(Me.TestGps1Button)
            Me.BackgroundPanel.Controls.Add(Me.SearchGpsButton)
            Me.BackgroundPanel.Controls.Add(Me.SearchProgressBar)
            Me.BackgroundPanel.Controls.Add(Me.GridBox)
            Me.BackgroundPanel.Controls.Add(Me.GridCaptionLabel)
            Me.BackgroundPanel.Controls.Add(Me.Gps2PortLabel)
            Me.BackgroundPanel.Controls.Add(Me.Gps2BaudRateBox)
            Me.BackgroundPanel.Controls.Add(Me.Gps2BaudLabel)
            Me.BackgroundPanel.Controls.Add(Me.Gps2ReceiverLabel)
            Me.BackgroundPanel.Controls.Add(Me.Gps2ComPortBox)
            Me.BackgroundPanel.Controls.Add(Me.Gps1TitleLabel)
            Me.BackgroundPanel.Controls.Add(Me.Gps1ReceiverLabel)
            Me.BackgroundPanel.Controls.Add(Me.GridLabel)
            Me.BackgroundPanel.Controls.Add(Me.Gps1BaudRateBox)
            Me.BackgroundPanel.Controls.Add(Me.Gps1BaudLabel)
            Me.BackgroundPanel.Controls.Add(Me.Gps1PortLabel)
            Me.BackgroundPanel.Controls.Add(Me.Gps1ComPortBox)
            Me.BackgroundPanel.Controls.Add(Me.Gps2TitleLabel)
            Me.BackgroundPanel.Controls.Add(Me.Gps1CheckBox)
            Me.BackgroundPanel.Controls.Add(Me.Gps2CheckBox)
            Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
            Me.BackgroundPanel.Name = "BackgroundPanel"
            Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
            '
            'CountryBox
            '
            Me.CountryBox.Location = New System.Drawing.Point(52, 217)
            Me.CountryBox.Name = "CountryBox"
            Me.CountryBox.Size = New System.Drawing.Size(185, 22)
            Me.CountryBox.TabIndex = 54
            '
            'CountryLabel
            '
            Me.CountryLabel.Location = New System.Drawing.Point(3, 219)
            Me.CountryLabel.Name = "CountryLabel"
            Me.CountryLabel.Size = New System.Drawing.Size(52, 20)
            Me.CountryLabel.Text = "Country"
            '
            'TestGps2Button
            '
            Me.TestGps2Button.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.TestGps2Button.Location = New System.Drawing.Point(176, 121)
            Me.TestGps2Button.Name = "TestGps2Button"
            Me.TestGps2Button.Size = New System.Drawing.Size(33, 15)
            Me.TestGps2Button.TabIndex = 41
            Me.TestGps2Button.Text = "ddd"
            '
            'TestGps1Button
            '
            Me.TestGps1Button.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.TestGps1Button.Location = New System.Drawing.Point(176, 51)
            Me.TestGps1Button.Name = "TestGps1Button"
            Me.TestGps1Button.Size = New System.Drawing.Size(33, 15)
            Me.TestGps1Button.TabIndex = 40
            Me.TestGps1Button.Text = "BAUD"
            '
            'SearchGpsButton
            '
            Me.SearchGpsButton.Location = New System.Drawing.Point(131, 10)
            Me.SearchGpsButton.Name = "SearchGpsButton"
            Me.SearchGpsButton.Size = New System.Drawing.Size(78, 20)
            Me.SearchGpsButton.TabIndex = 1
            Me.SearchGpsButton.Text = "Search"
            Me.SearchGpsButton.Visible = False
            '
            'SearchProgressBar
            '
            Me.SearchProgressBar.Location = New System.Drawing.Point(109, 10)
            Me.SearchProgressBar.Name = "SearchProgressBar"
            Me.SearchProgressBar.Size = New System.Drawing.Size(128, 20)
            Me.SearchProgressBar.Visible = False
            '
            'GridBox
            '
            Me.GridBox.Location = New System.Drawing.Point(52, 240)
            Me.GridBox.Name = "GridBox"
            Me.GridBox.Size = New System.Drawing.Size(185, 22)
            Me.GridBox.TabIndex = 8
            '
            'GridCaptionLabel
            '
            Me.GridCaptionLabel.Location = New System.Drawing.Point(3, 242)
            Me.GridCaptionLabel.Name = "GridCaptionLabel"
            Me.GridCaptionLabel.Size = New System.Drawing.Size(52, 20)
            Me.GridCaptionLabel.Text = "Grid"
            '
            'Gps2PortLabel
            '
            Me.Gps2PortLabel.Location = New System.Drawing.Point(3, 119)
            Me.Gps2PortLabel.Name = "Gps2PortLabel"
            Me.Gps2PortLabel.Size = New System.Drawing.Size(100, 20)
            Me.Gps2PortLabel.Text = "Use Default"
            '
            'Gps2BaudRateBox
            '
            Me.Gps2BaudRateBox.Location = New System.Drawing.Point(109, 161)
            Me.Gps2BaudRateBox.Name = "Gps2BaudRateBox"
            Me.Gps2BaudRateBox.Size = New System.Drawing.Size(100, 22)
            Me.Gps2BaudRateBox.TabIndex = 7
            '
            'Gps2BaudLabel
            '
            Me.Gps2BaudLabel.Location = New System.Drawing.Point(3, 163)
            Me.Gps2BaudLabel.Name = "Gps2BaudLabel"
            Me.Gps2BaudLabel.Size = New System.Drawing.Size(100, 20)
            Me.Gps2BaudLabel.Text = "Baudrate"
            '
            'Gps2ReceiverLabel
            '
            Me.Gps2ReceiverLabel.Location = New System.Drawing.Point(3, 140)
            Me.Gps2ReceiverLabel.Name = "Gps2ReceiverLabel"
            Me.Gps2ReceiverLabel.Size = New System.Drawing.Size(100, 20)
            Me.Gps2ReceiverLabel.Text = "COM-Port"
            '
            'Gps2ComPortBox
            '
            Me.Gps2ComPortBox.Location = New System.Drawing.Point(109, 138)
            Me.Gps2ComPortBox.Name = "Gps2ComPortBox"
            Me.Gps2ComPortBox.Size = New System.Drawing.Size(100, 22)
            Me.Gps2ComPortBox.TabIndex = 6
            '
            'Gps1TitleLabel
            '
            Me.Gps1TitleLabel.Location = New System.Drawing.Point(3, 50)
            Me.Gps1TitleLabel.Name = "Gps1TitleLabel"
            Me.Gps1TitleLabel.Size = New System.Drawing.Size(100, 20)
            Me.Gps1TitleLabel.Text = "Device Button"
            '
            'Gps1ReceiverLabel
            '
            Me.Gps1ReceiverLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
            Me.Gps1ReceiverLabel.Location = New System.Drawing.Point(3, 10)
            Me.Gps1ReceiverLabel.Name = "Gps1ReceiverLabel"
            Me.Gps1ReceiverLabel.Size = New System.Drawing.Size(122, 20)
            Me.Gps1ReceiverLabel.Text = "GPS Receiver"
            '
            'GridLabel
            '
            Me.GridLabel.Location = New System.Drawing.Point(3, 2)
            Me.GridLabel.Name = "GridLabel"
            Me.GridLabel.Size = New System.Drawing.Size(100, 20)
            '
            'Gps1BaudRateBox
            '
            Me.Gps1BaudRateBox.Location = New System.Drawing.Point(109, 91)
            Me.Gps1BaudRateBox.Name = "Gps1BaudRateBox"
            Me.Gps1BaudRateBox.Size = New System.Drawing.Size(100, 22)
            Me.Gps1BaudRateBox.TabIndex = 4
            '
            'Gps1BaudLabel
            '
            Me.Gps1BaudLabel.Location = New System.Drawing.Point(3, 93)
            Me.Gps1BaudLabel.Name = "Gps1BaudLabel"
            Me.Gps1BaudLabel.Size = New System.Drawing.Size(100, 20)
            Me.Gps1BaudLabel.Text = "Baudrate"
            '
            'Gps1PortLabel
            '
            Me.Gps1PortLabel.Location = New System.Drawing.Point(3, 70)
            Me.Gps1PortLabel.Name = "Gps1PortLabel"
            Me.Gps1PortLabel.Size = New System.Drawing.Size(100, 20)
            Me.Gps1PortLabel.Text = "COM-Port"
            '
            'Gps1ComPortBox
            '
            Me.Gps1ComPortBox.Location = New System.Drawing.Point(109, 68)
            Me.Gps1ComPortBox.Name = "Gps1ComPortBox"
            Me.Gps1ComPortBox.Size = New System.Drawing.Size(100, 22)
            Me.Gps1ComPortBox.TabIndex = 3
            '
            'Gps2TitleLabel
            '
            Me.Gps2TitleLabel.Location = New System.Drawing.Point(3, 199)
            Me.Gps2TitleLabel.Name = "Gps2TitleLabel"
            Me.Gps2TitleLabel.Size = New System.Drawing.Size(133, 20)
            Me.Gps2TitleLabel.Text = "Charging cable connected"
            '
            'Gps1CheckBox
            '
            Me.Gps1CheckBox.Location = New System.Drawing.Point(105, 49)
            Me.Gps1CheckBox.Name = "Gps1CheckBox"
            Me.Gps1CheckBox.Size = New System.Drawing.Size(23, 20)
            Me.Gps1CheckBox.TabIndex = 2
            '
            'Gps2CheckBox
            '
            Me.Gps2CheckBox.Location = New System.Drawing.Point(105, 119)
            Me.Gps2CheckBox.Name = "Gps2CheckBox"
            Me.Gps2CheckBox.Size = New System.Drawing.Size(23, 20)
            Me.Gps2CheckBox.TabIndex = 5
            '
            'GpsSettingsForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
            Me.AutoScroll = True
            Me.ClientSize = New System.Drawing.Size(240, 268)
            Me.Controls.Add(Me.BackgroundPanel)
            Me.Menu = Me.mnuMain
            Me.Name = "GpsSettingsForm"
            Me.Text = "GPS Receiver Settings"
            Me.BackgroundPanel.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
        Friend WithEvents CancelMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents SearchGpsButton As System.Windows.Forms.Button
        Friend WithEvents Gps1ComPortBox As System.Windows.Forms.ComboBox
        Friend WithEvents Gps1PortLabel As System.Windows.Forms.Label
        Friend WithEvents Gps1BaudRateBox As System.Windows.Forms.ComboBox
        Friend WithEvents Gps1BaudLabel As System.Windows.Forms.Label
        Friend WithEvents Gps1TitleLabel As System.Windows.Forms.Label
        Friend WithEvents Gps1ReceiverLabel As System.Windows.Forms.Label
        Friend WithEvents GridLabel As System.Windows.Forms.Label
        Friend WithEvents GridBox As System.Windows.Forms.ComboBox
        Friend WithEvents GridCaptionLabel As System.Windows.Forms.Label
        Friend WithEvents Gps2PortLabel As System.Windows.Forms.Label
        Friend WithEvents Gps2BaudRateBox As System.Windows.Forms.ComboBox
        Friend WithEvents Gps2BaudLabel As System.Windows.Forms.Label
        Friend WithEvents Gps2ReceiverLabel As System.Windows.Forms.Label
        Friend WithEvents Gps2ComPortBox As System.Windows.Forms.ComboBox
        Friend WithEvents Gps2TitleLabel As System.Windows.Forms.Label
        Friend WithEvents Gps2CheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents Gps1CheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents SearchProgressBar As System.Windows.Forms.ProgressBar
        Friend WithEvents TestGps1Button As System.Windows.Forms.Button
        Friend WithEvents TestGps2Button As System.Windows.Forms.Button
        Friend WithEvents CountryBox As System.Windows.Forms.ComboBox
        Friend WithEvents CountryLabel As System.Windows.Forms.Label
        Friend WithEvents MoreSettingsMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents RestoreFactorySettingsMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents StaticNavigationOffMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents StaticNavigationOnMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents WaasOnMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents WaasOffMenuItem As System.Windows.Forms.MenuItem
    End Class
End Namespace

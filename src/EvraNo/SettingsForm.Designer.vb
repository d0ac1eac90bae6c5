Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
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
        Me.components = New System.ComponentModel.Container
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.CancelMenuItem = New System.Windows.Forms.MenuItem
        Me.FileMenuItem = New System.Windows.Forms.MenuItem
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.SmtpPortTextBox = New System.Windows.Forms.TextBox
        Me.SslCheckBox = New System.Windows.Forms.CheckBox
        Me.OutgoingAuthLabel = New System.Windows.Forms.Label
        Me.SmtpPortLabel = New System.Windows.Forms.Label
        Me.SmtpServerTextBox = New System.Windows.Forms.TextBox
        Me.EmailAddressLabel = New System.Windows.Forms.Label
        Me.OutgoingAuthCheckBox = New System.Windows.Forms.CheckBox
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.UserNameTextBox = New System.Windows.Forms.TextBox
        Me.ServerPortLabel = New System.Windows.Forms.Label
        Me.AuthenticationLabel = New System.Windows.Forms.Label
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.UserNameLabel = New System.Windows.Forms.Label
        Me.EmailAddressTextBox = New System.Windows.Forms.TextBox
        Me.SmtpServerLabel = New System.Windows.Forms.Label
        Me.YourNameTextBox = New System.Windows.Forms.TextBox
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.YourNameLabel = New System.Windows.Forms.Label
        Me.LocalSipPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.CancelMenuItem)
        Me.mnuMain.MenuItems.Add(Me.FileMenuItem)
        '
        'CancelMenuItem
        '
        Me.CancelMenuItem.Text = "Cancel"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.MenuItems.Add(Me.HelpMenuItem)
        Me.FileMenuItem.Text = "Help"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Text = "Config Help"
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.SmtpPortTextBox)
        Me.BackgroundPanel.Controls.Add(Me.SslCheckBox)
        Me.BackgroundPanel.Controls.Add(Me.OutgoingAuthLabel)
        Me.BackgroundPanel.Controls.Add(Me.SmtpPortLabel)
        Me.BackgroundPanel.Controls.Add(Me.SmtpServerTextBox)
        Me.BackgroundPanel.Controls.Add(Me.EmailAddressLabel)
        Me.BackgroundPanel.Controls.Add(Me.OutgoingAuthCheckBox)
        Me.BackgroundPanel.Controls.Add(Me.PasswordTextBox)
        Me.BackgroundPanel.Controls.Add(Me.UserNameTextBox)
        Me.BackgroundPanel.Controls.Add(Me.ServerPortLabel)
        Me.BackgroundPanel.Controls.Add(Me.AuthenticationLabel)
        Me.BackgroundPanel.Controls.Add(Me.PasswordLabel)
        Me.BackgroundPanel.Controls.Add(Me.UserNameLabel)
        Me.BackgroundPanel.Controls.Add(Me.EmailAddressTextBox)
        Me.BackgroundPanel.Controls.Add(Me.SmtpServerLabel)
        Me.BackgroundPanel.Controls.Add(Me.YourNameTextBox)
        Me.BackgroundPanel.Controls.Add(Me.HeaderLabel)
        Me.BackgroundPanel.Controls.Add(Me.YourNameLabel)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'SmtpPortTextBox
        '
        Me.SmtpPortTextBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SmtpPortTextBox.Location = New System.Drawing.Point(95, 101)
        Me.SmtpPortTextBox.Name = "txtSmtpServerPort"
        Me.SmtpPortTextBox.Size = New System.Drawing.Size(49, 19)
        Me.SmtpPortTextBox.TabIndex = 72
        '
        'SslCheckBox
        '
        Me.SslCheckBox.Location = New System.Drawing.Point(96, 121)
        Me.SslCheckBox.Name = "chkSSL"
        Me.SslCheckBox.Size = New System.Drawing.Size(26, 23)
        Me.SslCheckBox.TabIndex = 83
        '
        'OutgoingAuthLabel
        '
        Me.OutgoingAuthLabel.Location = New System.Drawing.Point(5, 123)
        Me.OutgoingAuthLabel.Name = "Label9"
        Me.OutgoingAuthLabel.Size = New System.Drawing.Size(92, 19)
        Me.OutgoingAuthLabel.Text = "SSL Login"
        '
        'SmtpPortLabel
        '
        Me.SmtpPortLabel.Location = New System.Drawing.Point(5, 103)
        Me.SmtpPortLabel.Name = "Label6"
        Me.SmtpPortLabel.Size = New System.Drawing.Size(92, 19)
        Me.SmtpPortLabel.Text = "SMTP server port"
        '
        'SmtpServerTextBox
        '
        Me.SmtpServerTextBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SmtpServerTextBox.Location = New System.Drawing.Point(95, 82)
        Me.SmtpServerTextBox.Name = "txtSmtpServer"
        Me.SmtpServerTextBox.Size = New System.Drawing.Size(130, 19)
        Me.SmtpServerTextBox.TabIndex = 4
        '
        'EmailAddressLabel
        '
        Me.EmailAddressLabel.Location = New System.Drawing.Point(5, 83)
        Me.EmailAddressLabel.Name = "Label3"
        Me.EmailAddressLabel.Size = New System.Drawing.Size(92, 19)
        Me.EmailAddressLabel.Text = "Outgoing Server"
        '
        'OutgoingAuthCheckBox
        '
        Me.OutgoingAuthCheckBox.Location = New System.Drawing.Point(5, 161)
        Me.OutgoingAuthCheckBox.Name = "chkOutgoingServerAuthenitcationRequired"
        Me.OutgoingAuthCheckBox.Size = New System.Drawing.Size(216, 23)
        Me.OutgoingAuthCheckBox.TabIndex = 50
        Me.OutgoingAuthCheckBox.Text = "My outgoing server (SMTP) requires authentication"
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Enabled = False
        Me.PasswordTextBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.PasswordTextBox.Location = New System.Drawing.Point(95, 204)
        Me.PasswordTextBox.Name = "txtPassword"
        Me.PasswordTextBox.Size = New System.Drawing.Size(130, 19)
        Me.PasswordTextBox.TabIndex = 6
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.Enabled = False
        Me.UserNameTextBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.UserNameTextBox.Location = New System.Drawing.Point(95, 185)
        Me.UserNameTextBox.Name = "txtUserName"
        Me.UserNameTextBox.Size = New System.Drawing.Size(130, 19)
        Me.UserNameTextBox.TabIndex = 5
        '
        'ServerPortLabel
        '
        Me.ServerPortLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ServerPortLabel.Location = New System.Drawing.Point(3, 146)
        Me.ServerPortLabel.Name = "Label7"
        Me.ServerPortLabel.Size = New System.Drawing.Size(206, 20)
        Me.ServerPortLabel.Text = "Outgoing Server Settings"
        '
        'AuthenticationLabel
        '
        Me.AuthenticationLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AuthenticationLabel.Location = New System.Drawing.Point(3, 63)
        Me.AuthenticationLabel.Name = "Label8"
        Me.AuthenticationLabel.Size = New System.Drawing.Size(193, 20)
        Me.AuthenticationLabel.Text = "Incoming Server Settings"
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Enabled = False
        Me.PasswordLabel.Location = New System.Drawing.Point(5, 207)
        Me.PasswordLabel.Name = "lblPassword"
        Me.PasswordLabel.Size = New System.Drawing.Size(83, 19)
        Me.PasswordLabel.Text = "Password"
        '
        'UserNameLabel
        '
        Me.UserNameLabel.Enabled = False
        Me.UserNameLabel.Location = New System.Drawing.Point(5, 187)
        Me.UserNameLabel.Name = "lblUserName"
        Me.UserNameLabel.Size = New System.Drawing.Size(83, 19)
        Me.UserNameLabel.Text = "User Name"
        '
        'EmailAddressTextBox
        '
        Me.EmailAddressTextBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.EmailAddressTextBox.Location = New System.Drawing.Point(95, 38)
        Me.EmailAddressTextBox.Name = "txtSmtpServer2"
        Me.EmailAddressTextBox.Size = New System.Drawing.Size(130, 19)
        Me.EmailAddressTextBox.TabIndex = 2
        '
        'SmtpServerLabel
        '
        Me.SmtpServerLabel.Location = New System.Drawing.Point(3, 41)
        Me.SmtpServerLabel.Name = "Label4"
        Me.SmtpServerLabel.Size = New System.Drawing.Size(92, 19)
        Me.SmtpServerLabel.Text = "Incomming Server"
        '
        'YourNameTextBox
        '
        Me.YourNameTextBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.YourNameTextBox.Location = New System.Drawing.Point(95, 19)
        Me.YourNameTextBox.Name = "txtYourName"
        Me.YourNameTextBox.Size = New System.Drawing.Size(130, 19)
        Me.YourNameTextBox.TabIndex = 1
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderLabel.Location = New System.Drawing.Point(2, 1)
        Me.HeaderLabel.Name = "label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(194, 20)
        Me.HeaderLabel.Text = "Your Information / Name"
        '
        'YourNameLabel
        '
        Me.YourNameLabel.Location = New System.Drawing.Point(3, 21)
        Me.YourNameLabel.Name = "Label2"
        Me.YourNameLabel.Size = New System.Drawing.Size(83, 19)
        Me.YourNameLabel.Text = "Your Name"
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.mnuMain
        Me.Name = "EMailconfig"
        Me.Text = "Config"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents CancelMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents YourNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents YourNameLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UserNameLabel As System.Windows.Forms.Label
    Friend WithEvents SmtpServerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailAddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SmtpServerLabel As System.Windows.Forms.Label
    Friend WithEvents ServerPortLabel As System.Windows.Forms.Label
    Friend WithEvents AuthenticationLabel As System.Windows.Forms.Label
    Friend WithEvents OutgoingAuthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LocalSipPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents EmailAddressLabel As System.Windows.Forms.Label
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SmtpPortTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SmtpPortLabel As System.Windows.Forms.Label
    Friend WithEvents SslCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OutgoingAuthLabel As System.Windows.Forms.Label


End Class
End Namespace

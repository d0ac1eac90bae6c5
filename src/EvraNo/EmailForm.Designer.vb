Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.MainMenu1 = New System.Windows.Forms.MainMenu()
    Me.SendMenuItem = New System.Windows.Forms.MenuItem()
    Me.MenuItemOne = New System.Windows.Forms.MenuItem()
    Me.MenuItemTwo = New System.Windows.Forms.MenuItem()
    Me.RemoveAddressMenuItem = New System.Windows.Forms.MenuItem()
    Me.EmailSettingsMenuItem = New System.Windows.Forms.MenuItem()
    Me.HelpMenuItem = New System.Windows.Forms.MenuItem()
    Me.BackgroundPanel = New System.Windows.Forms.Panel()
    Me.SubjectTextBox = New System.Windows.Forms.TextBox()
    Me.CcComboBox = New System.Windows.Forms.ComboBox()
    Me.ToComboBox = New System.Windows.Forms.ComboBox()
    Me.CcTextBox = New System.Windows.Forms.TextBox()
    Me.ToTextBox = New System.Windows.Forms.TextBox()
    Me.AttachmentsLabel = New System.Windows.Forms.Label()
    Me.LabelFive = New System.Windows.Forms.Label()
    Me.FromEmailLabel = New System.Windows.Forms.Label()
    Me.FromNameLabel = New System.Windows.Forms.Label()
    Me.BodyTextBox = New System.Windows.Forms.TextBox()
    Me.LabelEight = New System.Windows.Forms.Label()
    Me.LabelFour = New System.Windows.Forms.Label()
    Me.LabelThree = New System.Windows.Forms.Label()
    Me.LabelTwo = New System.Windows.Forms.Label()
    Me.LabelOne = New System.Windows.Forms.Label()
    Me.AttachmentDialog = New System.Windows.Forms.OpenFileDialog()
    Me.LocalSipPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
    Me.StatusBar = New System.Windows.Forms.StatusBar()
    Me.SendProgressBar = New System.Windows.Forms.ProgressBar()
    Me.BackgroundPanel.SuspendLayout()
    Me.SuspendLayout()
    '
    'MainMenu1
    '
    Me.MainMenu1.MenuItems.Add(Me.SendMenuItem)
    Me.MainMenu1.MenuItems.Add(Me.MenuItemOne)
    '
    'SendMenuItem
    '
    Me.SendMenuItem.Text = Global.My.Resources.Translations.verzenden
    '
    'MenuItemOne
    '
    Me.MenuItemOne.MenuItems.Add(Me.MenuItemTwo)
    Me.MenuItemOne.MenuItems.Add(Me.EmailSettingsMenuItem)
    Me.MenuItemOne.MenuItems.Add(Me.HelpMenuItem)
    Me.MenuItemOne.Text = Global.My.Resources.Translations.Afsluiten
    '
    'MenuItemTwo
    '
    Me.MenuItemTwo.MenuItems.Add(Me.RemoveAddressMenuItem)
    Me.MenuItemTwo.Text = Global.My.Resources.Translations.help_help
    '
    'RemoveAddressMenuItem
    '
    Me.RemoveAddressMenuItem.Text = Global.My.Resources.Translations.Verwijder_dit_email_adres
    '
    'EmailSettingsMenuItem
    '
    Me.EmailSettingsMenuItem.Text = Global.My.Resources.Translations.Configuratie
    '
    'HelpMenuItem
    '
    Me.HelpMenuItem.Text = Global.My.Resources.Translations.Email
    '
    'BackgroundPanel
    '
    Me.BackgroundPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.BackgroundPanel.Controls.Add(Me.SubjectTextBox)
    Me.BackgroundPanel.Controls.Add(Me.CcComboBox)
    Me.BackgroundPanel.Controls.Add(Me.ToComboBox)
    Me.BackgroundPanel.Controls.Add(Me.CcTextBox)
    Me.BackgroundPanel.Controls.Add(Me.ToTextBox)
    Me.BackgroundPanel.Controls.Add(Me.AttachmentsLabel)
    Me.BackgroundPanel.Controls.Add(Me.LabelFive)
    Me.BackgroundPanel.Controls.Add(Me.FromEmailLabel)
    Me.BackgroundPanel.Controls.Add(Me.FromNameLabel)
    Me.BackgroundPanel.Controls.Add(Me.BodyTextBox)
    Me.BackgroundPanel.Controls.Add(Me.StatusBar)
    Me.BackgroundPanel.Controls.Add(Me.SendProgressBar)
    Me.BackgroundPanel.Controls.Add(Me.LabelEight)
    Me.BackgroundPanel.Controls.Add(Me.LabelFour)
    Me.BackgroundPanel.Controls.Add(Me.LabelThree)
    Me.BackgroundPanel.Controls.Add(Me.LabelTwo)
    Me.BackgroundPanel.Controls.Add(Me.LabelOne)
    Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
    Me.BackgroundPanel.Name = "pnlAchtergrond"
    Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
    '
    'SubjectTextBox
    '
    Me.SubjectTextBox.Location = New System.Drawing.Point(78, 82)
    Me.SubjectTextBox.MaxLength = 100
    Me.SubjectTextBox.Name = "txtSubject"
    Me.SubjectTextBox.Size = New System.Drawing.Size(144, 21)
    Me.SubjectTextBox.TabIndex = 1007
    '
    'CcComboBox
    '
    Me.CcComboBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
    Me.CcComboBox.Location = New System.Drawing.Point(78, 63)
    Me.CcComboBox.Name = "cboCc"
    Me.CcComboBox.Size = New System.Drawing.Size(144, 20)
    Me.CcComboBox.TabIndex = 1003
    '
    'ToComboBox
    '
    Me.ToComboBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
    Me.ToComboBox.Location = New System.Drawing.Point(78, 44)
    Me.ToComboBox.Name = "cboTo"
    Me.ToComboBox.Size = New System.Drawing.Size(144, 20)
    Me.ToComboBox.TabIndex = 50
    '
    'CcTextBox
    '
    Me.CcTextBox.Location = New System.Drawing.Point(78, 63)
    Me.CcTextBox.MaxLength = 100
    Me.CcTextBox.Name = "txtCc"
    Me.CcTextBox.Size = New System.Drawing.Size(144, 21)
    Me.CcTextBox.TabIndex = 1006
    Me.CcTextBox.Visible = False
    '
    'ToTextBox
    '
    Me.ToTextBox.Location = New System.Drawing.Point(78, 44)
    Me.ToTextBox.MaxLength = 100
    Me.ToTextBox.Name = "txtTo"
    Me.ToTextBox.Size = New System.Drawing.Size(144, 21)
    Me.ToTextBox.TabIndex = 1005
    Me.ToTextBox.Visible = False
    '
    'AttachmentsLabel
    '
    Me.AttachmentsLabel.Location = New System.Drawing.Point(78, 108)
    Me.AttachmentsLabel.Name = "lblAttachments"
    Me.AttachmentsLabel.Size = New System.Drawing.Size(159, 19)
    Me.AttachmentsLabel.Text = Global.My.Resources.Translations.strTxtC_Text_A
    '
    'LabelFive
    '
    Me.LabelFive.Location = New System.Drawing.Point(4, 24)
    Me.LabelFive.Name = "Label5"
    Me.LabelFive.Size = New System.Drawing.Size(68, 19)
    Me.LabelFive.Text = "Email van:"
    '
    'FromEmailLabel
    '
    Me.FromEmailLabel.Location = New System.Drawing.Point(78, 24)
    Me.FromEmailLabel.Name = "lblFromEmail"
    Me.FromEmailLabel.Size = New System.Drawing.Size(159, 19)
    Me.FromEmailLabel.Text = Global.My.Resources.Translations.blank
    '
    'FromNameLabel
    '
    Me.FromNameLabel.Location = New System.Drawing.Point(78, 4)
    Me.FromNameLabel.Name = "lblFromNaam"
    Me.FromNameLabel.Size = New System.Drawing.Size(159, 19)
    Me.FromNameLabel.Text = Global.My.Resources.Translations.strTxtC_Text_A
    '
    'BodyTextBox
    '
    Me.BodyTextBox.Location = New System.Drawing.Point(4, 130)
    Me.BodyTextBox.Multiline = True
    Me.BodyTextBox.Name = "txtBodyText"
    Me.BodyTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.BodyTextBox.Size = New System.Drawing.Size(218, 96)
    Me.BodyTextBox.TabIndex = 4
    '
    'LabelEight
    '
    Me.LabelEight.Location = New System.Drawing.Point(4, 108)
    Me.LabelEight.Name = "label8"
    Me.LabelEight.Size = New System.Drawing.Size(83, 23)
    Me.LabelEight.Text = "Bericht:"
    '
    'LabelFour
    '
    Me.LabelFour.Location = New System.Drawing.Point(4, 84)
    Me.LabelFour.Name = "label4"
    Me.LabelFour.Size = New System.Drawing.Size(56, 21)
    Me.LabelFour.Text = "Titel:"
    '
    'LabelThree
    '
    Me.LabelThree.Location = New System.Drawing.Point(4, 64)
    Me.LabelThree.Name = "label3"
    Me.LabelThree.Size = New System.Drawing.Size(68, 19)
    Me.LabelThree.Text = "Cc:"
    '
    'LabelTwo
    '
    Me.LabelTwo.Location = New System.Drawing.Point(4, 44)
    Me.LabelTwo.Name = "label2"
    Me.LabelTwo.Size = New System.Drawing.Size(68, 20)
    Me.LabelTwo.Text = "Naar:"
    '
    'LabelOne
    '
    Me.LabelOne.Location = New System.Drawing.Point(4, 4)
    Me.LabelOne.Name = "label1"
    Me.LabelOne.Size = New System.Drawing.Size(68, 19)
    Me.LabelOne.Text = "Email aan:"
    '
    'AttachmentDialog
    '
    Me.AttachmentDialog.FileName = "OpenFileDialog1"
    '
    'StatusBar
    '
    Me.StatusBar.Location = New System.Drawing.Point(0, 246)
    Me.StatusBar.Name = "stbStatus"
    Me.StatusBar.Size = New System.Drawing.Size(240, 22)
    Me.StatusBar.Text = "StatusBar1"
    '
    'SendProgressBar
    '
    Me.SendProgressBar.Location = New System.Drawing.Point(4, 232)
    Me.SendProgressBar.Name = "pgbSending"
    Me.SendProgressBar.Size = New System.Drawing.Size(219, 10)
    '
    'EmailForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.AutoScroll = True
    Me.ClientSize = New System.Drawing.Size(240, 268)
    Me.Controls.Add(Me.BackgroundPanel)
    Me.KeyPreview = True
    Me.Menu = Me.MainMenu1
    Me.Name = "frmE1"
    Me.Text = "Email adresboek"
    Me.BackgroundPanel.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Private MainMenu1 As System.Windows.Forms.MainMenu
  Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
  Friend WithEvents LabelEight As System.Windows.Forms.Label
  Friend WithEvents LabelFour As System.Windows.Forms.Label
  Friend WithEvents LabelThree As System.Windows.Forms.Label
  Friend WithEvents LabelTwo As System.Windows.Forms.Label
  Friend WithEvents LabelOne As System.Windows.Forms.Label
  Friend WithEvents BodyTextBox As System.Windows.Forms.TextBox
  Friend WithEvents AttachmentDialog As System.Windows.Forms.OpenFileDialog
  Friend WithEvents SendMenuItem As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItemOne As System.Windows.Forms.MenuItem
  Friend WithEvents EmailSettingsMenuItem As System.Windows.Forms.MenuItem
  Friend WithEvents FromNameLabel As System.Windows.Forms.Label
  Friend WithEvents FromEmailLabel As System.Windows.Forms.Label
  Friend WithEvents LabelFive As System.Windows.Forms.Label
  Friend WithEvents AttachmentsLabel As System.Windows.Forms.Label
  Friend WithEvents LocalSipPanel As Microsoft.WindowsCE.Forms.InputPanel
  Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
  Friend WithEvents ToComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents ToTextBox As System.Windows.Forms.TextBox
  Friend WithEvents CcComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents CcTextBox As System.Windows.Forms.TextBox
  Friend WithEvents SubjectTextBox As System.Windows.Forms.TextBox
  Friend WithEvents MenuItemTwo As System.Windows.Forms.MenuItem
  Friend WithEvents RemoveAddressMenuItem As System.Windows.Forms.MenuItem
  Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
  Friend WithEvents SendProgressBar As System.Windows.Forms.ProgressBar
End Class
End Namespace

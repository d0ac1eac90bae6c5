Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MonsterNameForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private MainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MonsterMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents FirstNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents SecondRowLabel As System.Windows.Forms.Label
    Friend WithEvents FirstRowLabel As System.Windows.Forms.Label
    Friend WithEvents FirstCompanyLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdRowLabel As System.Windows.Forms.Label
    Friend WithEvents FourthRowLabel As System.Windows.Forms.Label
    Friend WithEvents SecondNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FifthRowLabel As System.Windows.Forms.Label
    Friend WithEvents SecondCompanyLabel As System.Windows.Forms.Label
    Friend WithEvents AddMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.FileMenuItem = New System.Windows.Forms.MenuItem()
        Me.MonsterMenuItem = New System.Windows.Forms.MenuItem()
        Me.AddMenuItem = New System.Windows.Forms.MenuItem()
        Me.EditMenuItem = New System.Windows.Forms.MenuItem()
        Me.FirstLabel = New System.Windows.Forms.Label()
        Me.FirstNameComboBox = New System.Windows.Forms.ComboBox()
        Me.BackgroundPanel = New System.Windows.Forms.Panel()
        Me.ThirdRowLabel = New System.Windows.Forms.Label()
        Me.FourthRowLabel = New System.Windows.Forms.Label()
        Me.SecondNameComboBox = New System.Windows.Forms.ComboBox()
        Me.FifthRowLabel = New System.Windows.Forms.Label()
        Me.SecondCompanyLabel = New System.Windows.Forms.Label()
        Me.SecondRowLabel = New System.Windows.Forms.Label()
        Me.FirstRowLabel = New System.Windows.Forms.Label()
        Me.FirstCompanyLabel = New System.Windows.Forms.Label()
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.FileMenuItem)
        Me.MainMenu1.MenuItems.Add(Me.MonsterMenuItem)
        '
        'FileMenuItem
        '
        Me.FileMenuItem.Text = "frm03"
        '
        'MonsterMenuItem
        '
        Me.MonsterMenuItem.MenuItems.Add(Me.AddMenuItem)
        Me.MonsterMenuItem.MenuItems.Add(Me.EditMenuItem)
        Me.MonsterMenuItem.Text = "Monsternemers"
        '
        'AddMenuItem
        '
        Me.AddMenuItem.Text = "Toevoegen"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Text = "Bewerken"
        '
        'FirstLabel
        '
        Me.FirstLabel.Location = New System.Drawing.Point(3, 4)
        Me.FirstLabel.Name = "Label1"
        Me.FirstLabel.Size = New System.Drawing.Size(208, 21)
        Me.FirstLabel.Text = "Selecteer uw monsternemers:"
        '
        'FirstNameComboBox
        '
        Me.FirstNameComboBox.Location = New System.Drawing.Point(93, 21)
        Me.FirstNameComboBox.Name = "cboMonsternemer1"
        Me.FirstNameComboBox.Size = New System.Drawing.Size(132, 22)
        Me.FirstNameComboBox.TabIndex = 1
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.ThirdRowLabel)
        Me.BackgroundPanel.Controls.Add(Me.FourthRowLabel)
        Me.BackgroundPanel.Controls.Add(Me.SecondNameComboBox)
        Me.BackgroundPanel.Controls.Add(Me.FifthRowLabel)
        Me.BackgroundPanel.Controls.Add(Me.SecondCompanyLabel)
        Me.BackgroundPanel.Controls.Add(Me.SecondRowLabel)
        Me.BackgroundPanel.Controls.Add(Me.FirstRowLabel)
        Me.BackgroundPanel.Controls.Add(Me.FirstNameComboBox)
        Me.BackgroundPanel.Controls.Add(Me.FirstLabel)
        Me.BackgroundPanel.Controls.Add(Me.FirstCompanyLabel)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'ThirdRowLabel
        '
        Me.ThirdRowLabel.Location = New System.Drawing.Point(6, 105)
        Me.ThirdRowLabel.Name = "lblBedrijf2"
        Me.ThirdRowLabel.Size = New System.Drawing.Size(83, 21)
        Me.ThirdRowLabel.Text = "Bedrijf:"
        '
        'FourthRowLabel
        '
        Me.FourthRowLabel.Location = New System.Drawing.Point(6, 84)
        Me.FourthRowLabel.Name = "Label6"
        Me.FourthRowLabel.Size = New System.Drawing.Size(83, 21)
        Me.FourthRowLabel.Text = "Monsternemer:"
        '
        'SecondNameComboBox
        '
        Me.SecondNameComboBox.Location = New System.Drawing.Point(93, 83)
        Me.SecondNameComboBox.Name = "cboMonsternemer2"
        Me.SecondNameComboBox.Size = New System.Drawing.Size(132, 22)
        Me.SecondNameComboBox.TabIndex = 2
        '
        'FifthRowLabel
        '
        Me.FifthRowLabel.Location = New System.Drawing.Point(3, 66)
        Me.FifthRowLabel.Name = "Label5"
        Me.FifthRowLabel.Size = New System.Drawing.Size(208, 21)
        Me.FifthRowLabel.Text = "Selecteer uw tweede monsternemer:"
        '
        'SecondCompanyLabel
        '
        Me.SecondCompanyLabel.Location = New System.Drawing.Point(95, 106)
        Me.SecondCompanyLabel.Name = "lblBedrijf1"
        Me.SecondCompanyLabel.Size = New System.Drawing.Size(132, 16)
        Me.SecondCompanyLabel.Text = ""
        '
        'SecondRowLabel
        '
        Me.SecondRowLabel.Location = New System.Drawing.Point(6, 43)
        Me.SecondRowLabel.Name = "Label4"
        Me.SecondRowLabel.Size = New System.Drawing.Size(83, 21)
        Me.SecondRowLabel.Text = "Bedrijf:"
        '
        'FirstRowLabel
        '
        Me.FirstRowLabel.Location = New System.Drawing.Point(6, 22)
        Me.FirstRowLabel.Name = "Label3"
        Me.FirstRowLabel.Size = New System.Drawing.Size(83, 21)
        Me.FirstRowLabel.Text = "Monsternemer:"
        '
        'FirstCompanyLabel
        '
        Me.FirstCompanyLabel.Location = New System.Drawing.Point(95, 44)
        Me.FirstCompanyLabel.Name = "Label2"
        Me.FirstCompanyLabel.Size = New System.Drawing.Size(132, 16)
        Me.FirstCompanyLabel.Text = ""
        '
        'MonsterNameForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frm03"
        Me.Text = "Mijn profiel"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

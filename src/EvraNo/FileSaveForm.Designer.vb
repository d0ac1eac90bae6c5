Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileSaveForm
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
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.ActionMenuItem = New System.Windows.Forms.MenuItem
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.SaveButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.FolderComboBox = New System.Windows.Forms.ComboBox
        Me.TypeComboBox = New System.Windows.Forms.ComboBox
        Me.TypeLabel = New System.Windows.Forms.Label
        Me.LocationLabel = New System.Windows.Forms.Label
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.NameLabel = New System.Windows.Forms.Label
        Me.LocationComboBox = New System.Windows.Forms.ComboBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.FolderLabel = New System.Windows.Forms.Label
        Me.SoftInputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.ActionMenuItem)
        Me.ActionMenuItem.Text = "Menu"
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.SaveButton)
        Me.BackgroundPanel.Controls.Add(Me.CancelButton)
        Me.BackgroundPanel.Controls.Add(Me.FolderComboBox)
        Me.BackgroundPanel.Controls.Add(Me.TypeComboBox)
        Me.BackgroundPanel.Controls.Add(Me.TypeLabel)
        Me.BackgroundPanel.Controls.Add(Me.LocationLabel)
        Me.BackgroundPanel.Controls.Add(Me.NameTextBox)
        Me.BackgroundPanel.Controls.Add(Me.NameLabel)
        Me.BackgroundPanel.Controls.Add(Me.LocationComboBox)
        Me.BackgroundPanel.Controls.Add(Me.TitleLabel)
        Me.BackgroundPanel.Controls.Add(Me.FolderLabel)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(95, 135)
        Me.SaveButton.Name = "cmdSave"
        Me.SaveButton.Size = New System.Drawing.Size(61, 20)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(166, 135)
        Me.CancelButton.Name = "cmdCancel"
        Me.CancelButton.Size = New System.Drawing.Size(61, 20)
        Me.CancelButton.TabIndex = 6
        Me.CancelButton.Text = "Cancel"
        '
        'FolderComboBox
        '
        Me.FolderComboBox.Location = New System.Drawing.Point(68, 50)
        Me.FolderComboBox.Name = "cboFolder"
        Me.FolderComboBox.Size = New System.Drawing.Size(159, 22)
        Me.FolderComboBox.TabIndex = 2
        '
        'TypeComboBox
        '
        Me.TypeComboBox.Location = New System.Drawing.Point(68, 106)
        Me.TypeComboBox.Name = "cboType"
        Me.TypeComboBox.Size = New System.Drawing.Size(159, 22)
        Me.TypeComboBox.TabIndex = 4
        '
        'TypeLabel
        '
        Me.TypeLabel.Location = New System.Drawing.Point(3, 107)
        Me.TypeLabel.Name = "Label4"
        Me.TypeLabel.Size = New System.Drawing.Size(59, 21)
        Me.TypeLabel.Text = "Type :"
        '
        'LocationLabel
        '
        Me.LocationLabel.Location = New System.Drawing.Point(3, 51)
        Me.LocationLabel.Name = "Label2"
        Me.LocationLabel.Size = New System.Drawing.Size(59, 21)
        Me.LocationLabel.Text = "Folder :"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(68, 78)
        Me.NameTextBox.MaxLength = 100
        Me.NameTextBox.Name = "txtNaam"
        Me.NameTextBox.Size = New System.Drawing.Size(159, 21)
        Me.NameTextBox.TabIndex = 3
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(3, 78)
        Me.NameLabel.Name = "Label1"
        Me.NameLabel.Size = New System.Drawing.Size(59, 21)
        Me.NameLabel.Text = "Name :"
        '
        'LocationComboBox
        '
        Me.LocationComboBox.Location = New System.Drawing.Point(68, 22)
        Me.LocationComboBox.Name = "cboLocation"
        Me.LocationComboBox.Size = New System.Drawing.Size(159, 22)
        Me.LocationComboBox.TabIndex = 1
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(3, 23)
        Me.TitleLabel.Name = "Label12"
        Me.TitleLabel.Size = New System.Drawing.Size(59, 21)
        Me.TitleLabel.Text = "Root :"
        '
        'FolderLabel
        '
        Me.FolderLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FolderLabel.Location = New System.Drawing.Point(3, 5)
        Me.FolderLabel.Name = "Label3"
        Me.FolderLabel.Size = New System.Drawing.Size(85, 21)
        Me.FolderLabel.Text = "Save Datafile to :"
        '
        'FileSaveForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frm202"
        Me.Text = "Save Datafile"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents LocationLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents LocationComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents FolderLabel As System.Windows.Forms.Label
    Friend WithEvents FolderComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ActionMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SoftInputPanel As Microsoft.WindowsCE.Forms.InputPanel
End Class
End Namespace

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SampleEntryForm3
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Private mnuMenu As System.Windows.Forms.MainMenu

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mnuMenu = New System.Windows.Forms.MainMenu
        Me.NextMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuButton = New System.Windows.Forms.MenuItem
        Me.ViewMenuItem = New System.Windows.Forms.MenuItem
        Me.ViewSampleNamePlanMenuItem = New System.Windows.Forms.MenuItem
        Me.SampleMenuItem = New System.Windows.Forms.MenuItem
        Me.ShowFullLineMenuItem = New System.Windows.Forms.MenuItem
        Me.ShowSampleRemarkMenuItem = New System.Windows.Forms.MenuItem
        Me.EditSampleMenuItem = New System.Windows.Forms.MenuItem
        Me.MoveSampleUpMenuItem = New System.Windows.Forms.MenuItem
        Me.MoveSampleDownMenuItem = New System.Windows.Forms.MenuItem
        Me.DeleteSampleMenuItem = New System.Windows.Forms.MenuItem
        Me.FileMenuItem = New System.Windows.Forms.MenuItem
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.PackingTextBox = New System.Windows.Forms.TextBox
        Me.PackingComboBox = New System.Windows.Forms.ComboBox
        Me.UpdateAfterEditButton = New System.Windows.Forms.Button
        Me.BarcodesButton = New System.Windows.Forms.Button
        Me.NameLabel = New System.Windows.Forms.Label
        Me.SampleHeaderLabel = New System.Windows.Forms.Label
        Me.SampleRemarkTextBox = New System.Windows.Forms.TextBox
        Me.SampleRemarkLabel = New System.Windows.Forms.Label
        Me.SampleListBox = New System.Windows.Forms.ListBox
        Me.SampleNameTextBox = New System.Windows.Forms.TextBox
        Me.SampleSizeUnitLabel = New System.Windows.Forms.Label
        Me.SampleSizeDecimalTextBox = New System.Windows.Forms.TextBox
        Me.SampleSizeTextBox = New System.Windows.Forms.TextBox
        Me.SizeCaptionLabel = New System.Windows.Forms.Label
        Me.NameCaptionLabel = New System.Windows.Forms.Label
        Me.SampleIdLabel = New System.Windows.Forms.Label
        Me.IdCaptionLabel = New System.Windows.Forms.Label
        Me.RemarkCaptionLabel = New System.Windows.Forms.Label
        Me.AddButton = New System.Windows.Forms.Button
        Me.SampleCaptionLabel = New System.Windows.Forms.Label
        Me.BatchIdLabel = New System.Windows.Forms.Label
        Me.BatchHeaderLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.LocalInputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMenu
        '
        Me.mnuMenu.MenuItems.Add(Me.NextMenuItem)
        Me.mnuMenu.MenuItems.Add(Me.MenuButton)
        '
        'NextMenuItem
        '
        Me.NextMenuItem.Text = Resources.StringDecoder.GetString(1261223048)
        '
        'MenuButton
        '
        Me.MenuButton.MenuItems.Add(Me.ViewMenuItem)
        Me.MenuButton.MenuItems.Add(Me.SampleMenuItem)
        Me.MenuButton.MenuItems.Add(Me.FileMenuItem)
        Me.MenuButton.Text = [Shared].StringDecryptor.DecodeString(1261222927)
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.MenuItems.Add(Me.ViewSampleNamePlanMenuItem)
        Me.ViewMenuItem.Text = [Shared].StringDecryptor.DecodeString(1261223357)
        '
        'ViewSampleNamePlanMenuItem
        '
        Me.ViewSampleNamePlanMenuItem.Text = Resources.StringDecoder3.GetString(1261223498)
        '
        'SampleMenuItem
        '
        Me.SampleMenuItem.MenuItems.Add(Me.ShowFullLineMenuItem)
        Me.SampleMenuItem.MenuItems.Add(Me.ShowSampleRemarkMenuItem)
        Me.SampleMenuItem.MenuItems.Add(Me.EditSampleMenuItem)
        Me.SampleMenuItem.MenuItems.Add(Me.MoveSampleUpMenuItem)
        Me.SampleMenuItem.MenuItems.Add(Me.MoveSampleDownMenuItem)
        Me.SampleMenuItem.MenuItems.Add(Me.DeleteSampleMenuItem)
        Me.SampleMenuItem.Text = Resources.StringDecoder2.Decode(1261223455)
        '
        'ShowFullLineMenuItem
        '
        Me.ShowFullLineMenuItem.Text = [Shared].StringDecoder3.DecodeString(490695646)
        '
        'ShowSampleRemarkMenuItem
        '
        Me.ShowSampleRemarkMenuItem.Text = [Shared].StringDecoder.Decode(490695635)
        '
        'EditSampleMenuItem
        '
        Me.EditSampleMenuItem.Text = [Shared].StringDecoder2.DecodeString(490695584)
        '
        'MoveSampleUpMenuItem
        '
        Me.MoveSampleUpMenuItem.Text = [Shared].StringDecryptor.DecodeString(1261223530)
        '
        'MoveSampleDownMenuItem
        '
        Me.MoveSampleDownMenuItem.Text = Resources.StringDecoder3.GetString(1261223425)
        '
        'DeleteSampleMenuItem
        '
        Me.DeleteSampleMenuItem.Text = Resources.StringDecoder.GetString(1261223547)
        '
        'FileMenuItem
        '
        Me.FileMenuItem.MenuItems.Add(Me.SaveMenuItem)
        Me.FileMenuItem.Text = Resources.StringDecoder.GetString(1261222958)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Text = Resources.CharTable.Decrypt(1261223013)
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.PackingTextBox)
        Me.BackgroundPanel.Controls.Add(Me.PackingComboBox)
        Me.BackgroundPanel.Controls.Add(Me.UpdateAfterEditButton)
        Me.BackgroundPanel.Controls.Add(Me.BarcodesButton)
        Me.BackgroundPanel.Controls.Add(Me.NameLabel)
        Me.BackgroundPanel.Controls.Add(Me.SampleHeaderLabel)
        Me.BackgroundPanel.Controls.Add(Me.SampleRemarkTextBox)
        Me.BackgroundPanel.Controls.Add(Me.SampleRemarkLabel)
        Me.BackgroundPanel.Controls.Add(Me.SampleListBox)
        Me.BackgroundPanel.Controls.Add(Me.SampleNameTextBox)
        Me.BackgroundPanel.Controls.Add(Me.SampleSizeUnitLabel)
        Me.BackgroundPanel.Controls.Add(Me.SampleSizeDecimalTextBox)
        Me.BackgroundPanel.Controls.Add(Me.SampleSizeTextBox)
        Me.BackgroundPanel.Controls.Add(Me.SizeCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.NameCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.SampleIdLabel)
        Me.BackgroundPanel.Controls.Add(Me.IdCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.RemarkCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.AddButton)
        Me.BackgroundPanel.Controls.Add(Me.SampleCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.BatchIdLabel)
        Me.BackgroundPanel.Controls.Add(Me.BatchHeaderLabel)
        Me.BackgroundPanel.Controls.Add(Me.TitleLabel)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = Resources.StringDecoder2.Decode(1261223017)
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'PackingTextBox
        '
        Me.PackingTextBox.Location = New System.Drawing.Point(100, 61)
        Me.PackingTextBox.MaxLength = 100
        Me.PackingTextBox.Name = Resources.CharTable.Decrypt(1261223445)
        Me.PackingTextBox.Size = New System.Drawing.Size(135, 21)
        Me.PackingTextBox.TabIndex = 1001
        Me.PackingTextBox.Visible = False
        '
        'PackingComboBox
        '
        Me.PackingComboBox.Location = New System.Drawing.Point(100, 61)
        Me.PackingComboBox.Name = [Shared].StringDecoder2.DecodeString(490695587)
        Me.PackingComboBox.Size = New System.Drawing.Size(135, 22)
        Me.PackingComboBox.TabIndex = 4
        '
        'UpdateAfterEditButton
        '
        Me.UpdateAfterEditButton.Location = New System.Drawing.Point(4, 142)
        Me.UpdateAfterEditButton.Name = Resources.StringDecoder2.Decode(1261223454)
        Me.UpdateAfterEditButton.Size = New System.Drawing.Size(117, 20)
        Me.UpdateAfterEditButton.TabIndex = 30
        Me.UpdateAfterEditButton.Text = Resources.StringDecoder2.Decode(1261223372)
        Me.UpdateAfterEditButton.Visible = False
        '
        'BarcodesButton
        '
        Me.BarcodesButton.Location = New System.Drawing.Point(127, 142)
        Me.BarcodesButton.Name = [Shared].StringDecoder.Decode(490695634)
        Me.BarcodesButton.Size = New System.Drawing.Size(108, 20)
        Me.BarcodesButton.TabIndex = 7
        Me.BarcodesButton.Text = [Shared].StringDecoder3.DecodeString(490694864)
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(89, 3)
        Me.NameLabel.Name = [Shared].StringDecoder.Decode(490695586)
        Me.NameLabel.Size = New System.Drawing.Size(146, 17)
        Me.NameLabel.Text = Resources.CharTable.Decrypt(1261223023)
        '
        'SampleHeaderLabel
        '
        Me.SampleHeaderLabel.Location = New System.Drawing.Point(48, 3)
        Me.SampleHeaderLabel.Name = Resources.StringDecoder2.Decode(1261223441)
        Me.SampleHeaderLabel.Size = New System.Drawing.Size(49, 16)
        Me.SampleHeaderLabel.Text = [Shared].StringDecoder.Decode(490694924)
        '
        'SampleRemarkTextBox
        '
        Me.SampleRemarkTextBox.Location = New System.Drawing.Point(4, 98)
        Me.SampleRemarkTextBox.MaxLength = 250
        Me.SampleRemarkTextBox.Multiline = True
        Me.SampleRemarkTextBox.Name = [Shared].StringDecoder3.DecodeString(490695641)
        Me.SampleRemarkTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SampleRemarkTextBox.Size = New System.Drawing.Size(231, 39)
        Me.SampleRemarkTextBox.TabIndex = 5
        '
        'SampleRemarkLabel
        '
        Me.SampleRemarkLabel.Location = New System.Drawing.Point(4, 83)
        Me.SampleRemarkLabel.Name = Resources.StringDecoder2.Decode(1261223449)
        Me.SampleRemarkLabel.Size = New System.Drawing.Size(155, 18)
        Me.SampleRemarkLabel.Text = Resources.StringDecoder3.GetString(1261223424)
        '
        'SampleListBox
        '
        Me.SampleListBox.Items.Add([Shared].StringDecoder2.DecodeString(490695586))
        Me.SampleListBox.Location = New System.Drawing.Point(4, 178)
        Me.SampleListBox.Name = Resources.CharTable.Decrypt(1261223444)
        Me.SampleListBox.Size = New System.Drawing.Size(233, 86)
        Me.SampleListBox.TabIndex = 8
        '
        'SampleNameTextBox
        '
        Me.SampleNameTextBox.Location = New System.Drawing.Point(158, 21)
        Me.SampleNameTextBox.MaxLength = 100
        Me.SampleNameTextBox.Name = [Shared].StringDecoder2.DecodeString(490695613)
        Me.SampleNameTextBox.Size = New System.Drawing.Size(77, 21)
        Me.SampleNameTextBox.TabIndex = 1
        '
        'SampleSizeUnitLabel
        '
        Me.SampleSizeUnitLabel.Location = New System.Drawing.Point(155, 43)
        Me.SampleSizeUnitLabel.Name = Resources.StringDecoder.GetString(1261223546)
        Me.SampleSizeUnitLabel.Size = New System.Drawing.Size(38, 20)
        Me.SampleSizeUnitLabel.Text = Resources.StringDecoder2.Decode(1261223113)
        '
        'SampleSizeDecimalTextBox
        '
        Me.SampleSizeDecimalTextBox.Location = New System.Drawing.Point(132, 41)
        Me.SampleSizeDecimalTextBox.MaxLength = 2
        Me.SampleSizeDecimalTextBox.Multiline = True
        Me.SampleSizeDecimalTextBox.Name = Resources.CharTable.Decrypt(1261223447)
        Me.SampleSizeDecimalTextBox.Size = New System.Drawing.Size(20, 21)
        Me.SampleSizeDecimalTextBox.TabIndex = 3
        '
        'SampleSizeTextBox
        '
        Me.SampleSizeTextBox.Location = New System.Drawing.Point(100, 41)
        Me.SampleSizeTextBox.MaxLength = 3
        Me.SampleSizeTextBox.Multiline = True
        Me.SampleSizeTextBox.Name = [Shared].StringDecoder3.DecodeString(490695640)
        Me.SampleSizeTextBox.Size = New System.Drawing.Size(28, 21)
        Me.SampleSizeTextBox.TabIndex = 2
        Me.SampleSizeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SampleSizeTextBox.WordWrap = False
        '
        'SizeCaptionLabel
        '
        Me.SizeCaptionLabel.Location = New System.Drawing.Point(127, 43)
        Me.SizeCaptionLabel.Name = [Shared].StringDecoder2.DecodeString(490695612)
        Me.SizeCaptionLabel.Size = New System.Drawing.Size(10, 20)
        Me.SizeCaptionLabel.Text = Resources.StringDecoder3.GetString(1261223239)
        '
        'NameCaptionLabel
        '
        Me.NameCaptionLabel.Location = New System.Drawing.Point(110, 23)
        Me.NameCaptionLabel.Name = Resources.CharTable.Decrypt(1261223007)
        Me.NameCaptionLabel.Size = New System.Drawing.Size(49, 16)
        Me.NameCaptionLabel.Text = [Shared].StringDecoder3.DecodeString(490695569)
        '
        'SampleIdLabel
        '
        Me.SampleIdLabel.Location = New System.Drawing.Point(65, 23)
        Me.SampleIdLabel.Name = [Shared].StringDecoder2.DecodeString(490695615)
        Me.SampleIdLabel.Size = New System.Drawing.Size(39, 16)
        Me.SampleIdLabel.Text = Resources.StringDecoder3.GetString(1261223427)
        '
        'IdCaptionLabel
        '
        Me.IdCaptionLabel.Location = New System.Drawing.Point(4, 23)
        Me.IdCaptionLabel.Name = Resources.StringDecoder.GetString(1261222991)
        Me.IdCaptionLabel.Size = New System.Drawing.Size(55, 16)
        Me.IdCaptionLabel.Text = Resources.StringDecoder2.Decode(1261223448)
        '
        'RemarkCaptionLabel
        '
        Me.RemarkCaptionLabel.Location = New System.Drawing.Point(4, 43)
        Me.RemarkCaptionLabel.Name = [Shared].StringDecoder3.DecodeString(490695643)
        Me.RemarkCaptionLabel.Size = New System.Drawing.Size(105, 20)
        Me.RemarkCaptionLabel.Text = [Shared].StringDecoder2.DecodeString(490695614)
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(4, 142)
        Me.AddButton.Name = Resources.CharTable.Decrypt(1261223446)
        Me.AddButton.Size = New System.Drawing.Size(117, 20)
        Me.AddButton.TabIndex = 6
        Me.AddButton.Text = Resources.StringDecoder.GetString(1261223368)
        '
        'SampleCaptionLabel
        '
        Me.SampleCaptionLabel.Location = New System.Drawing.Point(4, 164)
        Me.SampleCaptionLabel.Name = [Shared].StringDecoder.Decode(490695073)
        Me.SampleCaptionLabel.Size = New System.Drawing.Size(144, 20)
        Me.SampleCaptionLabel.Text = Resources.CharTable.Decrypt(1261223441)
        '
        'BatchIdLabel
        '
        Me.BatchIdLabel.Location = New System.Drawing.Point(25, 3)
        Me.BatchIdLabel.Name = Resources.StringDecoder2.Decode(1261223302)
        Me.BatchIdLabel.Size = New System.Drawing.Size(25, 16)
        Me.BatchIdLabel.Text = [Shared].StringDecoder.Decode(490694724)
        '
        'BatchHeaderLabel
        '
        Me.BatchHeaderLabel.Location = New System.Drawing.Point(4, 3)
        Me.BatchHeaderLabel.Name = [Shared].StringDecoder.Decode(490695041)
        Me.BatchHeaderLabel.Size = New System.Drawing.Size(25, 16)
        Me.BatchHeaderLabel.Text = [Shared].StringDecryptor.DecodeString(1261223412)
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(4, 61)
        Me.TitleLabel.Name = Resources.StringDecoder3.GetString(1261223092)
        Me.TitleLabel.Size = New System.Drawing.Size(105, 20)
        Me.TitleLabel.Text = Resources.CharTable.Decrypt(1261223440)
        '
        'SampleEntryForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.mnuMenu
        Me.Name = Resources.StringDecoder.GetString(1261223429)
        Me.Text = [Shared].StringDecoder.Decode(490695661)
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents NextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuButton As System.Windows.Forms.MenuItem
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents BatchHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents SampleHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents SampleRemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SampleRemarkLabel As System.Windows.Forms.Label
    Friend WithEvents SampleListBox As System.Windows.Forms.ListBox
    Friend WithEvents SampleNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SampleSizeUnitLabel As System.Windows.Forms.Label
    Friend WithEvents SampleSizeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SampleSizeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SizeCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents NameCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SampleIdLabel As System.Windows.Forms.Label
    Friend WithEvents IdCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents RemarkCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents SampleCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LocalInputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents SampleMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EditSampleMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MoveSampleUpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MoveSampleDownMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteSampleMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ShowSampleRemarkMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BarcodesButton As System.Windows.Forms.Button
    Friend WithEvents ViewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ViewSampleNamePlanMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ShowFullLineMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents UpdateAfterEditButton As System.Windows.Forms.Button
    Friend WithEvents PackingTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PackingComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label

End Class
End Namespace

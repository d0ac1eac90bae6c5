Namespace EvraNo
Partial Class SmartFieldForm4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.OtherDeviation2Text = New System.Windows.Forms.TextBox
        Me.OtherDeviation3Text = New System.Windows.Forms.TextBox
        Me.OtherDeviation1Text = New System.Windows.Forms.TextBox
        Me.OtherDeviation3BCheck = New System.Windows.Forms.CheckBox
        Me.OtherDeviation3LCheck = New System.Windows.Forms.CheckBox
        Me.OtherDeviation3UCheck = New System.Windows.Forms.CheckBox
        Me.OtherDeviation3SCheck = New System.Windows.Forms.CheckBox
        Me.OtherDeviation3MCheck = New System.Windows.Forms.CheckBox
        Me.OtherDeviation3ZCheck = New System.Windows.Forms.CheckBox
        Me.ContentCheckBox = New System.Windows.Forms.CheckBox
        Me.ArchiveCheckBox = New System.Windows.Forms.CheckBox
        Me.ExportCheckBox = New System.Windows.Forms.CheckBox
        Me.PrintCheckBox = New System.Windows.Forms.CheckBox
        Me.SaveCheckBox = New System.Windows.Forms.CheckBox
        Me.ResetCheckBox = New System.Windows.Forms.CheckBox
        Me.ApplyCheckBox = New System.Windows.Forms.CheckBox
        Me.LockCheckBox = New System.Windows.Forms.CheckBox
        Me.HideCheckBox = New System.Windows.Forms.CheckBox
        Me.ShowCheckBox = New System.Windows.Forms.CheckBox
        Me.EnableCheckBox = New System.Windows.Forms.CheckBox
        Me.DisableCheckBox = New System.Windows.Forms.CheckBox
        Me.SelectCheckBox = New System.Windows.Forms.CheckBox
        Me.FilterCheckBox = New System.Windows.Forms.CheckBox
        Me.Check01 = New System.Windows.Forms.CheckBox
        Me.Check02 = New System.Windows.Forms.CheckBox
        Me.Check03 = New System.Windows.Forms.CheckBox
        Me.Check04 = New System.Windows.Forms.CheckBox
        Me.Check05 = New System.Windows.Forms.CheckBox
        Me.Check06 = New System.Windows.Forms.CheckBox
        Me.Check07 = New System.Windows.Forms.CheckBox
        Me.Check08 = New System.Windows.Forms.CheckBox
        Me.Check09 = New System.Windows.Forms.CheckBox
        Me.Check10 = New System.Windows.Forms.CheckBox
        Me.Check11 = New System.Windows.Forms.CheckBox
        Me.Check12 = New System.Windows.Forms.CheckBox
        Me.Check13 = New System.Windows.Forms.CheckBox
        Me.Check14 = New System.Windows.Forms.CheckBox
        Me.Check15 = New System.Windows.Forms.CheckBox
        Me.Check16 = New System.Windows.Forms.CheckBox
        Me.Check17 = New System.Windows.Forms.CheckBox
        Me.Check18 = New System.Windows.Forms.CheckBox
        Me.Check19 = New System.Windows.Forms.CheckBox
        Me.Check20 = New System.Windows.Forms.CheckBox
        Me.Check21 = New System.Windows.Forms.CheckBox
        Me.Check22 = New System.Windows.Forms.CheckBox
        Me.Check23 = New System.Windows.Forms.CheckBox
        Me.Check24 = New System.Windows.Forms.CheckBox
        Me.Check25 = New System.Windows.Forms.CheckBox
        Me.Check26 = New System.Windows.Forms.CheckBox
        Me.Check27 = New System.Windows.Forms.CheckBox
        Me.Check28 = New System.Windows.Forms.CheckBox
        Me.Check29 = New System.Windows.Forms.CheckBox
        Me.Check30 = New System.Windows.Forms.CheckBox
        Me.Check31 = New System.Windows.Forms.CheckBox
        Me.Check32 = New System.Windows.Forms.CheckBox
        Me.Check33 = New System.Windows.Forms.CheckBox
        Me.Check34 = New System.Windows.Forms.CheckBox
        Me.Check35 = New System.Windows.Forms.CheckBox
        Me.Check36 = New System.Windows.Forms.CheckBox
        Me.Check37 = New System.Windows.Forms.CheckBox
        Me.Check38 = New System.Windows.Forms.CheckBox
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.Check39 = New System.Windows.Forms.CheckBox
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.HintLabel = New System.Windows.Forms.Label
        Me.DetailLabel = New System.Windows.Forms.Label
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.ErrorLabel = New System.Windows.Forms.Label
        Me.Check40 = New System.Windows.Forms.CheckBox
        Me.Check41 = New System.Windows.Forms.CheckBox
        Me.Check42 = New System.Windows.Forms.CheckBox
        Me.Check43 = New System.Windows.Forms.CheckBox
        Me.Check44 = New System.Windows.Forms.CheckBox
        Me.Check45 = New System.Windows.Forms.CheckBox
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.FooterLabel = New System.Windows.Forms.Label
        Me.Check46 = New System.Windows.Forms.CheckBox
        Me.Check47 = New System.Windows.Forms.CheckBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.ValueLabel = New System.Windows.Forms.Label
        Me.PrefixLabel = New System.Windows.Forms.Label
        Me.SuffixLabel = New System.Windows.Forms.Label
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.WarningLabel = New System.Windows.Forms.Label
        Me.ToolLabel = New System.Windows.Forms.Label
        Me.HelpLabel = New System.Windows.Forms.Label
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.LogLabel = New System.Windows.Forms.Label
        Me.ClockLabel = New System.Windows.Forms.Label
        Me.ItemLabel = New System.Windows.Forms.Label
        Me.TimerLabel = New System.Windows.Forms.Label
        Me.ProgressLabel = New System.Windows.Forms.Label
        Me.CountLabel = New System.Windows.Forms.Label
        Me.SummaryLabel = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.OtherDeviation1Combo = New System.Windows.Forms.ComboBox
        Me.OtherDeviation2Combo = New System.Windows.Forms.ComboBox
        Me.OtherDeviation3Combo = New System.Windows.Forms.ComboBox
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.MainNavMenu = New System.Windows.Forms.MainMenu
        Me.FileMenuItem = New System.Windows.Forms.MenuItem
        Me.EditMenuItem = New System.Windows.Forms.MenuItem
        Me.ContextMenu = New System.Windows.Forms.MenuItem
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.OtherDeviation2Text)
        Me.ContentPanel.Controls.Add(Me.OtherDeviation3Text)
        Me.ContentPanel.Controls.Add(Me.OtherDeviation1Text)
        Me.ContentPanel.Controls.Add(Me.OtherDeviation3BCheck)
        Me.ContentPanel.Controls.Add(Me.OtherDeviation3LCheck)
        Me.ContentPanel.Controls.Add(Me.OtherDeviation3UCheck)
        Me.ContentPanel.Controls.Add(Me.OtherDeviation3SCheck)
        Me.ContentPanel.Controls.Add(Me.OtherDeviation3MCheck)
        Me.ContentPanel.Controls.Add(Me.OtherDeviation3ZCheck)
        Me.ContentPanel.Controls.Add(Me.ContentCheckBox)
        Me.ContentPanel.Controls.Add(Me.ArchiveCheckBox)
        Me.ContentPanel.Controls.Add(Me.ExportCheckBox)
        Me.ContentPanel.Controls.Add(Me.PrintCheckBox)
        Me.ContentPanel.Controls.Add(Me.SaveCheckBox)
        Me.ContentPanel.Controls.Add(Me.ResetCheckBox)
        Me.ContentPanel.Controls.Add(Me.ApplyCheckBox)
        Me.ContentPanel.Controls.Add(Me.LockCheckBox)
        Me.ContentPanel.Controls.Add(Me.HideCheckBox)
        Me.ContentPanel.Controls.Add(Me.ShowCheckBox)
        Me.ContentPanel.Controls.Add(Me.EnableCheckBox)
        Me.ContentPanel.Controls.Add(Me.DisableCheckBox)
        Me.ContentPanel.Controls.Add(Me.SelectCheckBox)
        Me.ContentPanel.Controls.Add(Me.FilterCheckBox)
        Me.ContentPanel.Controls.Add(Me.Check01)
        Me.ContentPanel.Controls.Add(Me.Check02)
        Me.ContentPanel.Controls.Add(Me.Check03)
        Me.ContentPanel.Controls.Add(Me.Check04)
        Me.ContentPanel.Controls.Add(Me.Check05)
        Me.ContentPanel.Controls.Add(Me.Check06)
        Me.ContentPanel.Controls.Add(Me.Check07)
        Me.ContentPanel.Controls.Add(Me.Check08)
        Me.ContentPanel.Controls.Add(Me.Check09)
        Me.ContentPanel.Controls.Add(Me.Check10)
        Me.ContentPanel.Controls.Add(Me.Check11)
        Me.ContentPanel.Controls.Add(Me.Check12)
        Me.ContentPanel.Controls.Add(Me.Check13)
        Me.ContentPanel.Controls.Add(Me.Check14)
        Me.ContentPanel.Controls.Add(Me.Check15)
        Me.ContentPanel.Controls.Add(Me.Check16)
        Me.ContentPanel.Controls.Add(Me.Check17)
        Me.ContentPanel.Controls.Add(Me.Check18)
        Me.ContentPanel.Controls.Add(Me.Check19)
        Me.ContentPanel.Controls.Add(Me.Check20)
        Me.ContentPanel.Controls.Add(Me.Check21)
        Me.ContentPanel.Controls.Add(Me.Check22)
        Me.ContentPanel.Controls.Add(Me.Check23)
        Me.ContentPanel.Controls.Add(Me.Check24)
        Me.ContentPanel.Controls.Add(Me.Check25)
        Me.ContentPanel.Controls.Add(Me.Check26)
        Me.ContentPanel.Controls.Add(Me.Check27)
        Me.ContentPanel.Controls.Add(Me.Check28)
        Me.ContentPanel.Controls.Add(Me.Check29)
        Me.ContentPanel.Controls.Add(Me.Check30)
        Me.ContentPanel.Controls.Add(Me.Check31)
        Me.ContentPanel.Controls.Add(Me.Check32)
        Me.ContentPanel.Controls.Add(Me.Check33)
        Me.ContentPanel.Controls.Add(Me.Check34)
        Me.ContentPanel.Controls.Add(Me.Check35)
        Me.ContentPanel.Controls.Add(Me.Check36)
        Me.ContentPanel.Controls.Add(Me.Check37)
        Me.ContentPanel.Controls.Add(Me.Check38)
        Me.ContentPanel.Controls.Add(Me.HeaderLabel)
        Me.ContentPanel.Controls.Add(Me.Check39)
        Me.ContentPanel.Controls.Add(Me.StatusLabel)
        Me.ContentPanel.Controls.Add(Me.HintLabel)
        Me.ContentPanel.Controls.Add(Me.DetailLabel)
        Me.ContentPanel.Controls.Add(Me.NoteLabel)
        Me.ContentPanel.Controls.Add(Me.ErrorLabel)
        Me.ContentPanel.Controls.Add(Me.Check40)
        Me.ContentPanel.Controls.Add(Me.Check41)
        Me.ContentPanel.Controls.Add(Me.Check42)
        Me.ContentPanel.Controls.Add(Me.Check43)
        Me.ContentPanel.Controls.Add(Me.Check44)
        Me.ContentPanel.Controls.Add(Me.Check45)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel)
        Me.ContentPanel.Controls.Add(Me.FooterLabel)
        Me.ContentPanel.Controls.Add(Me.Check46)
        Me.ContentPanel.Controls.Add(Me.Check47)
        Me.ContentPanel.Controls.Add(Me.TitleLabel)
        Me.ContentPanel.Controls.Add(Me.ValueLabel)
        Me.ContentPanel.Controls.Add(Me.PrefixLabel)
        Me.ContentPanel.Controls.Add(Me.SuffixLabel)
        Me.ContentPanel.Controls.Add(Me.MessageLabel)
        Me.ContentPanel.Controls.Add(Me.WarningLabel)
        Me.ContentPanel.Controls.Add(Me.ToolLabel)
        Me.ContentPanel.Controls.Add(Me.HelpLabel)
        Me.ContentPanel.Controls.Add(Me.InfoLabel)
        Me.ContentPanel.Controls.Add(Me.LogLabel)
        Me.ContentPanel.Controls.Add(Me.ClockLabel)
        Me.ContentPanel.Controls.Add(Me.ItemLabel)
        Me.ContentPanel.Controls.Add(Me.TimerLabel)
        Me.ContentPanel.Controls.Add(Me.ProgressLabel)
        Me.ContentPanel.Controls.Add(Me.CountLabel)
        Me.ContentPanel.Controls.Add(Me.SummaryLabel)
        Me.ContentPanel.Controls.Add(Me.TextBox1)
        Me.ContentPanel.Controls.Add(Me.OtherDeviation1Combo)
        Me.ContentPanel.Controls.Add(Me.OtherDeviation2Combo)
        Me.ContentPanel.Controls.Add(Me.OtherDeviation3Combo)
        Me.ContentPanel.Controls.Add(Me.SubtitleLabel)
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = "ControlArrayPanel_1"
        Me.ContentPanel.Size = New System.Drawing.Size(240, 268)
        '
        'OtherDeviation2Text
        '
        Me.OtherDeviation2Text.Location = New System.Drawing.Point(1, 204)
        Me.OtherDeviation2Text.MaxLength = 100
        Me.OtherDeviation2Text.Name = "ControlArrayTextBox_17"
        Me.OtherDeviation2Text.Size = New System.Drawing.Size(82, 21)
        Me.OtherDeviation2Text.TabIndex = 1002
        Me.OtherDeviation2Text.Visible = False
        '
        'OtherDeviation3Text
        '
        Me.OtherDeviation3Text.Location = New System.Drawing.Point(1, 223)
        Me.OtherDeviation3Text.MaxLength = 100
        Me.OtherDeviation3Text.Name = "ControlArrayTextBox_16"
        Me.OtherDeviation3Text.Size = New System.Drawing.Size(82, 21)
        Me.OtherDeviation3Text.TabIndex = 1003
        Me.OtherDeviation3Text.Visible = False
        '
        'OtherDeviation1Text
        '
        Me.OtherDeviation1Text.Location = New System.Drawing.Point(1, 185)
        Me.OtherDeviation1Text.MaxLength = 100
        Me.OtherDeviation1Text.Name = "ControlArrayTextBox_15"
        Me.OtherDeviation1Text.Size = New System.Drawing.Size(82, 21)
        Me.OtherDeviation1Text.TabIndex = 1001
        Me.OtherDeviation1Text.Visible = False
        '
        'OtherDeviation3BCheck
        '
        Me.OtherDeviation3BCheck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.OtherDeviation3BCheck.Location = New System.Drawing.Point(194, 224)
        Me.OtherDeviation3BCheck.Name = "ControlArrayCheckBox_5"
        Me.OtherDeviation3BCheck.Size = New System.Drawing.Size(19, 19)
        Me.OtherDeviation3BCheck.TabIndex = 68
        '
        'OtherDeviation3LCheck
        '
        Me.OtherDeviation3LCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OtherDeviation3LCheck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.OtherDeviation3LCheck.Location = New System.Drawing.Point(216, 224)
        Me.OtherDeviation3LCheck.Name = "ControlArrayCheckBox_4"
        Me.OtherDeviation3LCheck.Size = New System.Drawing.Size(19, 19)
        Me.OtherDeviation3LCheck.TabIndex = 69
        '
        'OtherDeviation3UCheck
        '
        Me.OtherDeviation3UCheck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.OtherDeviation3UCheck.Location = New System.Drawing.Point(150, 224)
        Me.OtherDeviation3UCheck.Name = "ControlArrayCheckBox_3"
        Me.OtherDeviation3UCheck.Size = New System.Drawing.Size(19, 19)
        Me.OtherDeviation3UCheck.TabIndex = 67
        '
        'OtherDeviation3SCheck
        '
        Me.OtherDeviation3SCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OtherDeviation3SCheck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.OtherDeviation3SCheck.Location = New System.Drawing.Point(128, 224)
        Me.OtherDeviation3SCheck.Name = "ControlArrayCheckBox_0"
        Me.OtherDeviation3SCheck.Size = New System.Drawing.Size(19, 19)
        Me.OtherDeviation3SCheck.TabIndex = 66
        '
        'OtherDeviation3MCheck
        '
        Me.OtherDeviation3MCheck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.OtherDeviation3MCheck.Location = New System.Drawing.Point(106, 224)
        Me.OtherDeviation3MCheck.Name = "ControlArrayCheckBox_1"
        Me.OtherDeviation3MCheck.Size = New System.Drawing.Size(19, 19)
        Me.OtherDeviation3MCheck.TabIndex = 65
        '
        'OtherDeviation3ZCheck
        '
        Me.OtherDeviation3ZCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OtherDeviation3ZCheck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.OtherDeviation3ZCheck.Location = New System.Drawing.Point(84, 224)
        Me.OtherDeviation3ZCheck.Name = "ControlArrayCheckBox_2"
        Me.OtherDeviation3ZCheck.Size = New System.Drawing.Size(19, 19)
        Me.OtherDeviation3ZCheck.TabIndex = 64
        '
        'ContentCheckBox
        '
        Me.ContentCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ContentCheckBox.Location = New System.Drawing.Point(106, 246)
        Me.ContentCheckBox.Name = "Checkbox18"
        Me.ContentCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ContentCheckBox.TabIndex = 70
        '
        'ArchiveCheckBox
        '
        Me.ArchiveCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ArchiveCheckBox.Location = New System.Drawing.Point(194, 204)
        Me.ArchiveCheckBox.Name = "ControlArrayCheckBox_138"
        Me.ArchiveCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ArchiveCheckBox.TabIndex = 61
        '
        'ExportCheckBox
        '
        Me.ExportCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ExportCheckBox.Location = New System.Drawing.Point(150, 204)
        Me.ExportCheckBox.Name = "ControlArrayCheckBox_169"
        Me.ExportCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ExportCheckBox.TabIndex = 60
        '
        'PrintCheckBox
        '
        Me.PrintCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.PrintCheckBox.Location = New System.Drawing.Point(106, 204)
        Me.PrintCheckBox.Name = "ControlArrayCheckBox_137"
        Me.PrintCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.PrintCheckBox.TabIndex = 58
        '
        'SaveCheckBox
        '
        Me.SaveCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SaveCheckBox.Location = New System.Drawing.Point(194, 166)
        Me.SaveCheckBox.Name = "ControlArrayCheckBox_170"
        Me.SaveCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.SaveCheckBox.TabIndex = 47
        '
        'ResetCheckBox
        '
        Me.ResetCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ResetCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ResetCheckBox.Location = New System.Drawing.Point(216, 166)
        Me.ResetCheckBox.Name = "ControlArrayCheckBox_136"
        Me.ResetCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ResetCheckBox.TabIndex = 48
        '
        'ApplyCheckBox
        '
        Me.ApplyCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ApplyCheckBox.Location = New System.Drawing.Point(150, 166)
        Me.ApplyCheckBox.Name = "ControlArrayCheckBox_171"
        Me.ApplyCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ApplyCheckBox.TabIndex = 46
        '
        'LockCheckBox
        '
        Me.LockCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LockCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LockCheckBox.Location = New System.Drawing.Point(128, 166)
        Me.LockCheckBox.Name = "ControlArrayCheckBox_135"
        Me.LockCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.LockCheckBox.TabIndex = 45
        '
        'HideCheckBox
        '
        Me.HideCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.HideCheckBox.Location = New System.Drawing.Point(106, 166)
        Me.HideCheckBox.Name = "ControlArrayCheckBox_172"
        Me.HideCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.HideCheckBox.TabIndex = 44
        '
        'ShowCheckBox
        '
        Me.ShowCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ShowCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ShowCheckBox.Location = New System.Drawing.Point(84, 166)
        Me.ShowCheckBox.Name = "ControlArrayCheckBox_134"
        Me.ShowCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ShowCheckBox.TabIndex = 43
        '
        'EnableCheckBox
        '
        Me.EnableCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.EnableCheckBox.Location = New System.Drawing.Point(194, 185)
        Me.EnableCheckBox.Name = "ControlArrayCheckBox_173"
        Me.EnableCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.EnableCheckBox.TabIndex = 54
        '
        'DisableCheckBox
        '
        Me.DisableCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DisableCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.DisableCheckBox.Location = New System.Drawing.Point(216, 185)
        Me.DisableCheckBox.Name = "ControlArrayCheckBox_6"
        Me.DisableCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.DisableCheckBox.TabIndex = 55
        '
        'SelectCheckBox
        '
        Me.SelectCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SelectCheckBox.Location = New System.Drawing.Point(150, 185)
        Me.SelectCheckBox.Name = "Checkbox5"
        Me.SelectCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.SelectCheckBox.TabIndex = 53
        '
        'FilterCheckBox
        '
        Me.FilterCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FilterCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FilterCheckBox.Location = New System.Drawing.Point(128, 185)
        Me.FilterCheckBox.Name = "ControlArrayCheckBox_17"
        Me.FilterCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.FilterCheckBox.TabIndex = 52
        '
        'Check01
        '
        Me.Check01.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check01.Location = New System.Drawing.Point(106, 185)
        Me.Check01.Name = "ControlArrayCheckBox_14"
        Me.Check01.Size = New System.Drawing.Size(19, 19)
        Me.Check01.TabIndex = 51
        '
        'Check02
        '
        Me.Check02.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check02.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check02.Location = New System.Drawing.Point(84, 185)
        Me.Check02.Name = "ControlArrayCheckBox_11"
        Me.Check02.Size = New System.Drawing.Size(19, 19)
        Me.Check02.TabIndex = 50
        '
        'Check03
        '
        Me.Check03.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check03.Location = New System.Drawing.Point(194, 147)
        Me.Check03.Name = "ControlArrayCheckBox_8"
        Me.Check03.Size = New System.Drawing.Size(19, 19)
        Me.Check03.TabIndex = 41
        '
        'Check04
        '
        Me.Check04.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check04.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check04.Location = New System.Drawing.Point(216, 147)
        Me.Check04.Name = "ControlArrayCheckBox_133"
        Me.Check04.Size = New System.Drawing.Size(19, 19)
        Me.Check04.TabIndex = 42
        '
        'Check05
        '
        Me.Check05.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check05.Location = New System.Drawing.Point(150, 147)
        Me.Check05.Name = "ControlArrayCheckBox_132"
        Me.Check05.Size = New System.Drawing.Size(19, 19)
        Me.Check05.TabIndex = 40
        '
        'Check06
        '
        Me.Check06.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check06.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check06.Location = New System.Drawing.Point(128, 147)
        Me.Check06.Name = "ControlArrayCheckBox_131"
        Me.Check06.Size = New System.Drawing.Size(19, 19)
        Me.Check06.TabIndex = 39
        '
        'Check07
        '
        Me.Check07.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check07.Location = New System.Drawing.Point(106, 147)
        Me.Check07.Name = "ControlArrayCheckBox_130"
        Me.Check07.Size = New System.Drawing.Size(19, 19)
        Me.Check07.TabIndex = 38
        '
        'Check08
        '
        Me.Check08.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check08.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check08.Location = New System.Drawing.Point(84, 147)
        Me.Check08.Name = "ControlArrayCheckBox_129"
        Me.Check08.Size = New System.Drawing.Size(19, 19)
        Me.Check08.TabIndex = 37
        '
        'Check09
        '
        Me.Check09.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check09.Location = New System.Drawing.Point(194, 128)
        Me.Check09.Name = "ControlArrayCheckBox_128"
        Me.Check09.Size = New System.Drawing.Size(19, 19)
        Me.Check09.TabIndex = 35
        '
        'Check10
        '
        Me.Check10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check10.Location = New System.Drawing.Point(216, 128)
        Me.Check10.Name = "ControlArrayCheckBox_127"
        Me.Check10.Size = New System.Drawing.Size(19, 19)
        Me.Check10.TabIndex = 36
        '
        'Check11
        '
        Me.Check11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check11.Location = New System.Drawing.Point(150, 128)
        Me.Check11.Name = "ControlArrayCheckBox_126"
        Me.Check11.Size = New System.Drawing.Size(19, 19)
        Me.Check11.TabIndex = 34
        '
        'Check12
        '
        Me.Check12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check12.Location = New System.Drawing.Point(128, 128)
        Me.Check12.Name = "ControlArrayCheckBox_125"
        Me.Check12.Size = New System.Drawing.Size(19, 19)
        Me.Check12.TabIndex = 33
        '
        'Check13
        '
        Me.Check13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check13.Location = New System.Drawing.Point(106, 128)
        Me.Check13.Name = "ControlArrayCheckBox_124"
        Me.Check13.Size = New System.Drawing.Size(19, 19)
        Me.Check13.TabIndex = 32
        '
        'Check14
        '
        Me.Check14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check14.Location = New System.Drawing.Point(84, 128)
        Me.Check14.Name = "ControlArrayCheckBox_7"
        Me.Check14.Size = New System.Drawing.Size(19, 19)
        Me.Check14.TabIndex = 31
        '
        'Check15
        '
        Me.Check15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check15.Location = New System.Drawing.Point(194, 90)
        Me.Check15.Name = "ControlArrayCheckBox_18"
        Me.Check15.Size = New System.Drawing.Size(19, 19)
        Me.Check15.TabIndex = 23
        '
        'Check16
        '
        Me.Check16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check16.Location = New System.Drawing.Point(216, 90)
        Me.Check16.Name = "ControlArrayCheckBox_16"
        Me.Check16.Size = New System.Drawing.Size(19, 19)
        Me.Check16.TabIndex = 24
        '
        'Check17
        '
        Me.Check17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check17.Location = New System.Drawing.Point(150, 90)
        Me.Check17.Name = "Checkbox11"
        Me.Check17.Size = New System.Drawing.Size(19, 19)
        Me.Check17.TabIndex = 22
        '
        'Check18
        '
        Me.Check18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check18.Location = New System.Drawing.Point(128, 90)
        Me.Check18.Name = "ControlArrayCheckBox_13"
        Me.Check18.Size = New System.Drawing.Size(19, 19)
        Me.Check18.TabIndex = 21
        '
        'Check19
        '
        Me.Check19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check19.Location = New System.Drawing.Point(106, 90)
        Me.Check19.Name = "ControlArrayCheckBox_10"
        Me.Check19.Size = New System.Drawing.Size(19, 19)
        Me.Check19.TabIndex = 20
        '
        'Check20
        '
        Me.Check20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check20.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check20.Location = New System.Drawing.Point(84, 90)
        Me.Check20.Name = "ControlArrayCheckBox_12"
        Me.Check20.Size = New System.Drawing.Size(19, 19)
        Me.Check20.TabIndex = 19
        '
        'Check21
        '
        Me.Check21.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check21.Location = New System.Drawing.Point(194, 109)
        Me.Check21.Name = "ControlArrayCheckBox_9"
        Me.Check21.Size = New System.Drawing.Size(19, 19)
        Me.Check21.TabIndex = 29
        '
        'Check22
        '
        Me.Check22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check22.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check22.Location = New System.Drawing.Point(216, 109)
        Me.Check22.Name = "ControlArrayCheckBox_147"
        Me.Check22.Size = New System.Drawing.Size(19, 19)
        Me.Check22.TabIndex = 30
        '
        'Check23
        '
        Me.Check23.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check23.Location = New System.Drawing.Point(150, 109)
        Me.Check23.Name = "ControlArrayCheckBox_146"
        Me.Check23.Size = New System.Drawing.Size(19, 19)
        Me.Check23.TabIndex = 28
        '
        'Check24
        '
        Me.Check24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check24.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check24.Location = New System.Drawing.Point(128, 109)
        Me.Check24.Name = "ControlArrayCheckBox_145"
        Me.Check24.Size = New System.Drawing.Size(19, 19)
        Me.Check24.TabIndex = 27
        '
        'Check25
        '
        Me.Check25.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check25.Location = New System.Drawing.Point(106, 109)
        Me.Check25.Name = "ControlArrayCheckBox_144"
        Me.Check25.Size = New System.Drawing.Size(19, 19)
        Me.Check25.TabIndex = 26
        '
        'Check26
        '
        Me.Check26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check26.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check26.Location = New System.Drawing.Point(84, 109)
        Me.Check26.Name = "ControlArrayCheckBox_143"
        Me.Check26.Size = New System.Drawing.Size(19, 19)
        Me.Check26.TabIndex = 25
        '
        'Check27
        '
        Me.Check27.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check27.Location = New System.Drawing.Point(194, 71)
        Me.Check27.Name = "ControlArrayCheckBox_142"
        Me.Check27.Size = New System.Drawing.Size(19, 19)
        Me.Check27.TabIndex = 17
        '
        'Check28
        '
        Me.Check28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check28.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check28.Location = New System.Drawing.Point(216, 71)
        Me.Check28.Name = "ControlArrayCheckBox_141"
        Me.Check28.Size = New System.Drawing.Size(19, 19)
        Me.Check28.TabIndex = 18
        '
        'Check29
        '
        Me.Check29.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check29.Location = New System.Drawing.Point(150, 71)
        Me.Check29.Name = "ControlArrayCheckBox_140"
        Me.Check29.Size = New System.Drawing.Size(19, 19)
        Me.Check29.TabIndex = 16
        '
        'Check30
        '
        Me.Check30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check30.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check30.Location = New System.Drawing.Point(128, 71)
        Me.Check30.Name = "ControlArrayCheckBox_166"
        Me.Check30.Size = New System.Drawing.Size(19, 19)
        Me.Check30.TabIndex = 15
        '
        'Check31
        '
        Me.Check31.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check31.Location = New System.Drawing.Point(106, 71)
        Me.Check31.Name = "ControlArrayCheckBox_139"
        Me.Check31.Size = New System.Drawing.Size(19, 19)
        Me.Check31.TabIndex = 14
        '
        'Check32
        '
        Me.Check32.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check32.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check32.Location = New System.Drawing.Point(84, 71)
        Me.Check32.Name = "ControlArrayCheckBox_174"
        Me.Check32.Size = New System.Drawing.Size(19, 19)
        Me.Check32.TabIndex = 13
        '
        'Check33
        '
        Me.Check33.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check33.Location = New System.Drawing.Point(194, 33)
        Me.Check33.Name = "Label67"
        Me.Check33.Size = New System.Drawing.Size(19, 19)
        Me.Check33.TabIndex = 5
        '
        'Check34
        '
        Me.Check34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check34.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check34.Location = New System.Drawing.Point(216, 33)
        Me.Check34.Name = "ControlArrayCheckBox_175"
        Me.Check34.Size = New System.Drawing.Size(19, 19)
        Me.Check34.TabIndex = 6
        '
        'Check35
        '
        Me.Check35.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check35.Location = New System.Drawing.Point(150, 33)
        Me.Check35.Name = "Label63"
        Me.Check35.Size = New System.Drawing.Size(19, 19)
        Me.Check35.TabIndex = 4
        '
        'Check36
        '
        Me.Check36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check36.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check36.Location = New System.Drawing.Point(128, 33)
        Me.Check36.Name = "Label55"
        Me.Check36.Size = New System.Drawing.Size(19, 19)
        Me.Check36.TabIndex = 3
        '
        'Check37
        '
        Me.Check37.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check37.Location = New System.Drawing.Point(106, 33)
        Me.Check37.Name = "Label56"
        Me.Check37.Size = New System.Drawing.Size(19, 19)
        Me.Check37.TabIndex = 2
        '
        'Check38
        '
        Me.Check38.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check38.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check38.Location = New System.Drawing.Point(84, 33)
        Me.Check38.Name = "Label60"
        Me.Check38.Size = New System.Drawing.Size(19, 19)
        Me.Check38.TabIndex = 1
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(4, 247)
        Me.HeaderLabel.Name = "Label47"
        Me.HeaderLabel.Size = New System.Drawing.Size(145, 21)
        Me.HeaderLabel.Text = [Shared].StringDecoder2.DecodeString(490694992)
        '
        'Check39
        '
        Me.Check39.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check39.Location = New System.Drawing.Point(194, 52)
        Me.Check39.Name = "ControlArrayCheckBox_114"
        Me.Check39.Size = New System.Drawing.Size(19, 19)
        Me.Check39.TabIndex = 11
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(4, 149)
        Me.StatusLabel.Name = "Label39"
        Me.StatusLabel.Size = New System.Drawing.Size(76, 21)
        Me.StatusLabel.Text = [Shared].StringDecoder3.DecodeString(490695000)
        '
        'HintLabel
        '
        Me.HintLabel.Location = New System.Drawing.Point(4, 129)
        Me.HintLabel.Name = "Label32"
        Me.HintLabel.Size = New System.Drawing.Size(76, 21)
        Me.HintLabel.Text = Global.Resources.CharTable.Decrypt(1261223074)
        '
        'DetailLabel
        '
        Me.DetailLabel.Location = New System.Drawing.Point(4, 110)
        Me.DetailLabel.Name = "Label22"
        Me.DetailLabel.Size = New System.Drawing.Size(76, 21)
        Me.DetailLabel.Text = [Shared].StringDecoder.Decode(490694789)
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(4, 91)
        Me.NoteLabel.Name = "Label42"
        Me.NoteLabel.Size = New System.Drawing.Size(76, 21)
        Me.NoteLabel.Text = Global.Resources.StringDecoder3.GetString(1261223086)
        '
        'ErrorLabel
        '
        Me.ErrorLabel.Location = New System.Drawing.Point(4, 71)
        Me.ErrorLabel.Name = "Label44"
        Me.ErrorLabel.Size = New System.Drawing.Size(76, 21)
        Me.ErrorLabel.Text = Global.Resources.StringDecoder2.Decode(1261223092)
        '
        'Check40
        '
        Me.Check40.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check40.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check40.Location = New System.Drawing.Point(216, 52)
        Me.Check40.Name = "ControlArrayCheckBox_113"
        Me.Check40.Size = New System.Drawing.Size(19, 19)
        Me.Check40.TabIndex = 12
        '
        'Check41
        '
        Me.Check41.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check41.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check41.Location = New System.Drawing.Point(128, 52)
        Me.Check41.Name = "ControlArrayCheckBox_112"
        Me.Check41.Size = New System.Drawing.Size(19, 19)
        Me.Check41.TabIndex = 9
        '
        'Check42
        '
        Me.Check42.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check42.Location = New System.Drawing.Point(150, 52)
        Me.Check42.Name = "ControlArrayCheckBox_111"
        Me.Check42.Size = New System.Drawing.Size(19, 19)
        Me.Check42.TabIndex = 10
        '
        'Check43
        '
        Me.Check43.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check43.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check43.Location = New System.Drawing.Point(216, 204)
        Me.Check43.Name = "ControlArrayCheckBox_165"
        Me.Check43.Size = New System.Drawing.Size(19, 19)
        Me.Check43.TabIndex = 62
        '
        'Check44
        '
        Me.Check44.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check44.Location = New System.Drawing.Point(106, 52)
        Me.Check44.Name = "ControlArrayCheckBox_159"
        Me.Check44.Size = New System.Drawing.Size(19, 19)
        Me.Check44.TabIndex = 8
        '
        'Check45
        '
        Me.Check45.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check45.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check45.Location = New System.Drawing.Point(84, 52)
        Me.Check45.Name = "ControlArrayCheckBox_109"
        Me.Check45.Size = New System.Drawing.Size(19, 19)
        Me.Check45.TabIndex = 7
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(4, 51)
        Me.CaptionLabel.Name = "Label49"
        Me.CaptionLabel.Size = New System.Drawing.Size(76, 21)
        Me.CaptionLabel.Text = Global.Resources.StringDecoder.GetString(1261223090)
        '
        'FooterLabel
        '
        Me.FooterLabel.Location = New System.Drawing.Point(4, 32)
        Me.FooterLabel.Name = "Label38"
        Me.FooterLabel.Size = New System.Drawing.Size(76, 21)
        Me.FooterLabel.Text = [Shared].StringDecoder3.DecodeString(490694999)
        '
        'Check46
        '
        Me.Check46.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check46.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check46.Location = New System.Drawing.Point(84, 204)
        Me.Check46.Name = "ControlArrayCheckBox_19"
        Me.Check46.Size = New System.Drawing.Size(19, 19)
        Me.Check46.TabIndex = 57
        '
        'Check47
        '
        Me.Check47.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check47.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Check47.Location = New System.Drawing.Point(129, 204)
        Me.Check47.Name = "ControlArrayCheckBox_150"
        Me.Check47.Size = New System.Drawing.Size(19, 19)
        Me.Check47.TabIndex = 59
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TitleLabel.Location = New System.Drawing.Point(216, 19)
        Me.TitleLabel.Name = "ControlArrayCheckBox_121"
        Me.TitleLabel.Size = New System.Drawing.Size(19, 21)
        Me.TitleLabel.Text = [Shared].StringDecoder2.DecodeString(490694994)
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ValueLabel
        '
        Me.ValueLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ValueLabel.Location = New System.Drawing.Point(128, 19)
        Me.ValueLabel.Name = "ControlArrayCheckBox_151"
        Me.ValueLabel.Size = New System.Drawing.Size(19, 21)
        Me.ValueLabel.Text = Global.Resources.CharTable.Decrypt(1261223084)
        Me.ValueLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PrefixLabel
        '
        Me.PrefixLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrefixLabel.Location = New System.Drawing.Point(84, 19)
        Me.PrefixLabel.Name = "ControlArrayCheckBox_120"
        Me.PrefixLabel.Size = New System.Drawing.Size(19, 21)
        Me.PrefixLabel.Text = Global.Resources.StringDecoder2.Decode(1261223095)
        Me.PrefixLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SuffixLabel
        '
        Me.SuffixLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SuffixLabel.Location = New System.Drawing.Point(84, 19)
        Me.SuffixLabel.Name = "ControlArrayCheckBox_152"
        Me.SuffixLabel.Size = New System.Drawing.Size(21, 225)
        '
        'MessageLabel
        '
        Me.MessageLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MessageLabel.Location = New System.Drawing.Point(128, 19)
        Me.MessageLabel.Name = "ControlArrayCheckBox_119"
        Me.MessageLabel.Size = New System.Drawing.Size(21, 225)
        '
        'WarningLabel
        '
        Me.WarningLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.WarningLabel.Location = New System.Drawing.Point(172, 19)
        Me.WarningLabel.Name = "ControlArrayCheckBox_153"
        Me.WarningLabel.Size = New System.Drawing.Size(21, 225)
        '
        'ToolLabel
        '
        Me.ToolLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolLabel.Location = New System.Drawing.Point(216, 19)
        Me.ToolLabel.Name = "ControlArrayCheckBox_118"
        Me.ToolLabel.Size = New System.Drawing.Size(21, 225)
        '
        'HelpLabel
        '
        Me.HelpLabel.Location = New System.Drawing.Point(191, 19)
        Me.HelpLabel.Name = "ControlArrayCheckBox_154"
        Me.HelpLabel.Size = New System.Drawing.Size(21, 21)
        Me.HelpLabel.Text = Global.Resources.StringDecoder3.GetString(1261223082)
        Me.HelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(150, 19)
        Me.InfoLabel.Name = "ControlArrayCheckBox_117"
        Me.InfoLabel.Size = New System.Drawing.Size(21, 21)
        Me.InfoLabel.Text = [Shared].StringDecoder3.DecodeString(490694993)
        Me.InfoLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LogLabel
        '
        Me.LogLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LogLabel.Location = New System.Drawing.Point(168, 2)
        Me.LogLabel.Name = "ControlArrayCheckBox_155"
        Me.LogLabel.Size = New System.Drawing.Size(71, 21)
        Me.LogLabel.Text = Global.Resources.StringDecoder2.Decode(1261223089)
        '
        'ClockLabel
        '
        Me.ClockLabel.Location = New System.Drawing.Point(124, 2)
        Me.ClockLabel.Name = "ControlArrayCheckBox_116"
        Me.ClockLabel.Size = New System.Drawing.Size(48, 21)
        Me.ClockLabel.Text = [Shared].StringDecoder2.DecodeString(490694968)
        '
        'ItemLabel
        '
        Me.ItemLabel.Location = New System.Drawing.Point(104, 19)
        Me.ItemLabel.Name = "ControlArrayCheckBox_156"
        Me.ItemLabel.Size = New System.Drawing.Size(21, 21)
        Me.ItemLabel.Text = Global.Resources.CharTable.Decrypt(1261223081)
        Me.ItemLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TimerLabel
        '
        Me.TimerLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TimerLabel.Location = New System.Drawing.Point(104, 2)
        Me.TimerLabel.Name = "ControlArrayCheckBox_115"
        Me.TimerLabel.Size = New System.Drawing.Size(25, 21)
        Me.TimerLabel.Text = [Shared].StringDecoder2.DecodeString(490694971)
        '
        'ProgressLabel
        '
        Me.ProgressLabel.Location = New System.Drawing.Point(72, 2)
        Me.ProgressLabel.Name = "ControlArrayCheckBox_157"
        Me.ProgressLabel.Size = New System.Drawing.Size(36, 21)
        Me.ProgressLabel.Text = Global.Resources.StringDecoder.GetString(1261223103)
        '
        'CountLabel
        '
        Me.CountLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CountLabel.Location = New System.Drawing.Point(52, 2)
        Me.CountLabel.Name = "Label20"
        Me.CountLabel.Size = New System.Drawing.Size(23, 21)
        Me.CountLabel.Text = Global.Resources.StringDecoder3.GetString(1261223093)
        '
        'SummaryLabel
        '
        Me.SummaryLabel.Location = New System.Drawing.Point(2, 2)
        Me.SummaryLabel.Name = "ControlArrayCheckBox_158"
        Me.SummaryLabel.Size = New System.Drawing.Size(70, 21)
        Me.SummaryLabel.Text = Global.Resources.CharTable.Decrypt(1261223080)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(82, 185)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "ControlArrayTextBox_18"
        Me.TextBox1.Size = New System.Drawing.Size(22, 58)
        Me.TextBox1.TabIndex = 163
        '
        'OtherDeviation1Combo
        '
        Me.OtherDeviation1Combo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.OtherDeviation1Combo.Location = New System.Drawing.Point(1, 185)
        Me.OtherDeviation1Combo.Name = "ControlArrayComboBox_7"
        Me.OtherDeviation1Combo.Size = New System.Drawing.Size(82, 20)
        Me.OtherDeviation1Combo.TabIndex = 49
        '
        'OtherDeviation2Combo
        '
        Me.OtherDeviation2Combo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.OtherDeviation2Combo.Location = New System.Drawing.Point(1, 204)
        Me.OtherDeviation2Combo.Name = "ControlArrayComboBox_8"
        Me.OtherDeviation2Combo.Size = New System.Drawing.Size(82, 20)
        Me.OtherDeviation2Combo.TabIndex = 56
        '
        'OtherDeviation3Combo
        '
        Me.OtherDeviation3Combo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.OtherDeviation3Combo.Location = New System.Drawing.Point(1, 223)
        Me.OtherDeviation3Combo.Name = "Label12"
        Me.OtherDeviation3Combo.Size = New System.Drawing.Size(82, 20)
        Me.OtherDeviation3Combo.TabIndex = 63
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.Location = New System.Drawing.Point(4, 168)
        Me.SubtitleLabel.Name = "Label19"
        Me.SubtitleLabel.Size = New System.Drawing.Size(76, 21)
        Me.SubtitleLabel.Text = Global.Resources.StringDecoder.GetString(1261223102)
        '
        'MainNavMenu
        '
        Me.MainNavMenu.MenuItems.Add(Me.FileMenuItem)
        Me.MainNavMenu.MenuItems.Add(Me.EditMenuItem)
        '
        'FileMenuItem
        '
        Me.FileMenuItem.Text = "Menu"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.MenuItems.Add(Me.ContextMenu)
        Me.EditMenuItem.Text = "Close"
        '
        'ContextMenu
        '
        Me.ContextMenu.MenuItems.Add(Me.SaveMenuItem)
        Me.ContextMenu.Text = "Confirm"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Text = Global.Resources.StringDecoder.GetString(1261223035)
        '
        'SmartFieldForm4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ContentPanel)
        Me.KeyPreview = True
        Me.Menu = Me.MainNavMenu
        Me.Name = "frm303"
        Me.Text = "Checklist Summary"
        Me.ContentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' The controls InitializeComponent creates that SmartFieldForm4.Controls.vb does not declare.
    ''' ContextMenu is a menu item and hides Form.ContextMenu. TextBox1 has no handlers and is
    ''' declared without WithEvents, whose hidden _TextBox1 would clash with _textBox1.
    ''' </summary>
    Friend WithEvents OtherDeviation2Text As System.Windows.Forms.TextBox
    Friend WithEvents OtherDeviation3Text As System.Windows.Forms.TextBox
    Friend WithEvents OtherDeviation1Text As System.Windows.Forms.TextBox
    Friend WithEvents OtherDeviation3BCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OtherDeviation3LCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OtherDeviation3UCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OtherDeviation3SCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OtherDeviation3MCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OtherDeviation3ZCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Check01 As System.Windows.Forms.CheckBox
    Friend WithEvents Check02 As System.Windows.Forms.CheckBox
    Friend WithEvents Check03 As System.Windows.Forms.CheckBox
    Friend WithEvents Check04 As System.Windows.Forms.CheckBox
    Friend WithEvents Check05 As System.Windows.Forms.CheckBox
    Friend WithEvents Check06 As System.Windows.Forms.CheckBox
    Friend WithEvents Check07 As System.Windows.Forms.CheckBox
    Friend WithEvents Check08 As System.Windows.Forms.CheckBox
    Friend WithEvents Check09 As System.Windows.Forms.CheckBox
    Friend WithEvents Check10 As System.Windows.Forms.CheckBox
    Friend WithEvents Check11 As System.Windows.Forms.CheckBox
    Friend WithEvents Check12 As System.Windows.Forms.CheckBox
    Friend WithEvents Check13 As System.Windows.Forms.CheckBox
    Friend WithEvents Check14 As System.Windows.Forms.CheckBox
    Friend WithEvents Check15 As System.Windows.Forms.CheckBox
    Friend WithEvents Check16 As System.Windows.Forms.CheckBox
    Friend WithEvents Check17 As System.Windows.Forms.CheckBox
    Friend WithEvents Check18 As System.Windows.Forms.CheckBox
    Friend WithEvents Check19 As System.Windows.Forms.CheckBox
    Friend WithEvents Check20 As System.Windows.Forms.CheckBox
    Friend WithEvents Check21 As System.Windows.Forms.CheckBox
    Friend WithEvents Check22 As System.Windows.Forms.CheckBox
    Friend WithEvents Check23 As System.Windows.Forms.CheckBox
    Friend WithEvents Check24 As System.Windows.Forms.CheckBox
    Friend WithEvents Check25 As System.Windows.Forms.CheckBox
    Friend WithEvents Check26 As System.Windows.Forms.CheckBox
    Friend WithEvents Check27 As System.Windows.Forms.CheckBox
    Friend WithEvents Check28 As System.Windows.Forms.CheckBox
    Friend WithEvents Check29 As System.Windows.Forms.CheckBox
    Friend WithEvents Check30 As System.Windows.Forms.CheckBox
    Friend WithEvents Check31 As System.Windows.Forms.CheckBox
    Friend WithEvents Check32 As System.Windows.Forms.CheckBox
    Friend WithEvents Check33 As System.Windows.Forms.CheckBox
    Friend WithEvents Check34 As System.Windows.Forms.CheckBox
    Friend WithEvents Check35 As System.Windows.Forms.CheckBox
    Friend WithEvents Check36 As System.Windows.Forms.CheckBox
    Friend WithEvents Check37 As System.Windows.Forms.CheckBox
    Friend WithEvents Check38 As System.Windows.Forms.CheckBox
    Friend WithEvents Check39 As System.Windows.Forms.CheckBox
    Friend WithEvents Check40 As System.Windows.Forms.CheckBox
    Friend WithEvents Check41 As System.Windows.Forms.CheckBox
    Friend WithEvents Check42 As System.Windows.Forms.CheckBox
    Friend WithEvents Check43 As System.Windows.Forms.CheckBox
    Friend WithEvents Check44 As System.Windows.Forms.CheckBox
    Friend WithEvents Check45 As System.Windows.Forms.CheckBox
    Friend WithEvents Check46 As System.Windows.Forms.CheckBox
    Friend WithEvents Check47 As System.Windows.Forms.CheckBox
    Friend TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents OtherDeviation1Combo As System.Windows.Forms.ComboBox
    Friend WithEvents OtherDeviation2Combo As System.Windows.Forms.ComboBox
    Friend WithEvents OtherDeviation3Combo As System.Windows.Forms.ComboBox
    Friend Shadows WithEvents ContextMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem

End Class
End Namespace

' Builds the form's whole interface in InitializeComponent: it creates every control and menu
' item, puts all labels and input controls inside MainPanel, and sets their places, sizes, tab
' order and length limits. It then adds MainPanel as the form's only control and hangs the menu
' tree on MenuBar. Layout on the panel and the form is suspended before this setup and resumed
' after it, so the positions are applied together rather than after each change. The Friend
' WithEvents fields below hold these controls for the rest of the class.
Namespace EvraNo
Partial Public Class MainForm3
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me.MainPanel = New System.Windows.Forms.Panel
        Me.UnitComboBox = New System.Windows.Forms.ComboBox
        Me.CommentTextBox = New System.Windows.Forms.TextBox
        Me.DegreesGonsButton = New System.Windows.Forms.Button
        Me.ResultComboBox = New System.Windows.Forms.ComboBox
        Me.LowerThreadTextBox = New System.Windows.Forms.TextBox
        Me.UpperThreadTextBox = New System.Windows.Forms.TextBox
        Me.AngleDecTextBox = New System.Windows.Forms.TextBox
        Me.AngleTextBox = New System.Windows.Forms.TextBox
        Me.LocationLabel = New System.Windows.Forms.Label
        Me.ExpiryLabel = New System.Windows.Forms.Label
        Me.DistanceLabel = New System.Windows.Forms.Label
        Me.ResultList = New System.Windows.Forms.ListBox
        Me.SupplierLabel = New System.Windows.Forms.Label
        Me.UnitLabel2 = New System.Windows.Forms.Label
        Me.StaatComboBox = New System.Windows.Forms.ComboBox
        Me.HeightLabel = New System.Windows.Forms.Label
        Me.UnitLabel = New System.Windows.Forms.Label
        Me.CodeLabel = New System.Windows.Forms.Label
        Me.BarcodeLabel = New System.Windows.Forms.Label
        Me.TotalLabel = New System.Windows.Forms.Label
        Me.BacksightCheckBox = New System.Windows.Forms.CheckBox
        Me.NorthUpDecTextBox = New System.Windows.Forms.TextBox
        Me.SearchBox = New System.Windows.Forms.TextBox
        Me.ItemSelector = New System.Windows.Forms.ComboBox
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.CountLabel = New System.Windows.Forms.Label
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.FixedHeightLabel = New System.Windows.Forms.Label
        Me.ReferenceLabel = New System.Windows.Forms.Label
        Me.NoteLabel2 = New System.Windows.Forms.Label
        Me.ForesightCheckBox = New System.Windows.Forms.CheckBox
        Me.NorthUpTextBox = New System.Windows.Forms.TextBox
        Me.SideSightCheckBox = New System.Windows.Forms.CheckBox
        Me.PriceLabel = New System.Windows.Forms.Label
        Me.QuantityLabel = New System.Windows.Forms.Label
        Me.BatchLabel = New System.Windows.Forms.Label
        Me.WaterpasLabel = New System.Windows.Forms.Label
        Me.KeyboardPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.MenuBar = New System.Windows.Forms.MainMenu
        Me.FileMenu = New System.Windows.Forms.MenuItem
        Me.EditMenu = New System.Windows.Forms.MenuItem
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem
        Me.NewLevelMenuItem = New System.Windows.Forms.MenuItem
        Me.HelpMenu = New System.Windows.Forms.MenuItem
        Me.ClearMenu = New System.Windows.Forms.MenuItem
        Me.ViewMenu = New System.Windows.Forms.MenuItem
        Me.ToolsMenu = New System.Windows.Forms.MenuItem
        Me.ApplyMenuItem = New System.Windows.Forms.MenuItem
        Me.AboutMenuItem = New System.Windows.Forms.MenuItem
        Me.DeleteMenuItem = New System.Windows.Forms.MenuItem
        Me.PrintMenuItem = New System.Windows.Forms.MenuItem
        Me.OptionsMenu = New System.Windows.Forms.MenuItem
        Me.ExportMenuItem = New System.Windows.Forms.MenuItem
        Me.CloseMenuItem = New System.Windows.Forms.MenuItem
        Me.EditMenuItem = New System.Windows.Forms.MenuItem
        Me.ImportMenuItem = New System.Windows.Forms.MenuItem
        Me.SettingsMenuItem = New System.Windows.Forms.MenuItem
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem
        Me.UndoMenuItem = New System.Windows.Forms.MenuItem
        Me.ResetMenuItem = New System.Windows.Forms.MenuItem
        Me.WindowMenu = New System.Windows.Forms.MenuItem
        Me.ReportMenu = New System.Windows.Forms.MenuItem
        Me.MainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.UnitComboBox)
        Me.MainPanel.Controls.Add(Me.CommentTextBox)
        Me.MainPanel.Controls.Add(Me.DegreesGonsButton)
        Me.MainPanel.Controls.Add(Me.ResultComboBox)
        Me.MainPanel.Controls.Add(Me.LowerThreadTextBox)
        Me.MainPanel.Controls.Add(Me.UpperThreadTextBox)
        Me.MainPanel.Controls.Add(Me.AngleDecTextBox)
        Me.MainPanel.Controls.Add(Me.AngleTextBox)
        Me.MainPanel.Controls.Add(Me.LocationLabel)
        Me.MainPanel.Controls.Add(Me.ExpiryLabel)
        Me.MainPanel.Controls.Add(Me.DistanceLabel)
        Me.MainPanel.Controls.Add(Me.ResultList)
        Me.MainPanel.Controls.Add(Me.SupplierLabel)
        Me.MainPanel.Controls.Add(Me.UnitLabel2)
        Me.MainPanel.Controls.Add(Me.StaatComboBox)
        Me.MainPanel.Controls.Add(Me.HeightLabel)
        Me.MainPanel.Controls.Add(Me.UnitLabel)
        Me.MainPanel.Controls.Add(Me.CodeLabel)
        Me.MainPanel.Controls.Add(Me.BarcodeLabel)
        Me.MainPanel.Controls.Add(Me.TotalLabel)
        Me.MainPanel.Controls.Add(Me.BacksightCheckBox)
        Me.MainPanel.Controls.Add(Me.NorthUpDecTextBox)
        Me.MainPanel.Controls.Add(Me.SearchBox)
        Me.MainPanel.Controls.Add(Me.ItemSelector)
        Me.MainPanel.Controls.Add(Me.StatusLabel)
        Me.MainPanel.Controls.Add(Me.TitleLabel)
        Me.MainPanel.Controls.Add(Me.CountLabel)
        Me.MainPanel.Controls.Add(Me.NoteLabel)
        Me.MainPanel.Controls.Add(Me.FixedHeightLabel)
        Me.MainPanel.Controls.Add(Me.ReferenceLabel)
        Me.MainPanel.Controls.Add(Me.NoteLabel2)
        Me.MainPanel.Controls.Add(Me.ForesightCheckBox)
        Me.MainPanel.Controls.Add(Me.NorthUpTextBox)
        Me.MainPanel.Controls.Add(Me.SideSightCheckBox)
        Me.MainPanel.Controls.Add(Me.PriceLabel)
        Me.MainPanel.Controls.Add(Me.QuantityLabel)
        Me.MainPanel.Controls.Add(Me.BatchLabel)
        Me.MainPanel.Controls.Add(Me.WaterpasLabel)
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(240, 268)
        '
        'UnitComboBox
        '
        Me.UnitComboBox.Location = New System.Drawing.Point(53, 61)
        Me.UnitComboBox.Name = "UnitComboBox"
        Me.UnitComboBox.Size = New System.Drawing.Size(185, 22)
        Me.UnitComboBox.TabIndex = 7
        Me.UnitComboBox.Visible = False
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(53, 61)
        Me.CommentTextBox.Multiline = True
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(185, 20)
        Me.CommentTextBox.TabIndex = 6
        '
        'DegreesGonsButton
        '
        Me.DegreesGonsButton.Location = New System.Drawing.Point(186, 125)
        Me.DegreesGonsButton.Name = "DegreesGonsButton"
        Me.DegreesGonsButton.Size = New System.Drawing.Size(48, 17)
        Me.DegreesGonsButton.TabIndex = 17
        Me.DegreesGonsButton.Text = "Button1"
        '
        'ResultComboBox
        '
        Me.ResultComboBox.Location = New System.Drawing.Point(110, 43)
        Me.ResultComboBox.Name = "ResultComboBox"
        Me.ResultComboBox.Size = New System.Drawing.Size(128, 22)
        Me.ResultComboBox.TabIndex = 5
        Me.ResultComboBox.Visible = False
        '
        'LowerThreadTextBox
        '
        Me.LowerThreadTextBox.Location = New System.Drawing.Point(170, 101)
        Me.LowerThreadTextBox.MaxLength = 4
        Me.LowerThreadTextBox.Multiline = True
        Me.LowerThreadTextBox.Name = "LowerThreadTextBox"
        Me.LowerThreadTextBox.Size = New System.Drawing.Size(37, 21)
        Me.LowerThreadTextBox.TabIndex = 14
        Me.LowerThreadTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UpperThreadTextBox
        '
        Me.UpperThreadTextBox.Location = New System.Drawing.Point(85, 101)
        Me.UpperThreadTextBox.MaxLength = 4
        Me.UpperThreadTextBox.Multiline = True
        Me.UpperThreadTextBox.Name = "UpperThreadTextBox"
        Me.UpperThreadTextBox.Size = New System.Drawing.Size(37, 21)
        Me.UpperThreadTextBox.TabIndex = 13
        Me.UpperThreadTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AngleDecTextBox
        '
        Me.AngleDecTextBox.Location = New System.Drawing.Point(105, 121)
        Me.AngleDecTextBox.MaxLength = 1
        Me.AngleDecTextBox.Multiline = True
        Me.AngleDecTextBox.Name = "AngleDecTextBox"
        Me.AngleDecTextBox.Size = New System.Drawing.Size(17, 21)
        Me.AngleDecTextBox.TabIndex = 16
        '
        'AngleTextBox
        '
        Me.AngleTextBox.Location = New System.Drawing.Point(64, 121)
        Me.AngleTextBox.MaxLength = 3
        Me.AngleTextBox.Multiline = True
        Me.AngleTextBox.Name = "AngleTextBox"
        Me.AngleTextBox.Size = New System.Drawing.Size(37, 21)
        Me.AngleTextBox.TabIndex = 15
        Me.AngleTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AngleTextBox.WordWrap = False
        '
        'LocationLabel
        '
        Me.LocationLabel.Location = New System.Drawing.Point(2, 124)
        Me.LocationLabel.Name = "LocationLabel"
        Me.LocationLabel.Size = New System.Drawing.Size(89, 21)
        Me.LocationLabel.Text = "Old Compt Zip"
        '
        'ExpiryLabel
        '
        Me.ExpiryLabel.Location = New System.Drawing.Point(100, 123)
        Me.ExpiryLabel.Name = "ExpiryLabel"
        Me.ExpiryLabel.Size = New System.Drawing.Size(10, 20)
        Me.ExpiryLabel.Text = "-"
        '
        'DistanceLabel
        '
        Me.DistanceLabel.Location = New System.Drawing.Point(99, 145)
        Me.DistanceLabel.Name = "DistanceLabel"
        Me.DistanceLabel.Size = New System.Drawing.Size(137, 21)
        Me.DistanceLabel.Text = "Others"
        Me.DistanceLabel.Visible = False
        '
        'ResultList
        '
        Me.ResultList.Location = New System.Drawing.Point(2, 178)
        Me.ResultList.Name = "ResultList"
        Me.ResultList.Size = New System.Drawing.Size(236, 86)
        Me.ResultList.TabIndex = 18
        '
        'SupplierLabel
        '
        Me.SupplierLabel.Location = New System.Drawing.Point(2, 163)
        Me.SupplierLabel.Name = "SupplierLabel"
        Me.SupplierLabel.Size = New System.Drawing.Size(214, 21)
        Me.SupplierLabel.Text = "Generation code"
        '
        'UnitLabel2
        '
        Me.UnitLabel2.Location = New System.Drawing.Point(1, 145)
        Me.UnitLabel2.Name = "UnitLabel2"
        Me.UnitLabel2.Size = New System.Drawing.Size(121, 21)
        Me.UnitLabel2.Text = "Old Compt Name"
        Me.UnitLabel2.Visible = False
        '
        'StaatComboBox
        '
        Me.StaatComboBox.Location = New System.Drawing.Point(85, 20)
        Me.StaatComboBox.Name = "StaatComboBox"
        Me.StaatComboBox.Size = New System.Drawing.Size(131, 22)
        Me.StaatComboBox.TabIndex = 3
        '
        'HeightLabel
        '
        Me.HeightLabel.Location = New System.Drawing.Point(45, 103)
        Me.HeightLabel.Name = "HeightLabel"
        Me.HeightLabel.Size = New System.Drawing.Size(43, 21)
        Me.HeightLabel.Text = "Option"
        '
        'UnitLabel
        '
        Me.UnitLabel.Location = New System.Drawing.Point(129, 104)
        Me.UnitLabel.Name = "UnitLabel"
        Me.UnitLabel.Size = New System.Drawing.Size(43, 21)
        Me.UnitLabel.Text = "Price."
        '
        'CodeLabel
        '
        Me.CodeLabel.Location = New System.Drawing.Point(208, 104)
        Me.CodeLabel.Name = "CodeLabel"
        Me.CodeLabel.Size = New System.Drawing.Size(25, 22)
        Me.CodeLabel.Text = "Flr."
        '
        'BarcodeLabel
        '
        Me.BarcodeLabel.Location = New System.Drawing.Point(2, 103)
        Me.BarcodeLabel.Name = "BarcodeLabel"
        Me.BarcodeLabel.Size = New System.Drawing.Size(45, 21)
        Me.BarcodeLabel.Text = "Drop"
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(3, 83)
        Me.TotalLabel.Name = "TotalLabel"
        Me.TotalLabel.Size = New System.Drawing.Size(75, 21)
        Me.TotalLabel.Text = "Compt Type"
        '
        'BacksightCheckBox
        '
        Me.BacksightCheckBox.Enabled = False
        Me.BacksightCheckBox.Location = New System.Drawing.Point(84, 81)
        Me.BacksightCheckBox.Name = "BacksightCheckBox"
        Me.BacksightCheckBox.Size = New System.Drawing.Size(22, 20)
        Me.BacksightCheckBox.TabIndex = 8
        '
        'NorthUpDecTextBox
        '
        Me.NorthUpDecTextBox.Location = New System.Drawing.Point(211, 81)
        Me.NorthUpDecTextBox.MaxLength = 1
        Me.NorthUpDecTextBox.Multiline = True
        Me.NorthUpDecTextBox.Name = "NorthUpDecTextBox"
        Me.NorthUpDecTextBox.Size = New System.Drawing.Size(17, 21)
        Me.NorthUpDecTextBox.TabIndex = 11
        '
        'SearchBox
        '
        Me.SearchBox.Location = New System.Drawing.Point(147, 0)
        Me.SearchBox.Name = "SearchBox"
        Me.SearchBox.Size = New System.Drawing.Size(91, 21)
        Me.SearchBox.TabIndex = 2
        '
        'ItemSelector
        '
        Me.ItemSelector.Location = New System.Drawing.Point(55, 1)
        Me.ItemSelector.Name = "ItemSelector"
        Me.ItemSelector.Size = New System.Drawing.Size(52, 22)
        Me.ItemSelector.TabIndex = 1
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(108, 2)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(49, 21)
        Me.StatusLabel.Text = ""
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(1, 3)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(56, 21)
        Me.TitleLabel.Text = ""
        '
        'CountLabel
        '
        Me.CountLabel.Location = New System.Drawing.Point(1, 83)
        Me.CountLabel.Name = "CountLabel"
        Me.CountLabel.Size = New System.Drawing.Size(78, 21)
        Me.CountLabel.Text = ""
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(110, 83)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(62, 21)
        Me.NoteLabel.Text = "Assemble"
        '
        'FixedHeightLabel
        '
        Me.FixedHeightLabel.Location = New System.Drawing.Point(129, 125)
        Me.FixedHeightLabel.Name = "FixedHeightLabel"
        Me.FixedHeightLabel.Size = New System.Drawing.Size(67, 20)
        Me.FixedHeightLabel.Text = "Group Type"
        '
        'ReferenceLabel
        '
        Me.ReferenceLabel.Location = New System.Drawing.Point(1, 22)
        Me.ReferenceLabel.Name = "ReferenceLabel"
        Me.ReferenceLabel.Size = New System.Drawing.Size(67, 20)
        Me.ReferenceLabel.Text = "Sales Type"
        '
        'NoteLabel2
        '
        Me.NoteLabel2.Location = New System.Drawing.Point(2, 63)
        Me.NoteLabel2.Name = "NoteLabel2"
        Me.NoteLabel2.Size = New System.Drawing.Size(66, 21)
        Me.NoteLabel2.Text = ""
        '
        'ForesightCheckBox
        '
        Me.ForesightCheckBox.Location = New System.Drawing.Point(176, 81)
        Me.ForesightCheckBox.Name = "ForesightCheckBox"
        Me.ForesightCheckBox.Size = New System.Drawing.Size(22, 20)
        Me.ForesightCheckBox.TabIndex = 12
        '
        'NorthUpTextBox
        '
        Me.NorthUpTextBox.Location = New System.Drawing.Point(170, 81)
        Me.NorthUpTextBox.MaxLength = 3
        Me.NorthUpTextBox.Multiline = True
        Me.NorthUpTextBox.Name = "NorthUpTextBox"
        Me.NorthUpTextBox.Size = New System.Drawing.Size(37, 21)
        Me.NorthUpTextBox.TabIndex = 10
        Me.NorthUpTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NorthUpTextBox.WordWrap = False
        '
        'SideSightCheckBox
        '
        Me.SideSightCheckBox.Location = New System.Drawing.Point(85, 82)
        Me.SideSightCheckBox.Name = "SideSightCheckBox"
        Me.SideSightCheckBox.Size = New System.Drawing.Size(22, 20)
        Me.SideSightCheckBox.TabIndex = 9
        '
        'PriceLabel
        '
        Me.PriceLabel.Location = New System.Drawing.Point(108, 83)
        Me.PriceLabel.Name = "PriceLabel"
        Me.PriceLabel.Size = New System.Drawing.Size(64, 21)
        Me.PriceLabel.Text = ""
        '
        'QuantityLabel
        '
        Me.QuantityLabel.Location = New System.Drawing.Point(206, 83)
        Me.QuantityLabel.Name = "QuantityLabel"
        Me.QuantityLabel.Size = New System.Drawing.Size(10, 20)
        Me.QuantityLabel.Text = ""
        '
        'BatchLabel
        '
        Me.BatchLabel.Location = New System.Drawing.Point(86, 43)
        Me.BatchLabel.Name = "BatchLabel"
        Me.BatchLabel.Size = New System.Drawing.Size(20, 20)
        Me.BatchLabel.Text = ""
        '
        'WaterpasLabel
        '
        Me.WaterpasLabel.Location = New System.Drawing.Point(1, 43)
        Me.WaterpasLabel.Name = "WaterpasLabel"
        Me.WaterpasLabel.Size = New System.Drawing.Size(89, 21)
        Me.WaterpasLabel.Text = ""
        '
        'MenuBar
        '
        Me.MenuBar.MenuItems.Add(Me.FileMenu)
        Me.MenuBar.MenuItems.Add(Me.EditMenu)
        '
        'FileMenu
        '
        Me.FileMenu.Text = "Page"
        '
        'EditMenu
        '
        Me.EditMenu.MenuItems.Add(Me.SaveMenuItem)
        Me.EditMenu.MenuItems.Add(Me.HelpMenu)
        Me.EditMenu.MenuItems.Add(Me.ToolsMenu)
        Me.EditMenu.MenuItems.Add(Me.EditMenuItem)
        Me.EditMenu.MenuItems.Add(Me.UndoMenuItem)
        Me.EditMenu.MenuItems.Add(Me.ResetMenuItem)
        Me.EditMenu.MenuItems.Add(Me.WindowMenu)
        Me.EditMenu.Text = "Edit"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.MenuItems.Add(Me.NewLevelMenuItem)
        Me.SaveMenuItem.Text = "New"
        '
        'NewLevelMenuItem
        '
        Me.NewLevelMenuItem.Text = "Compartment"
        '
        'HelpMenu
        '
        Me.HelpMenu.MenuItems.Add(Me.ClearMenu)
        Me.HelpMenu.MenuItems.Add(Me.ViewMenu)
        Me.HelpMenu.Text = ""
        '
        'ClearMenu
        '
        Me.ClearMenu.Text = ""
        '
        'ViewMenu
        '
        Me.ViewMenu.Text = "Finish"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.MenuItems.Add(Me.ApplyMenuItem)
        Me.ToolsMenu.MenuItems.Add(Me.AboutMenuItem)
        Me.ToolsMenu.MenuItems.Add(Me.DeleteMenuItem)
        Me.ToolsMenu.MenuItems.Add(Me.PrintMenuItem)
        Me.ToolsMenu.MenuItems.Add(Me.OptionsMenu)
        Me.ToolsMenu.MenuItems.Add(Me.ExportMenuItem)
        Me.ToolsMenu.MenuItems.Add(Me.CloseMenuItem)
        Me.ToolsMenu.Text = "Go To"
        '
        'ApplyMenuItem
        '
        Me.ApplyMenuItem.Text = "Print"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Text = "Copy"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Text = "Paste"
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Text = "Delete"
        '
        'OptionsMenu
        '
        Me.OptionsMenu.Text = ""
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.Text = "Option"
        '
        'CloseMenuItem
        '
        Me.CloseMenuItem.Text = "Close Form"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.MenuItems.Add(Me.ImportMenuItem)
        Me.EditMenuItem.MenuItems.Add(Me.SettingsMenuItem)
        Me.EditMenuItem.MenuItems.Add(Me.HelpMenuItem)
        Me.EditMenuItem.Text = "Different FuelType"
        '
        'ImportMenuItem
        '
        Me.ImportMenuItem.Text = ""
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.Text = "Create PDF File"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Text = "Export Site"
        '
        'UndoMenuItem
        '
        Me.UndoMenuItem.Text = ""
        '
        'ResetMenuItem
        '
        Me.ResetMenuItem.Text = "Send"
        '
        'WindowMenu
        '
        Me.WindowMenu.MenuItems.Add(Me.ReportMenu)
        Me.WindowMenu.Text = "Print"
        '
        'ReportMenu
        '
        Me.ReportMenu.Text = ""
        '
        'MainForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.MainPanel)
        Me.KeyPreview = True
        Me.Menu = Me.MenuBar
        Me.Name = "MainForm3"
        Me.Text = "Truck"
        Me.MainPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Holds every field and label at 240 by 268, the same as the form's ClientSize; the form's
    ''' AutoScroll is on in case the content does not fit.
    ''' </summary>
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Sits at the same point (53,61) as CommentTextBox and starts hidden, so only the text box
    ''' shows until Visible is changed.
    ''' </summary>
    Friend WithEvents UnitComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Multiline and 20 pixels high, with tab index 6, just before UnitComboBox's 7, which sits at
    ''' the same place.
    ''' </summary>
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Tab index 17 puts it right after the angle boxes at 15 and 16 on the same row.
    ''' </summary>
    Friend WithEvents DegreesGonsButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Starts hidden; BatchLabel and WaterpasLabel share its row.
    ''' </summary>
    Friend WithEvents ResultComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' LowerThreadTextBox and UpperThreadTextBox each take at most four characters and are right-aligned.
    ''' </summary>
    Friend WithEvents LowerThreadTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Tab index 13 comes before LowerThreadTextBox's 14, so focus moves left to right along the
    ''' row at y 101.
    ''' </summary>
    Friend WithEvents UpperThreadTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Takes one character and keeps the default left alignment, unlike AngleTextBox.
    ''' </summary>
    Friend WithEvents AngleDecTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' AngleTextBox takes three characters, ExpiryLabel shows "-" after it, and AngleDecTextBox takes one
    ''' more, so the row reads as three characters, a dash, then one character.
    ''' </summary>
    Friend WithEvents AngleTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Built with _components as its container, so it is tracked with the form's other components
    ''' and is not added to any Controls collection.
    ''' </summary>
    Friend WithEvents KeyboardPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents LocationLabel As System.Windows.Forms.Label
    Friend WithEvents ExpiryLabel As System.Windows.Forms.Label
    Friend WithEvents DistanceLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Fills the bottom of the panel at (2,178), 236 by 86, and is last in the tab order at 18.
    ''' </summary>
    Friend WithEvents ResultList As System.Windows.Forms.ListBox
    Friend WithEvents SupplierLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Tab index 3 puts it right after SearchBox on the second row, at y 20.
    ''' </summary>
    Friend WithEvents StaatComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents HeightLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents BarcodeLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Starts disabled, and SideSightCheckBox sits one pixel away at (85,82), so the two overlap on
    ''' screen.
    ''' </summary>
    Friend WithEvents BacksightCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Takes one character; ForesightCheckBox at (176,81) is drawn over NorthUpTextBox at (170,81).
    ''' </summary>
    Friend WithEvents NorthUpDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Tab order begins here at 1 and runs through SearchBox 2 and StaatComboBox 3 down to
    ''' ResultList 18.
    ''' </summary>
    Friend WithEvents ItemSelector As System.Windows.Forms.ComboBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents FixedHeightLabel As System.Windows.Forms.Label
    Friend WithEvents ReferenceLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel2 As System.Windows.Forms.Label
    Friend WithEvents ForesightCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Takes three characters, right-aligned with WordWrap off, and NorthUpDecTextBox then takes
    ''' one more, like the angle row below it.
    ''' </summary>
    Friend WithEvents NorthUpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SideSightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PriceLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents BatchLabel As System.Windows.Forms.Label
    Friend WithEvents WaterpasLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Its two top items are Page, which has no sub-items, and Edit, which nests New, Go To,
    ''' Different FuelType and Print; several entries have empty text. WithEvents lets other parts
    ''' of the class attach Handles clauses to these items.
    ''' </summary>
    Friend WithEvents MenuBar As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Shown as "Page" and given no sub-items.
    ''' </summary>
    Friend WithEvents FileMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Shown as "New", with the single sub-item "Compartment" held in NewLevelMenuItem.
    ''' </summary>
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents NewLevelMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ClearMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Shown as "Go To", with seven sub-items in this order: Print, Copy, Paste, Delete, an empty
    ''' entry, Option and Close Form. The field names do not match these texts, so check Text before
    ''' changing an item.
    ''' </summary>
    Friend WithEvents ToolsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ApplyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PrintMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ExportMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CloseMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Shown as "Different FuelType", with three sub-items: an empty entry, "Create PDF File" and
    ''' "Export Site".
    ''' </summary>
    Friend WithEvents EditMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ImportMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SettingsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents UndoMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ResetMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Shown as "Print", a second Print entry besides ApplyMenuItem, holding one sub-item with
    ''' empty text.
    ''' </summary>
    Friend WithEvents WindowMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ReportMenu As System.Windows.Forms.MenuItem

End Class
End Namespace

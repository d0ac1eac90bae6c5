Namespace EvraNo
Partial Public Class WaterBottomProfileForm
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer
    Private _mainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents NewProfileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRootItem As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ProfileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CopyCurrentProfileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteProfileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents GpsSettingsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ConvertGpsLocation1MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ConvertGpsLocation2MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents Bank1LatitudeNsButton As System.Windows.Forms.Button
    Friend WithEvents Bank1LongitudeEwButton As System.Windows.Forms.Button
    Friend WithEvents Bank1GpsButton As System.Windows.Forms.Button
    Friend WithEvents LatitudeNsButton As System.Windows.Forms.Button
    Friend WithEvents GpsButton As System.Windows.Forms.Button
    Friend WithEvents LongitudeEwButton As System.Windows.Forms.Button
    Friend WithEvents Bank1LongitudeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Bank1LongitudeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Bank1LatitudeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Bank1LatitudeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LatitudeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LatitudeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LongitudeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LongitudeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox01 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox02 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox03 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox04 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox05 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox06 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox07 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox08 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox09 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox10 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox11 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox12 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox13 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox14 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox15 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox16 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox17 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox18 As System.Windows.Forms.TextBox
    Friend WithEvents InputBox19 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel01 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel02 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel03 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel04 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel05 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel06 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel07 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel08 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel09 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel10 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel11 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel12 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel13 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel14 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel15 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel16 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel17 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel18 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel19 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel20 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel21 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel22 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel23 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel24 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel25 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel26 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel27 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel28 As System.Windows.Forms.Label
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents NinthLabel As System.Windows.Forms.Label
    Friend WithEvents TenthLabel As System.Windows.Forms.Label
    Friend WithEvents EleventhLabel As System.Windows.Forms.Label
    Friend WithEvents TwelfthLabel As System.Windows.Forms.Label
    Friend WithEvents ThirteenthLabel As System.Windows.Forms.Label
    Friend WithEvents FourteenthLabel As System.Windows.Forms.Label
    Friend WithEvents FifteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SixteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventeenthLabel As System.Windows.Forms.Label
    Friend WithEvents EighteenthLabel As System.Windows.Forms.Label
    Friend WithEvents NineteenthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentiethLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyFirstLabel As System.Windows.Forms.Label
    Friend WithEvents TwentySecondLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyThirdLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyFourthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyFifthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentySixthLabel As System.Windows.Forms.Label
    Friend WithEvents LatitudeHintLabel As System.Windows.Forms.Label
    Friend WithEvents LatitudeDecimalHintLabel As System.Windows.Forms.Label
    Friend WithEvents LongitudeHintLabel As System.Windows.Forms.Label
    Friend WithEvents LongitudeDecimalHintLabel As System.Windows.Forms.Label
    Friend WithEvents SipInputPanel As Microsoft.WindowsCE.Forms.InputPanel

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub BuildControls()
        Me._components = New System.ComponentModel.Container()
        Me._mainMenu = New System.Windows.Forms.MainMenu()
        Me.NewProfileMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuRootItem = New System.Windows.Forms.MenuItem()
        Me.ProfileMenuItem = New System.Windows.Forms.MenuItem()
        Me.CopyCurrentProfileMenuItem = New System.Windows.Forms.MenuItem()
        Me.DeleteProfileMenuItem = New System.Windows.Forms.MenuItem()
        Me.MainMenuItem = New System.Windows.Forms.MenuItem()
        Me.GpsSettingsMenuItem = New System.Windows.Forms.MenuItem()
        Me.ConvertGpsLocation1MenuItem = New System.Windows.Forms.MenuItem()
        Me.ConvertGpsLocation2MenuItem = New System.Windows.Forms.MenuItem()
        Me.FileMenuItem = New System.Windows.Forms.MenuItem()
        Me.SaveFileMenuItem = New System.Windows.Forms.MenuItem()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.CaptionLabel17 = New System.Windows.Forms.Label()
        Me.CaptionLabel18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CaptionLabel08 = New System.Windows.Forms.Label()
        Me.CaptionLabel09 = New System.Windows.Forms.Label()
        Me.LatitudeNsButton = New System.Windows.Forms.Button()
        Me.LongitudeEwButton = New System.Windows.Forms.Button()
        Me.LongitudeTextBox = New System.Windows.Forms.TextBox()
        Me.LongitudeDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.LatitudeTextBox = New System.Windows.Forms.TextBox()
        Me.LatitudeDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.LongitudeHintLabel = New System.Windows.Forms.Label()
        Me.GpsButton = New System.Windows.Forms.Button()
        Me.LatitudeHintLabel = New System.Windows.Forms.Label()
        Me.LongitudeDecimalHintLabel = New System.Windows.Forms.Label()
        Me.LatitudeDecimalHintLabel = New System.Windows.Forms.Label()
        Me.Bank1LatitudeNsButton = New System.Windows.Forms.Button()
        Me.Bank1LongitudeEwButton = New System.Windows.Forms.Button()
        Me.Bank1LongitudeTextBox = New System.Windows.Forms.TextBox()
        Me.Bank1LongitudeDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.Bank1LatitudeTextBox = New System.Windows.Forms.TextBox()
        Me.Bank1LatitudeDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.Bank1GpsButton = New System.Windows.Forms.Button()
        Me.FifteenthLabel = New System.Windows.Forms.Label()
        Me.SixteenthLabel = New System.Windows.Forms.Label()
        Me.SeventeenthLabel = New System.Windows.Forms.Label()
        Me.ThirdLabel = New System.Windows.Forms.Label()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.FirstLabel = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel01 = New System.Windows.Forms.Label()
        Me.InputBox01 = New System.Windows.Forms.TextBox()
        Me.InputBox02 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel02 = New System.Windows.Forms.Label()
        Me.CaptionLabel03 = New System.Windows.Forms.Label()
        Me.CaptionLabel04 = New System.Windows.Forms.Label()
        Me.InputBox03 = New System.Windows.Forms.TextBox()
        Me.InputBox04 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel06 = New System.Windows.Forms.Label()
        Me.InputBox05 = New System.Windows.Forms.TextBox()
        Me.InputBox06 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel07 = New System.Windows.Forms.Label()
        Me.InputBox07 = New System.Windows.Forms.TextBox()
        Me.InputBox08 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel10 = New System.Windows.Forms.Label()
        Me.InputBox09 = New System.Windows.Forms.TextBox()
        Me.InputBox10 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel11 = New System.Windows.Forms.Label()
        Me.CaptionLabel12 = New System.Windows.Forms.Label()
        Me.CaptionLabel13 = New System.Windows.Forms.Label()
        Me.InputBox11 = New System.Windows.Forms.TextBox()
        Me.InputBox12 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel15 = New System.Windows.Forms.Label()
        Me.InputBox13 = New System.Windows.Forms.TextBox()
        Me.InputBox14 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel16 = New System.Windows.Forms.Label()
        Me.InputBox15 = New System.Windows.Forms.TextBox()
        Me.InputBox16 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel19 = New System.Windows.Forms.Label()
        Me.InputBox17 = New System.Windows.Forms.TextBox()
        Me.InputBox18 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel20 = New System.Windows.Forms.Label()
        Me.CaptionLabel21 = New System.Windows.Forms.Label()
        Me.CaptionLabel22 = New System.Windows.Forms.Label()
        Me.CaptionLabel24 = New System.Windows.Forms.Label()
        Me.InputBox19 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel25 = New System.Windows.Forms.Label()
        Me.CaptionLabel27 = New System.Windows.Forms.Label()
        Me.FourthLabel = New System.Windows.Forms.Label()
        Me.FifthLabel = New System.Windows.Forms.Label()
        Me.CaptionLabel23 = New System.Windows.Forms.Label()
        Me.SixthLabel = New System.Windows.Forms.Label()
        Me.SeventhLabel = New System.Windows.Forms.Label()
        Me.EighthLabel = New System.Windows.Forms.Label()
        Me.NinthLabel = New System.Windows.Forms.Label()
        Me.TenthLabel = New System.Windows.Forms.Label()
        Me.EleventhLabel = New System.Windows.Forms.Label()
        Me.TwelfthLabel = New System.Windows.Forms.Label()
        Me.ThirteenthLabel = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CaptionLabel05 = New System.Windows.Forms.Label()
        Me.CaptionLabel14 = New System.Windows.Forms.Label()
        Me.FourteenthLabel = New System.Windows.Forms.Label()
        Me.TwentyFifthLabel = New System.Windows.Forms.Label()
        Me.TwentySixthLabel = New System.Windows.Forms.Label()
        Me.TwentyFourthLabel = New System.Windows.Forms.Label()
        Me.TwentySecondLabel = New System.Windows.Forms.Label()
        Me.CaptionLabel28 = New System.Windows.Forms.Label()
        Me.CaptionLabel26 = New System.Windows.Forms.Label()
        Me.TwentyThirdLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.EighteenthLabel = New System.Windows.Forms.Label()
        Me.NineteenthLabel = New System.Windows.Forms.Label()
        Me.TwentiethLabel = New System.Windows.Forms.Label()
        Me.TwentyFirstLabel = New System.Windows.Forms.Label()
        Me.SipInputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.NewProfileMenuItem)
        Me._mainMenu.MenuItems.Add(Me.MenuRootItem)
        '
        'NewProfileMenuItem
        '
        Me.NewProfileMenuItem.Text = Global.Resources.StringDecoder.GetString(1261223457)
        '
        'MenuRootItem
        '
        Me.MenuRootItem.MenuItems.Add(Me.ProfileMenuItem)
        Me.MenuRootItem.MenuItems.Add(Me.MainMenuItem)
        Me.MenuRootItem.MenuItems.Add(Me.FileMenuItem)
        Me.MenuRootItem.Text = Global.[Shared].StringDecryptor.DecodeString(1261222927)
        '
        'ProfileMenuItem
        '
        Me.ProfileMenuItem.MenuItems.Add(Me.CopyCurrentProfileMenuItem)
        Me.ProfileMenuItem.MenuItems.Add(Me.DeleteProfileMenuItem)
        Me.ProfileMenuItem.Text = Global.[Shared].StringDecoder2.DecodeString(490695645)
        '
        'CopyCurrentProfileMenuItem
        '
        Me.CopyCurrentProfileMenuItem.Text = Global.[Shared].StringDecryptor.DecodeString(1261223435)
        '
        'DeleteProfileMenuItem
        '
        Me.DeleteProfileMenuItem.Text = Global.Resources.StringDecoder3.GetString(1261223458)
        '
        'MainMenuItem
        '
        Me.MainMenuItem.MenuItems.Add(Me.GpsSettingsMenuItem)
        Me.MainMenuItem.MenuItems.Add(Me.ConvertGpsLocation1MenuItem)
        Me.MainMenuItem.MenuItems.Add(Me.ConvertGpsLocation2MenuItem)
        Me.MainMenuItem.Text = Global.[Shared].StringDecoder2.DecodeString(490695644)
        '
        'GpsSettingsMenuItem
        '
        Me.GpsSettingsMenuItem.Text = Global.[Shared].StringDecryptor.DecodeString(1261223434)
        '
        'ConvertGpsLocation1MenuItem
        '
        Me.ConvertGpsLocation1MenuItem.Text = Global.Resources.StringDecoder3.GetString(1261223469)
        '
        'ConvertGpsLocation2MenuItem
        '
        Me.ConvertGpsLocation2MenuItem.Text = Global.Resources.StringDecoder.GetString(1261223456)
        '
        'FileMenuItem
        '
        Me.FileMenuItem.MenuItems.Add(Me.SaveFileMenuItem)
        Me.FileMenuItem.Text = Global.Resources.StringDecoder.GetString(1261222958)
        '
        'SaveFileMenuItem
        '
        Me.SaveFileMenuItem.Text = Global.Resources.CharTable.Decrypt(1261223013)
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.CaptionLabel17)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel18)
        Me.ContentPanel.Controls.Add(Me.Label17)
        Me.ContentPanel.Controls.Add(Me.Label18)
        Me.ContentPanel.Controls.Add(Me.Label26)
        Me.ContentPanel.Controls.Add(Me.Label27)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel08)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel09)
        Me.ContentPanel.Controls.Add(Me.LatitudeNsButton)
        Me.ContentPanel.Controls.Add(Me.LongitudeEwButton)
        Me.ContentPanel.Controls.Add(Me.LongitudeTextBox)
        Me.ContentPanel.Controls.Add(Me.LongitudeDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.LatitudeTextBox)
        Me.ContentPanel.Controls.Add(Me.LatitudeDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.LongitudeHintLabel)
        Me.ContentPanel.Controls.Add(Me.GpsButton)
        Me.ContentPanel.Controls.Add(Me.LatitudeHintLabel)
        Me.ContentPanel.Controls.Add(Me.LongitudeDecimalHintLabel)
        Me.ContentPanel.Controls.Add(Me.LatitudeDecimalHintLabel)
        Me.ContentPanel.Controls.Add(Me.Bank1LatitudeNsButton)
        Me.ContentPanel.Controls.Add(Me.Bank1LongitudeEwButton)
        Me.ContentPanel.Controls.Add(Me.Bank1LongitudeTextBox)
        Me.ContentPanel.Controls.Add(Me.Bank1LongitudeDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.Bank1LatitudeTextBox)
        Me.ContentPanel.Controls.Add(Me.Bank1LatitudeDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.Bank1GpsButton)
        Me.ContentPanel.Controls.Add(Me.FifteenthLabel)
        Me.ContentPanel.Controls.Add(Me.SixteenthLabel)
        Me.ContentPanel.Controls.Add(Me.SeventeenthLabel)
        Me.ContentPanel.Controls.Add(Me.ThirdLabel)
        Me.ContentPanel.Controls.Add(Me.SecondLabel)
        Me.ContentPanel.Controls.Add(Me.FirstLabel)
        Me.ContentPanel.Controls.Add(Me.TextBox1)
        Me.ContentPanel.Controls.Add(Me.Label1)
        Me.ContentPanel.Controls.Add(Me.TextBox2)
        Me.ContentPanel.Controls.Add(Me.Label3)
        Me.ContentPanel.Controls.Add(Me.Label4)
        Me.ContentPanel.Controls.Add(Me.Label5)
        Me.ContentPanel.Controls.Add(Me.Label6)
        Me.ContentPanel.Controls.Add(Me.Label7)
        Me.ContentPanel.Controls.Add(Me.Label8)
        Me.ContentPanel.Controls.Add(Me.ComboBox1)
        Me.ContentPanel.Controls.Add(Me.Label9)
        Me.ContentPanel.Controls.Add(Me.Label10)
        Me.ContentPanel.Controls.Add(Me.TextBox3)
        Me.ContentPanel.Controls.Add(Me.TextBox4)
        Me.ContentPanel.Controls.Add(Me.Label11)
        Me.ContentPanel.Controls.Add(Me.TextBox5)
        Me.ContentPanel.Controls.Add(Me.TextBox6)
        Me.ContentPanel.Controls.Add(Me.Label12)
        Me.ContentPanel.Controls.Add(Me.Label13)
        Me.ContentPanel.Controls.Add(Me.TextBox7)
        Me.ContentPanel.Controls.Add(Me.TextBox8)
        Me.ContentPanel.Controls.Add(Me.Label15)
        Me.ContentPanel.Controls.Add(Me.TextBox9)
        Me.ContentPanel.Controls.Add(Me.TextBox10)
        Me.ContentPanel.Controls.Add(Me.Label16)
        Me.ContentPanel.Controls.Add(Me.TextBox11)
        Me.ContentPanel.Controls.Add(Me.TextBox12)
        Me.ContentPanel.Controls.Add(Me.Label19)
        Me.ContentPanel.Controls.Add(Me.TextBox13)
        Me.ContentPanel.Controls.Add(Me.TextBox14)
        Me.ContentPanel.Controls.Add(Me.Label20)
        Me.ContentPanel.Controls.Add(Me.Label21)
        Me.ContentPanel.Controls.Add(Me.Label22)
        Me.ContentPanel.Controls.Add(Me.TextBox15)
        Me.ContentPanel.Controls.Add(Me.TextBox16)
        Me.ContentPanel.Controls.Add(Me.Label24)
        Me.ContentPanel.Controls.Add(Me.TextBox17)
        Me.ContentPanel.Controls.Add(Me.TextBox18)
        Me.ContentPanel.Controls.Add(Me.Label25)
        Me.ContentPanel.Controls.Add(Me.TextBox19)
        Me.ContentPanel.Controls.Add(Me.TextBox20)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel01)
        Me.ContentPanel.Controls.Add(Me.InputBox01)
        Me.ContentPanel.Controls.Add(Me.InputBox02)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel02)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel03)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel04)
        Me.ContentPanel.Controls.Add(Me.InputBox03)
        Me.ContentPanel.Controls.Add(Me.InputBox04)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel06)
        Me.ContentPanel.Controls.Add(Me.InputBox05)
        Me.ContentPanel.Controls.Add(Me.InputBox06)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel07)
        Me.ContentPanel.Controls.Add(Me.InputBox07)
        Me.ContentPanel.Controls.Add(Me.InputBox08)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel10)
        Me.ContentPanel.Controls.Add(Me.InputBox09)
        Me.ContentPanel.Controls.Add(Me.InputBox10)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel11)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel12)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel13)
        Me.ContentPanel.Controls.Add(Me.InputBox11)
        Me.ContentPanel.Controls.Add(Me.InputBox12)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel15)
        Me.ContentPanel.Controls.Add(Me.InputBox13)
        Me.ContentPanel.Controls.Add(Me.InputBox14)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel16)
        Me.ContentPanel.Controls.Add(Me.InputBox15)
        Me.ContentPanel.Controls.Add(Me.InputBox16)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel19)
        Me.ContentPanel.Controls.Add(Me.InputBox17)
        Me.ContentPanel.Controls.Add(Me.InputBox18)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel20)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel21)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel22)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel24)
        Me.ContentPanel.Controls.Add(Me.InputBox19)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel25)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel27)
        Me.ContentPanel.Controls.Add(Me.FourthLabel)
        Me.ContentPanel.Controls.Add(Me.FifthLabel)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel23)
        Me.ContentPanel.Controls.Add(Me.SixthLabel)
        Me.ContentPanel.Controls.Add(Me.SeventhLabel)
        Me.ContentPanel.Controls.Add(Me.EighthLabel)
        Me.ContentPanel.Controls.Add(Me.NinthLabel)
        Me.ContentPanel.Controls.Add(Me.TenthLabel)
        Me.ContentPanel.Controls.Add(Me.EleventhLabel)
        Me.ContentPanel.Controls.Add(Me.TwelfthLabel)
        Me.ContentPanel.Controls.Add(Me.ThirteenthLabel)
        Me.ContentPanel.Controls.Add(Me.Label23)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel05)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel14)
        Me.ContentPanel.Controls.Add(Me.FourteenthLabel)
        Me.ContentPanel.Controls.Add(Me.TwentyFifthLabel)
        Me.ContentPanel.Controls.Add(Me.TwentySixthLabel)
        Me.ContentPanel.Controls.Add(Me.TwentyFourthLabel)
        Me.ContentPanel.Controls.Add(Me.TwentySecondLabel)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel28)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel26)
        Me.ContentPanel.Controls.Add(Me.TwentyThirdLabel)
        Me.ContentPanel.Controls.Add(Me.Label2)
        Me.ContentPanel.Controls.Add(Me.Label14)
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = Global.Resources.StringDecoder2.Decode(1261223017)
        Me.ContentPanel.Size = New System.Drawing.Size(240, 268)
        '
        'CaptionLabel17
        '
        Me.CaptionLabel17.Location = New System.Drawing.Point(28, 102)
        Me.CaptionLabel17.Name = Global.[Shared].StringDecoder3.DecodeString(490695113)
        Me.CaptionLabel17.Size = New System.Drawing.Size(38, 17)
        Me.CaptionLabel17.Text = Global.[Shared].StringDecoder2.DecodeString(490695647)
        '
        'CaptionLabel18
        '
        Me.CaptionLabel18.Location = New System.Drawing.Point(0, 102)
        Me.CaptionLabel18.Name = Global.[Shared].StringDecryptor.DecodeString(1261223051)
        Me.CaptionLabel18.Size = New System.Drawing.Size(31, 17)
        Me.CaptionLabel18.Text = Global.Resources.StringDecoder.GetString(1261223459)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(28, 210)
        Me.Label17.Name = Global.[Shared].StringDecoder2.DecodeString(490695646)
        Me.Label17.Size = New System.Drawing.Size(38, 17)
        Me.Label17.Text = Global.Resources.StringDecoder3.GetString(1261223468)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(0, 210)
        Me.Label18.Name = Global.[Shared].StringDecoder3.DecodeString(490695110)
        Me.Label18.Size = New System.Drawing.Size(31, 17)
        Me.Label18.Text = Global.[Shared].StringDecoder2.DecodeString(490695641)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(28, 174)
        Me.Label26.Name = Global.Resources.StringDecoder2.Decode(1261223002)
        Me.Label26.Size = New System.Drawing.Size(38, 17)
        Me.Label26.Text = Global.[Shared].StringDecoder.Decode(490695665)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(0, 174)
        Me.Label27.Name = Global.Resources.StringDecoder.GetString(1261223458)
        Me.Label27.Size = New System.Drawing.Size(31, 17)
        Me.Label27.Text = Global.Resources.StringDecoder2.Decode(1261223616)
        '
        'CaptionLabel08
        '
        Me.CaptionLabel08.Location = New System.Drawing.Point(28, 138)
        Me.CaptionLabel08.Name = Global.Resources.StringDecoder3.GetString(1261223161)
        Me.CaptionLabel08.Size = New System.Drawing.Size(38, 17)
        Me.CaptionLabel08.Text = Global.Resources.CharTable.Decrypt(1261223479)
        '
        'CaptionLabel09
        '
        Me.CaptionLabel09.Location = New System.Drawing.Point(0, 138)
        Me.CaptionLabel09.Name = Global.[Shared].StringDecoder2.DecodeString(490694961)
        Me.CaptionLabel09.Size = New System.Drawing.Size(31, 17)
        Me.CaptionLabel09.Text = Global.Resources.StringDecoder3.GetString(1261223471)
        '
        'LatitudeNsButton
        '
        Me.LatitudeNsButton.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 8.0!, System.Drawing.FontStyle.Regular)
        Me.LatitudeNsButton.Location = New System.Drawing.Point(34, 245)
        Me.LatitudeNsButton.Name = Global.Resources.StringDecoder.GetString(1261223469)
        Me.LatitudeNsButton.Size = New System.Drawing.Size(18, 19)
        Me.LatitudeNsButton.TabIndex = 49
        Me.LatitudeNsButton.Text = Global.Resources.StringDecoder.GetString(1261223255)
        '
        'LongitudeEwButton
        '
        Me.LongitudeEwButton.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.LongitudeEwButton.Location = New System.Drawing.Point(136, 245)
        Me.LongitudeEwButton.Name = Global.[Shared].StringDecoder.Decode(490695664)
        Me.LongitudeEwButton.Size = New System.Drawing.Size(18, 19)
        Me.LongitudeEwButton.TabIndex = 52
        Me.LongitudeEwButton.Text = Global.[Shared].StringDecoder.Decode(490694858)
        '
        'LongitudeTextBox
        '
        Me.LongitudeTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 8.0!, System.Drawing.FontStyle.Regular)
        Me.LongitudeTextBox.Location = New System.Drawing.Point(152, 245)
        Me.LongitudeTextBox.MaxLength = 3
        Me.LongitudeTextBox.Multiline = True
        Me.LongitudeTextBox.Name = Global.Resources.StringDecoder2.Decode(1261223619)
        Me.LongitudeTextBox.Size = New System.Drawing.Size(30, 19)
        Me.LongitudeTextBox.TabIndex = 53
        Me.LongitudeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LongitudeDecimalTextBox
        '
        Me.LongitudeDecimalTextBox.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.LongitudeDecimalTextBox.Location = New System.Drawing.Point(187, 245)
        Me.LongitudeDecimalTextBox.MaxLength = 6
        Me.LongitudeDecimalTextBox.Multiline = True
        Me.LongitudeDecimalTextBox.Name = Global.[Shared].StringDecoder.Decode(490695667)
        Me.LongitudeDecimalTextBox.Size = New System.Drawing.Size(42, 19)
        Me.LongitudeDecimalTextBox.TabIndex = 54
        '
        'LatitudeTextBox
        '
        Me.LatitudeTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.LatitudeTextBox.Location = New System.Drawing.Point(51, 245)
        Me.LatitudeTextBox.MaxLength = 2
        Me.LatitudeTextBox.Multiline = True
        Me.LatitudeTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223445)
        Me.LatitudeTextBox.Size = New System.Drawing.Size(30, 19)
        Me.LatitudeTextBox.TabIndex = 50
        Me.LatitudeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LatitudeDecimalTextBox
        '
        Me.LatitudeDecimalTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 8.0!, System.Drawing.FontStyle.Regular)
        Me.LatitudeDecimalTextBox.Location = New System.Drawing.Point(86, 245)
        Me.LatitudeDecimalTextBox.MaxLength = 6
        Me.LatitudeDecimalTextBox.Multiline = True
        Me.LatitudeDecimalTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490695640)
        Me.LatitudeDecimalTextBox.Size = New System.Drawing.Size(42, 19)
        Me.LatitudeDecimalTextBox.TabIndex = 51
        '
        'LongitudeHintLabel
        '
        Me.LongitudeHintLabel.Location = New System.Drawing.Point(81, 247)
        Me.LongitudeHintLabel.Name = Global.Resources.CharTable.Decrypt(1261223478)
        Me.LongitudeHintLabel.Size = New System.Drawing.Size(10, 20)
        Me.LongitudeHintLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695027)
        '
        'GpsButton
        '
        Me.GpsButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.GpsButton.Location = New System.Drawing.Point(1, 245)
        Me.GpsButton.Name = Global.[Shared].StringDecoder3.DecodeString(490695665)
        Me.GpsButton.Size = New System.Drawing.Size(30, 19)
        Me.GpsButton.TabIndex = 48
        Me.GpsButton.Text = Global.[Shared].StringDecoder3.DecodeString(490695664)
        '
        'LatitudeHintLabel
        '
        Me.LatitudeHintLabel.Location = New System.Drawing.Point(182, 247)
        Me.LatitudeHintLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490695667)
        Me.LatitudeHintLabel.Size = New System.Drawing.Size(10, 20)
        Me.LatitudeHintLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490695034)
        '
        'LongitudeDecimalHintLabel
        '
        Me.LongitudeDecimalHintLabel.Location = New System.Drawing.Point(228, 246)
        Me.LongitudeDecimalHintLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694762)
        Me.LongitudeDecimalHintLabel.Size = New System.Drawing.Size(10, 21)
        Me.LongitudeDecimalHintLabel.Text = Global.Resources.StringDecoder3.GetString(1261223470)
        '
        'LatitudeDecimalHintLabel
        '
        Me.LatitudeDecimalHintLabel.Location = New System.Drawing.Point(127, 246)
        Me.LatitudeDecimalHintLabel.Name = Global.[Shared].StringDecoder.Decode(490695666)
        Me.LatitudeDecimalHintLabel.Size = New System.Drawing.Size(10, 21)
        Me.LatitudeDecimalHintLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223444)
        '
        'Bank1LatitudeNsButton
        '
        Me.Bank1LatitudeNsButton.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Bank1LatitudeNsButton.Location = New System.Drawing.Point(34, 65)
        Me.Bank1LatitudeNsButton.Name = Global.[Shared].StringDecoder.Decode(490695437)
        Me.Bank1LatitudeNsButton.Size = New System.Drawing.Size(18, 19)
        Me.Bank1LatitudeNsButton.TabIndex = 6
        Me.Bank1LatitudeNsButton.Text = Global.[Shared].StringDecoder3.DecodeString(490694831)
        '
        'Bank1LongitudeEwButton
        '
        Me.Bank1LongitudeEwButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Bank1LongitudeEwButton.Location = New System.Drawing.Point(136, 65)
        Me.Bank1LongitudeEwButton.Name = Global.[Shared].StringDecoder.Decode(490695436)
        Me.Bank1LongitudeEwButton.Size = New System.Drawing.Size(18, 19)
        Me.Bank1LongitudeEwButton.TabIndex = 9
        Me.Bank1LongitudeEwButton.Text = Global.[Shared].StringDecoder.Decode(490694858)
        '
        'Bank1LongitudeTextBox
        '
        Me.Bank1LongitudeTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Bank1LongitudeTextBox.Location = New System.Drawing.Point(152, 65)
        Me.Bank1LongitudeTextBox.MaxLength = 3
        Me.Bank1LongitudeTextBox.Multiline = True
        Me.Bank1LongitudeTextBox.Name = Global.Resources.StringDecoder3.GetString(1261223465)
        Me.Bank1LongitudeTextBox.Size = New System.Drawing.Size(30, 19)
        Me.Bank1LongitudeTextBox.TabIndex = 10
        Me.Bank1LongitudeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Bank1LongitudeDecimalTextBox
        '
        Me.Bank1LongitudeDecimalTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Bank1LongitudeDecimalTextBox.Location = New System.Drawing.Point(187, 65)
        Me.Bank1LongitudeDecimalTextBox.MaxLength = 6
        Me.Bank1LongitudeDecimalTextBox.Multiline = True
        Me.Bank1LongitudeDecimalTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223447)
        Me.Bank1LongitudeDecimalTextBox.Size = New System.Drawing.Size(42, 19)
        Me.Bank1LongitudeDecimalTextBox.TabIndex = 11
        '
        'Bank1LatitudeTextBox
        '
        Me.Bank1LatitudeTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Bank1LatitudeTextBox.Location = New System.Drawing.Point(51, 65)
        Me.Bank1LatitudeTextBox.MaxLength = 2
        Me.Bank1LatitudeTextBox.Multiline = True
        Me.Bank1LatitudeTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490695643)
        Me.Bank1LatitudeTextBox.Size = New System.Drawing.Size(30, 19)
        Me.Bank1LatitudeTextBox.TabIndex = 7
        Me.Bank1LatitudeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Bank1LatitudeDecimalTextBox
        '
        Me.Bank1LatitudeDecimalTextBox.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Bank1LatitudeDecimalTextBox.Location = New System.Drawing.Point(86, 65)
        Me.Bank1LatitudeDecimalTextBox.MaxLength = 6
        Me.Bank1LatitudeDecimalTextBox.Multiline = True
        Me.Bank1LatitudeDecimalTextBox.Name = Global.Resources.StringDecoder.GetString(1261223468)
        Me.Bank1LatitudeDecimalTextBox.Size = New System.Drawing.Size(42, 19)
        Me.Bank1LatitudeDecimalTextBox.TabIndex = 8
        '
        'Bank1GpsButton
        '
        Me.Bank1GpsButton.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Bank1GpsButton.Location = New System.Drawing.Point(1, 65)
        Me.Bank1GpsButton.Name = Global.[Shared].StringDecoder3.DecodeString(490695666)
        Me.Bank1GpsButton.Size = New System.Drawing.Size(30, 19)
        Me.Bank1GpsButton.TabIndex = 5
        Me.Bank1GpsButton.Text = Global.Resources.StringDecoder2.Decode(1261223391)
        '
        'FifteenthLabel
        '
        Me.FifteenthLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 8.0!, System.Drawing.FontStyle.Regular)
        Me.FifteenthLabel.Location = New System.Drawing.Point(225, 212)
        Me.FifteenthLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223446)
        Me.FifteenthLabel.Size = New System.Drawing.Size(10, 15)
        Me.FifteenthLabel.Text = Global.Resources.StringDecoder.GetString(1261223471)
        '
        'SixteenthLabel
        '
        Me.SixteenthLabel.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.SixteenthLabel.Location = New System.Drawing.Point(156, 212)
        Me.SixteenthLabel.Name = Global.[Shared].StringDecoder.Decode(490695439)
        Me.SixteenthLabel.Size = New System.Drawing.Size(10, 15)
        Me.SixteenthLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223441)
        '
        'SeventeenthLabel
        '
        Me.SeventeenthLabel.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.SeventeenthLabel.Location = New System.Drawing.Point(225, 104)
        Me.SeventeenthLabel.Name = Global.Resources.StringDecoder3.GetString(1261223464)
        Me.SeventeenthLabel.Size = New System.Drawing.Size(10, 15)
        Me.SeventeenthLabel.Text = Global.Resources.CharTable.Decrypt(1261223473)
        '
        'ThirdLabel
        '
        Me.ThirdLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ThirdLabel.Location = New System.Drawing.Point(60, 192)
        Me.ThirdLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223440)
        Me.ThirdLabel.Size = New System.Drawing.Size(42, 17)
        Me.ThirdLabel.Text = Global.Resources.StringDecoder.GetString(1261223470)
        Me.ThirdLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SecondLabel
        '
        Me.SecondLabel.Location = New System.Drawing.Point(60, 210)
        Me.SecondLabel.Name = Global.Resources.StringDecoder2.Decode(1261223618)
        Me.SecondLabel.Size = New System.Drawing.Size(42, 17)
        Me.SecondLabel.Text = Global.[Shared].StringDecoder.Decode(490695438)
        Me.SecondLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FirstLabel
        '
        Me.FirstLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FirstLabel.Location = New System.Drawing.Point(60, 84)
        Me.FirstLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490695437)
        Me.FirstLabel.Size = New System.Drawing.Size(42, 17)
        Me.FirstLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490695642)
        Me.FirstLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(148, 1)
        Me.TextBox1.MaxLength = 100
        Me.TextBox1.Name = Global.[Shared].StringDecoder.Decode(490694932)
        Me.TextBox1.Size = New System.Drawing.Size(91, 21)
        Me.TextBox1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(206, 23)
        Me.Label1.Name = Global.Resources.StringDecoder3.GetString(1261223527)
        Me.Label1.Size = New System.Drawing.Size(24, 21)
        Me.Label1.Text = Global.Resources.CharTable.Decrypt(1261223473)
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(148, 21)
        Me.TextBox2.MaxLength = 3
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = Global.Resources.StringDecoder.GetString(1261223465)
        Me.TextBox2.Size = New System.Drawing.Size(30, 21)
        Me.TextBox2.TabIndex = 3
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(60, 227)
        Me.Label3.Name = Global.Resources.StringDecoder.GetString(1261223464)
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.Text = Global.Resources.StringDecoder2.Decode(1261223629)
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(60, 156)
        Me.Label4.Name = Global.[Shared].StringDecoder.Decode(490695433)
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.Text = Global.[Shared].StringDecryptor.DecodeString(1261223443)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(60, 174)
        Me.Label5.Name = Global.Resources.StringDecoder.GetString(1261223467)
        Me.Label5.Size = New System.Drawing.Size(42, 17)
        Me.Label5.Text = Global.Resources.StringDecoder2.Decode(1261223629)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(60, 119)
        Me.Label6.Name = Global.Resources.CharTable.Decrypt(1261223472)
        Me.Label6.Size = New System.Drawing.Size(42, 17)
        Me.Label6.Text = Global.[Shared].StringDecoder3.DecodeString(490695436)
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(60, 138)
        Me.Label7.Name = Global.[Shared].StringDecoder2.DecodeString(490695637)
        Me.Label7.Size = New System.Drawing.Size(42, 17)
        Me.Label7.Text = Global.Resources.StringDecoder3.GetString(1261223467)
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(60, 103)
        Me.Label8.Name = Global.[Shared].StringDecryptor.DecodeString(1261223442)
        Me.Label8.Size = New System.Drawing.Size(42, 17)
        Me.Label8.Text = Global.Resources.StringDecoder.GetString(1261223470)
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(51, 1)
        Me.ComboBox1.Name = Global.[Shared].StringDecryptor.DecodeString(1261223453)
        Me.ComboBox1.Size = New System.Drawing.Size(52, 22)
        Me.ComboBox1.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(5, 23)
        Me.Label9.Name = Global.[Shared].StringDecoder2.DecodeString(490695068)
        Me.Label9.Size = New System.Drawing.Size(146, 21)
        Me.Label9.Text = Global.Resources.StringDecoder2.Decode(1261223628)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(108, 3)
        Me.Label10.Name = Global.[Shared].StringDecoder3.DecodeString(490695439)
        Me.Label10.Size = New System.Drawing.Size(49, 21)
        Me.Label10.Text = Global.[Shared].StringDecoder2.DecodeString(490695084)
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox3.Location = New System.Drawing.Point(206, 227)
        Me.TextBox3.MaxLength = 2
        Me.TextBox3.Name = Global.[Shared].StringDecryptor.DecodeString(1261223452)
        Me.TextBox3.Size = New System.Drawing.Size(19, 19)
        Me.TextBox3.TabIndex = 47
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox4.Location = New System.Drawing.Point(172, 227)
        Me.TextBox4.MaxLength = 3
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = Global.[Shared].StringDecoder3.DecodeString(490695438)
        Me.TextBox4.Size = New System.Drawing.Size(30, 19)
        Me.TextBox4.TabIndex = 46
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label11.Location = New System.Drawing.Point(201, 228)
        Me.Label11.Name = Global.[Shared].StringDecoder3.DecodeString(490695433)
        Me.Label11.Size = New System.Drawing.Size(10, 19)
        Me.Label11.Text = Global.[Shared].StringDecoder2.DecodeString(490694846)
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox5.Location = New System.Drawing.Point(137, 227)
        Me.TextBox5.MaxLength = 2
        Me.TextBox5.Name = Global.[Shared].StringDecryptor.DecodeString(1261223455)
        Me.TextBox5.Size = New System.Drawing.Size(19, 19)
        Me.TextBox5.TabIndex = 45
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox6.Location = New System.Drawing.Point(103, 227)
        Me.TextBox6.MaxLength = 3
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = Global.Resources.StringDecoder.GetString(1261223466)
        Me.TextBox6.Size = New System.Drawing.Size(30, 19)
        Me.TextBox6.TabIndex = 44
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label12.Location = New System.Drawing.Point(132, 228)
        Me.Label12.Name = Global.Resources.StringDecoder.GetString(1261223477)
        Me.Label12.Size = New System.Drawing.Size(10, 19)
        Me.Label12.Text = Global.Resources.StringDecoder2.Decode(1261223414)
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(28, 228)
        Me.Label13.Name = Global.Resources.StringDecoder3.GetString(1261223466)
        Me.Label13.Size = New System.Drawing.Size(38, 19)
        Me.Label13.Text = Global.Resources.CharTable.Decrypt(1261223479)
        '
        'TextBox7
        '
        Me.TextBox7.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox7.Location = New System.Drawing.Point(206, 209)
        Me.TextBox7.MaxLength = 2
        Me.TextBox7.Name = Global.Resources.StringDecoder2.Decode(1261223631)
        Me.TextBox7.Size = New System.Drawing.Size(19, 19)
        Me.TextBox7.TabIndex = 43
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox8.Location = New System.Drawing.Point(172, 209)
        Me.TextBox8.MaxLength = 3
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = Global.Resources.StringDecoder3.GetString(1261223477)
        Me.TextBox8.Size = New System.Drawing.Size(30, 19)
        Me.TextBox8.TabIndex = 42
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label15.Location = New System.Drawing.Point(201, 210)
        Me.Label15.Name = Global.Resources.StringDecoder3.GetString(1261223476)
        Me.Label15.Size = New System.Drawing.Size(10, 17)
        Me.Label15.Text = Global.Resources.CharTable.Decrypt(1261223088)
        '
        'TextBox9
        '
        Me.TextBox9.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox9.Location = New System.Drawing.Point(137, 209)
        Me.TextBox9.MaxLength = 2
        Me.TextBox9.Name = Global.Resources.StringDecoder2.Decode(1261223630)
        Me.TextBox9.Size = New System.Drawing.Size(19, 19)
        Me.TextBox9.TabIndex = 41
        '
        'TextBox10
        '
        Me.TextBox10.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox10.Location = New System.Drawing.Point(103, 209)
        Me.TextBox10.MaxLength = 3
        Me.TextBox10.Multiline = True
        Me.TextBox10.Name = Global.[Shared].StringDecoder.Decode(490695432)
        Me.TextBox10.Size = New System.Drawing.Size(30, 19)
        Me.TextBox10.TabIndex = 40
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label16.Location = New System.Drawing.Point(132, 210)
        Me.Label16.Name = Global.[Shared].StringDecoder.Decode(490694915)
        Me.Label16.Size = New System.Drawing.Size(10, 17)
        Me.Label16.Text = Global.[Shared].StringDecryptor.DecodeString(1261223278)
        '
        'TextBox11
        '
        Me.TextBox11.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox11.Location = New System.Drawing.Point(206, 191)
        Me.TextBox11.MaxLength = 2
        Me.TextBox11.Name = Global.Resources.StringDecoder3.GetString(1261223479)
        Me.TextBox11.Size = New System.Drawing.Size(19, 19)
        Me.TextBox11.TabIndex = 39
        '
        'TextBox12
        '
        Me.TextBox12.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox12.Location = New System.Drawing.Point(172, 191)
        Me.TextBox12.MaxLength = 3
        Me.TextBox12.Multiline = True
        Me.TextBox12.Name = Global.[Shared].StringDecoder.Decode(490695435)
        Me.TextBox12.Size = New System.Drawing.Size(30, 19)
        Me.TextBox12.TabIndex = 38
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label19.Location = New System.Drawing.Point(201, 192)
        Me.Label19.Name = Global.[Shared].StringDecoder.Decode(490695434)
        Me.Label19.Size = New System.Drawing.Size(10, 19)
        Me.Label19.Text = Global.[Shared].StringDecryptor.DecodeString(1261223278)
        '
        'TextBox13
        '
        Me.TextBox13.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox13.Location = New System.Drawing.Point(137, 191)
        Me.TextBox13.MaxLength = 2
        Me.TextBox13.Name = Global.Resources.StringDecoder3.GetString(1261223478)
        Me.TextBox13.Size = New System.Drawing.Size(19, 19)
        Me.TextBox13.TabIndex = 37
        '
        'TextBox14
        '
        Me.TextBox14.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox14.Location = New System.Drawing.Point(103, 191)
        Me.TextBox14.MaxLength = 3
        Me.TextBox14.Multiline = True
        Me.TextBox14.Name = Global.Resources.CharTable.Decrypt(1261223475)
        Me.TextBox14.Size = New System.Drawing.Size(30, 19)
        Me.TextBox14.TabIndex = 36
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label20.Location = New System.Drawing.Point(132, 192)
        Me.Label20.Name = Global.Resources.CharTable.Decrypt(1261223474)
        Me.Label20.Size = New System.Drawing.Size(10, 19)
        Me.Label20.Text = Global.[Shared].StringDecoder3.DecodeString(490694824)
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(28, 192)
        Me.Label21.Name = Global.Resources.StringDecoder.GetString(1261223116)
        Me.Label21.Size = New System.Drawing.Size(38, 19)
        Me.Label21.Text = Global.Resources.StringDecoder2.Decode(1261223625)
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(0, 192)
        Me.Label22.Name = Global.[Shared].StringDecryptor.DecodeString(1261223454)
        Me.Label22.Size = New System.Drawing.Size(31, 19)
        Me.Label22.Text = Global.Resources.StringDecoder.GetString(1261223476)
        '
        'TextBox15
        '
        Me.TextBox15.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox15.Location = New System.Drawing.Point(206, 173)
        Me.TextBox15.MaxLength = 2
        Me.TextBox15.Name = Global.Resources.CharTable.Decrypt(1261223485)
        Me.TextBox15.Size = New System.Drawing.Size(19, 19)
        Me.TextBox15.TabIndex = 35
        '
        'TextBox16
        '
        Me.TextBox16.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox16.Location = New System.Drawing.Point(172, 173)
        Me.TextBox16.MaxLength = 3
        Me.TextBox16.Multiline = True
        Me.TextBox16.Name = Global.[Shared].StringDecryptor.DecodeString(1261223449)
        Me.TextBox16.Size = New System.Drawing.Size(30, 19)
        Me.TextBox16.TabIndex = 34
        Me.TextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label24.Location = New System.Drawing.Point(201, 174)
        Me.Label24.Name = Global.[Shared].StringDecryptor.DecodeString(1261223236)
        Me.Label24.Size = New System.Drawing.Size(10, 17)
        Me.Label24.Text = Global.Resources.StringDecoder.GetString(1261223246)
        '
        'TextBox17
        '
        Me.TextBox17.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox17.Location = New System.Drawing.Point(137, 173)
        Me.TextBox17.MaxLength = 2
        Me.TextBox17.Name = Global.Resources.CharTable.Decrypt(1261223484)
        Me.TextBox17.Size = New System.Drawing.Size(19, 19)
        Me.TextBox17.TabIndex = 33
        '
        'TextBox18
        '
        Me.TextBox18.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox18.Location = New System.Drawing.Point(103, 173)
        Me.TextBox18.MaxLength = 3
        Me.TextBox18.Multiline = True
        Me.TextBox18.Name = Global.[Shared].StringDecoder3.DecodeString(490695432)
        Me.TextBox18.Size = New System.Drawing.Size(30, 19)
        Me.TextBox18.TabIndex = 32
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label25.Location = New System.Drawing.Point(132, 174)
        Me.Label25.Name = Global.[Shared].StringDecoder3.DecodeString(490694789)
        Me.Label25.Size = New System.Drawing.Size(10, 17)
        Me.Label25.Text = Global.[Shared].StringDecoder2.DecodeString(490694846)
        '
        'TextBox19
        '
        Me.TextBox19.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox19.Location = New System.Drawing.Point(206, 155)
        Me.TextBox19.MaxLength = 2
        Me.TextBox19.Name = Global.[Shared].StringDecryptor.DecodeString(1261223448)
        Me.TextBox19.Size = New System.Drawing.Size(19, 19)
        Me.TextBox19.TabIndex = 31
        '
        'TextBox20
        '
        Me.TextBox20.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox20.Location = New System.Drawing.Point(172, 155)
        Me.TextBox20.MaxLength = 3
        Me.TextBox20.Multiline = True
        Me.TextBox20.Name = Global.[Shared].StringDecoder3.DecodeString(490695435)
        Me.TextBox20.Size = New System.Drawing.Size(30, 19)
        Me.TextBox20.TabIndex = 30
        Me.TextBox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CaptionLabel01
        '
        Me.CaptionLabel01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel01.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel01.Location = New System.Drawing.Point(201, 156)
        Me.CaptionLabel01.Name = Global.[Shared].StringDecoder3.DecodeString(490695675)
        Me.CaptionLabel01.Size = New System.Drawing.Size(10, 19)
        Me.CaptionLabel01.Text = Global.[Shared].StringDecoder2.DecodeString(490694846)
        '
        'InputBox01
        '
        Me.InputBox01.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox01.Location = New System.Drawing.Point(137, 155)
        Me.InputBox01.MaxLength = 2
        Me.InputBox01.Name = Global.[Shared].StringDecryptor.DecodeString(1261223451)
        Me.InputBox01.Size = New System.Drawing.Size(19, 19)
        Me.InputBox01.TabIndex = 29
        '
        'InputBox02
        '
        Me.InputBox02.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox02.Location = New System.Drawing.Point(103, 155)
        Me.InputBox02.MaxLength = 3
        Me.InputBox02.Multiline = True
        Me.InputBox02.Name = Global.Resources.StringDecoder.GetString(1261223479)
        Me.InputBox02.Size = New System.Drawing.Size(30, 19)
        Me.InputBox02.TabIndex = 28
        Me.InputBox02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CaptionLabel02
        '
        Me.CaptionLabel02.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel02.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel02.Location = New System.Drawing.Point(132, 156)
        Me.CaptionLabel02.Name = Global.Resources.StringDecoder.GetString(1261222984)
        Me.CaptionLabel02.Size = New System.Drawing.Size(10, 19)
        Me.CaptionLabel02.Text = Global.Resources.StringDecoder2.Decode(1261223414)
        '
        'CaptionLabel03
        '
        Me.CaptionLabel03.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel03.Location = New System.Drawing.Point(28, 156)
        Me.CaptionLabel03.Name = Global.Resources.StringDecoder3.GetString(1261223473)
        Me.CaptionLabel03.Size = New System.Drawing.Size(38, 19)
        Me.CaptionLabel03.Text = Global.Resources.CharTable.Decrypt(1261223479)
        '
        'CaptionLabel04
        '
        Me.CaptionLabel04.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel04.Location = New System.Drawing.Point(0, 156)
        Me.CaptionLabel04.Name = Global.[Shared].StringDecoder2.DecodeString(490695636)
        Me.CaptionLabel04.Size = New System.Drawing.Size(31, 19)
        Me.CaptionLabel04.Text = Global.Resources.StringDecoder3.GetString(1261223472)
        '
        'InputBox03
        '
        Me.InputBox03.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox03.Location = New System.Drawing.Point(206, 137)
        Me.InputBox03.MaxLength = 2
        Me.InputBox03.Name = Global.Resources.StringDecoder.GetString(1261223478)
        Me.InputBox03.Size = New System.Drawing.Size(19, 19)
        Me.InputBox03.TabIndex = 27
        '
        'InputBox04
        '
        Me.InputBox04.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox04.Location = New System.Drawing.Point(172, 137)
        Me.InputBox04.MaxLength = 3
        Me.InputBox04.Multiline = True
        Me.InputBox04.Name = Global.[Shared].StringDecoder2.DecodeString(490695639)
        Me.InputBox04.Size = New System.Drawing.Size(30, 19)
        Me.InputBox04.TabIndex = 26
        Me.InputBox04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CaptionLabel06
        '
        Me.CaptionLabel06.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel06.Location = New System.Drawing.Point(201, 138)
        Me.CaptionLabel06.Name = Global.[Shared].StringDecoder2.DecodeString(490695155)
        Me.CaptionLabel06.Size = New System.Drawing.Size(10, 17)
        Me.CaptionLabel06.Text = Global.Resources.StringDecoder3.GetString(1261223239)
        '
        'InputBox05
        '
        Me.InputBox05.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox05.Location = New System.Drawing.Point(137, 137)
        Me.InputBox05.MaxLength = 2
        Me.InputBox05.Name = Global.Resources.StringDecoder.GetString(1261223473)
        Me.InputBox05.Size = New System.Drawing.Size(19, 19)
        Me.InputBox05.TabIndex = 25
        '
        'InputBox06
        '
        Me.InputBox06.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox06.Location = New System.Drawing.Point(103, 137)
        Me.InputBox06.MaxLength = 3
        Me.InputBox06.Multiline = True
        Me.InputBox06.Name = Global.Resources.StringDecoder2.Decode(1261223624)
        Me.InputBox06.Size = New System.Drawing.Size(30, 19)
        Me.InputBox06.TabIndex = 24
        Me.InputBox06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CaptionLabel07
        '
        Me.CaptionLabel07.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel07.Location = New System.Drawing.Point(132, 138)
        Me.CaptionLabel07.Name = Global.Resources.StringDecoder2.Decode(1261222994)
        Me.CaptionLabel07.Size = New System.Drawing.Size(10, 17)
        Me.CaptionLabel07.Text = Global.[Shared].StringDecoder.Decode(490694820)
        '
        'InputBox07
        '
        Me.InputBox07.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox07.Location = New System.Drawing.Point(206, 119)
        Me.InputBox07.MaxLength = 2
        Me.InputBox07.Name = Global.Resources.StringDecoder2.Decode(1261223627)
        Me.InputBox07.Size = New System.Drawing.Size(19, 19)
        Me.InputBox07.TabIndex = 23
        '
        'InputBox08
        '
        Me.InputBox08.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox08.Location = New System.Drawing.Point(172, 119)
        Me.InputBox08.MaxLength = 3
        Me.InputBox08.Multiline = True
        Me.InputBox08.Name = Global.[Shared].StringDecoder.Decode(490695429)
        Me.InputBox08.Size = New System.Drawing.Size(30, 19)
        Me.InputBox08.TabIndex = 22
        Me.InputBox08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CaptionLabel10
        '
        Me.CaptionLabel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel10.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel10.Location = New System.Drawing.Point(201, 120)
        Me.CaptionLabel10.Name = Global.Resources.CharTable.Decrypt(1261222988)
        Me.CaptionLabel10.Size = New System.Drawing.Size(10, 19)
        Me.CaptionLabel10.Text = Global.[Shared].StringDecoder3.DecodeString(490694824)
        '
        'InputBox09
        '
        Me.InputBox09.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox09.Location = New System.Drawing.Point(137, 119)
        Me.InputBox09.MaxLength = 2
        Me.InputBox09.Name = Global.Resources.CharTable.Decrypt(1261223487)
        Me.InputBox09.Size = New System.Drawing.Size(19, 19)
        Me.InputBox09.TabIndex = 21
        '
        'InputBox10
        '
        Me.InputBox10.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox10.Location = New System.Drawing.Point(103, 119)
        Me.InputBox10.MaxLength = 3
        Me.InputBox10.Multiline = True
        Me.InputBox10.Name = Global.Resources.StringDecoder.GetString(1261223472)
        Me.InputBox10.Size = New System.Drawing.Size(30, 19)
        Me.InputBox10.TabIndex = 20
        Me.InputBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CaptionLabel11
        '
        Me.CaptionLabel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel11.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel11.Location = New System.Drawing.Point(132, 120)
        Me.CaptionLabel11.Name = Global.[Shared].StringDecoder2.DecodeString(490695140)
        Me.CaptionLabel11.Size = New System.Drawing.Size(10, 19)
        Me.CaptionLabel11.Text = Global.Resources.StringDecoder3.GetString(1261223239)
        '
        'CaptionLabel12
        '
        Me.CaptionLabel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel12.Location = New System.Drawing.Point(28, 120)
        Me.CaptionLabel12.Name = Global.Resources.CharTable.Decrypt(1261223528)
        Me.CaptionLabel12.Size = New System.Drawing.Size(38, 19)
        Me.CaptionLabel12.Text = Global.[Shared].StringDecoder3.DecodeString(490695434)
        '
        'CaptionLabel13
        '
        Me.CaptionLabel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel13.Location = New System.Drawing.Point(0, 120)
        Me.CaptionLabel13.Name = Global.[Shared].StringDecoder.Decode(490695428)
        Me.CaptionLabel13.Size = New System.Drawing.Size(31, 19)
        Me.CaptionLabel13.Text = Global.[Shared].StringDecryptor.DecodeString(1261223450)
        '
        'InputBox11
        '
        Me.InputBox11.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox11.Location = New System.Drawing.Point(206, 101)
        Me.InputBox11.MaxLength = 2
        Me.InputBox11.Name = Global.[Shared].StringDecoder.Decode(490695431)
        Me.InputBox11.Size = New System.Drawing.Size(19, 19)
        Me.InputBox11.TabIndex = 19
        '
        'InputBox12
        '
        Me.InputBox12.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox12.Location = New System.Drawing.Point(172, 101)
        Me.InputBox12.MaxLength = 3
        Me.InputBox12.Multiline = True
        Me.InputBox12.Name = Global.[Shared].StringDecryptor.DecodeString(1261223461)
        Me.InputBox12.Size = New System.Drawing.Size(30, 19)
        Me.InputBox12.TabIndex = 18
        Me.InputBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CaptionLabel15
        '
        Me.CaptionLabel15.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel15.Location = New System.Drawing.Point(201, 102)
        Me.CaptionLabel15.Name = Global.[Shared].StringDecoder3.DecodeString(490695429)
        Me.CaptionLabel15.Size = New System.Drawing.Size(10, 17)
        Me.CaptionLabel15.Text = Global.[Shared].StringDecoder2.DecodeString(490694846)
        '
        'InputBox13
        '
        Me.InputBox13.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox13.Location = New System.Drawing.Point(137, 101)
        Me.InputBox13.MaxLength = 2
        Me.InputBox13.Name = Global.[Shared].StringDecoder3.DecodeString(490695428)
        Me.InputBox13.Size = New System.Drawing.Size(19, 19)
        Me.InputBox13.TabIndex = 17
        '
        'InputBox14
        '
        Me.InputBox14.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox14.Location = New System.Drawing.Point(103, 101)
        Me.InputBox14.MaxLength = 3
        Me.InputBox14.Multiline = True
        Me.InputBox14.Name = Global.Resources.StringDecoder2.Decode(1261223626)
        Me.InputBox14.Size = New System.Drawing.Size(30, 19)
        Me.InputBox14.TabIndex = 16
        Me.InputBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CaptionLabel16
        '
        Me.CaptionLabel16.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel16.Location = New System.Drawing.Point(132, 102)
        Me.CaptionLabel16.Name = Global.Resources.StringDecoder3.GetString(1261223475)
        Me.CaptionLabel16.Size = New System.Drawing.Size(10, 17)
        Me.CaptionLabel16.Text = Global.Resources.CharTable.Decrypt(1261223088)
        '
        'InputBox15
        '
        Me.InputBox15.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox15.Location = New System.Drawing.Point(206, 83)
        Me.InputBox15.MaxLength = 2
        Me.InputBox15.Name = Global.Resources.StringDecoder3.GetString(1261223474)
        Me.InputBox15.Size = New System.Drawing.Size(19, 19)
        Me.InputBox15.TabIndex = 15
        '
        'InputBox16
        '
        Me.InputBox16.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox16.Location = New System.Drawing.Point(172, 83)
        Me.InputBox16.MaxLength = 3
        Me.InputBox16.Multiline = True
        Me.InputBox16.Name = Global.Resources.CharTable.Decrypt(1261223486)
        Me.InputBox16.Size = New System.Drawing.Size(30, 19)
        Me.InputBox16.TabIndex = 14
        Me.InputBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CaptionLabel19
        '
        Me.CaptionLabel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel19.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel19.Location = New System.Drawing.Point(201, 84)
        Me.CaptionLabel19.Name = Global.[Shared].StringDecryptor.DecodeString(1261223460)
        Me.CaptionLabel19.Size = New System.Drawing.Size(10, 19)
        Me.CaptionLabel19.Text = Global.Resources.StringDecoder.GetString(1261223246)
        '
        'InputBox17
        '
        Me.InputBox17.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox17.Location = New System.Drawing.Point(137, 83)
        Me.InputBox17.MaxLength = 2
        Me.InputBox17.Name = Global.[Shared].StringDecryptor.DecodeString(1261223463)
        Me.InputBox17.Size = New System.Drawing.Size(19, 19)
        Me.InputBox17.TabIndex = 13
        '
        'InputBox18
        '
        Me.InputBox18.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.InputBox18.Location = New System.Drawing.Point(103, 83)
        Me.InputBox18.MaxLength = 3
        Me.InputBox18.Multiline = True
        Me.InputBox18.Name = Global.[Shared].StringDecoder2.DecodeString(490695638)
        Me.InputBox18.Size = New System.Drawing.Size(30, 19)
        Me.InputBox18.TabIndex = 12
        Me.InputBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CaptionLabel20
        '
        Me.CaptionLabel20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel20.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel20.Location = New System.Drawing.Point(132, 84)
        Me.CaptionLabel20.Name = Global.Resources.StringDecoder2.Decode(1261223623)
        Me.CaptionLabel20.Size = New System.Drawing.Size(10, 19)
        Me.CaptionLabel20.Text = Global.[Shared].StringDecoder.Decode(490694820)
        '
        'CaptionLabel21
        '
        Me.CaptionLabel21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel21.Location = New System.Drawing.Point(28, 84)
        Me.CaptionLabel21.Name = Global.[Shared].StringDecryptor.DecodeString(1261223099)
        Me.CaptionLabel21.Size = New System.Drawing.Size(38, 19)
        Me.CaptionLabel21.Text = Global.Resources.StringDecoder.GetString(1261223475)
        '
        'CaptionLabel22
        '
        Me.CaptionLabel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel22.Location = New System.Drawing.Point(0, 84)
        Me.CaptionLabel22.Name = Global.Resources.CharTable.Decrypt(1261222987)
        Me.CaptionLabel22.Size = New System.Drawing.Size(31, 19)
        Me.CaptionLabel22.Text = Global.[Shared].StringDecoder3.DecodeString(490695436)
        '
        'CaptionLabel24
        '
        Me.CaptionLabel24.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel24.Location = New System.Drawing.Point(1, 51)
        Me.CaptionLabel24.Name = Global.Resources.StringDecoder.GetString(1261223011)
        Me.CaptionLabel24.Size = New System.Drawing.Size(91, 21)
        Me.CaptionLabel24.Text = Global.Resources.StringDecoder2.Decode(1261223637)
        '
        'InputBox19
        '
        Me.InputBox19.Location = New System.Drawing.Point(182, 21)
        Me.InputBox19.MaxLength = 2
        Me.InputBox19.Name = Global.[Shared].StringDecoder.Decode(490695430)
        Me.InputBox19.Size = New System.Drawing.Size(22, 21)
        Me.InputBox19.TabIndex = 4
        '
        'CaptionLabel25
        '
        Me.CaptionLabel25.Location = New System.Drawing.Point(5, 4)
        Me.CaptionLabel25.Name = Global.Resources.StringDecoder2.Decode(1261223147)
        Me.CaptionLabel25.Size = New System.Drawing.Size(46, 21)
        Me.CaptionLabel25.Text = Global.[Shared].StringDecoder.Decode(490695425)
        '
        'CaptionLabel27
        '
        Me.CaptionLabel27.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel27.Location = New System.Drawing.Point(177, 24)
        Me.CaptionLabel27.Name = Global.[Shared].StringDecoder2.DecodeString(490695633)
        Me.CaptionLabel27.Size = New System.Drawing.Size(10, 17)
        Me.CaptionLabel27.Text = Global.Resources.StringDecoder3.GetString(1261223239)
        '
        'FourthLabel
        '
        Me.FourthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FourthLabel.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 8.0!, System.Drawing.FontStyle.Regular)
        Me.FourthLabel.Location = New System.Drawing.Point(156, 86)
        Me.FourthLabel.Name = Global.Resources.StringDecoder.GetString(1261223077)
        Me.FourthLabel.Size = New System.Drawing.Size(10, 16)
        Me.FourthLabel.Text = Global.Resources.StringDecoder2.Decode(1261223636)
        '
        'FifthLabel
        '
        Me.FifthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FifthLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 8.0!, System.Drawing.FontStyle.Regular)
        Me.FifthLabel.Location = New System.Drawing.Point(225, 86)
        Me.FifthLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490695056)
        Me.FifthLabel.Size = New System.Drawing.Size(10, 16)
        Me.FifthLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694706)
        '
        'CaptionLabel23
        '
        Me.CaptionLabel23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel23.Location = New System.Drawing.Point(2, 84)
        Me.CaptionLabel23.Name = Global.[Shared].StringDecryptor.DecodeString(1261222996)
        Me.CaptionLabel23.Size = New System.Drawing.Size(237, 18)
        '
        'SixthLabel
        '
        Me.SixthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SixthLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 8.0!, System.Drawing.FontStyle.Regular)
        Me.SixthLabel.Location = New System.Drawing.Point(225, 229)
        Me.SixthLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223462)
        Me.SixthLabel.Size = New System.Drawing.Size(10, 16)
        Me.SixthLabel.Text = Global.Resources.StringDecoder.GetString(1261223471)
        '
        'SeventhLabel
        '
        Me.SeventhLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SeventhLabel.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.SeventhLabel.Location = New System.Drawing.Point(225, 194)
        Me.SeventhLabel.Name = Global.[Shared].StringDecoder.Decode(490695424)
        Me.SeventhLabel.Size = New System.Drawing.Size(10, 16)
        Me.SeventhLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223441)
        '
        'EighthLabel
        '
        Me.EighthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EighthLabel.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.EighthLabel.Location = New System.Drawing.Point(225, 158)
        Me.EighthLabel.Name = Global.Resources.StringDecoder2.Decode(1261222970)
        Me.EighthLabel.Size = New System.Drawing.Size(10, 16)
        Me.EighthLabel.Text = Global.[Shared].StringDecoder.Decode(490694671)
        '
        'NinthLabel
        '
        Me.NinthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NinthLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 8.0!, System.Drawing.FontStyle.Regular)
        Me.NinthLabel.Location = New System.Drawing.Point(225, 121)
        Me.NinthLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490695632)
        Me.NinthLabel.Size = New System.Drawing.Size(10, 16)
        Me.NinthLabel.Text = Global.Resources.StringDecoder3.GetString(1261223113)
        '
        'TenthLabel
        '
        Me.TenthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TenthLabel.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TenthLabel.Location = New System.Drawing.Point(156, 229)
        Me.TenthLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490694967)
        Me.TenthLabel.Size = New System.Drawing.Size(10, 16)
        Me.TenthLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694706)
        '
        'EleventhLabel
        '
        Me.EleventhLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EleventhLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.EleventhLabel.Location = New System.Drawing.Point(156, 194)
        Me.EleventhLabel.Name = Global.Resources.CharTable.Decrypt(1261223481)
        Me.EleventhLabel.Size = New System.Drawing.Size(10, 16)
        Me.EleventhLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695431)
        '
        'TwelfthLabel
        '
        Me.TwelfthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TwelfthLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwelfthLabel.Location = New System.Drawing.Point(156, 158)
        Me.TwelfthLabel.Name = Global.Resources.StringDecoder3.GetString(1261223312)
        Me.TwelfthLabel.Size = New System.Drawing.Size(10, 16)
        Me.TwelfthLabel.Text = Global.Resources.CharTable.Decrypt(1261223473)
        '
        'ThirteenthLabel
        '
        Me.ThirteenthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ThirteenthLabel.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirteenthLabel.Location = New System.Drawing.Point(156, 121)
        Me.ThirteenthLabel.Name = Global.Resources.StringDecoder2.Decode(1261222957)
        Me.ThirteenthLabel.Size = New System.Drawing.Size(10, 16)
        Me.ThirteenthLabel.Text = Global.[Shared].StringDecoder.Decode(490694671)
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(2, 191)
        Me.Label23.Name = Global.Resources.StringDecoder.GetString(1261223474)
        Me.Label23.Size = New System.Drawing.Size(237, 19)
        '
        'CaptionLabel05
        '
        Me.CaptionLabel05.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel05.Location = New System.Drawing.Point(2, 155)
        Me.CaptionLabel05.Name = Global.Resources.StringDecoder.GetString(1261223485)
        Me.CaptionLabel05.Size = New System.Drawing.Size(237, 19)
        '
        'CaptionLabel14
        '
        Me.CaptionLabel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel14.Location = New System.Drawing.Point(2, 119)
        Me.CaptionLabel14.Name = Global.[Shared].StringDecoder2.DecodeString(490694990)
        Me.CaptionLabel14.Size = New System.Drawing.Size(237, 19)
        '
        'FourteenthLabel
        '
        Me.FourteenthLabel.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.FourteenthLabel.Location = New System.Drawing.Point(156, 104)
        Me.FourteenthLabel.Name = Global.Resources.StringDecoder2.Decode(1261223639)
        Me.FourteenthLabel.Size = New System.Drawing.Size(10, 16)
        Me.FourteenthLabel.Text = Global.[Shared].StringDecoder.Decode(490694671)
        '
        'TwentyFifthLabel
        '
        Me.TwentyFifthLabel.Location = New System.Drawing.Point(182, 67)
        Me.TwentyFifthLabel.Name = Global.Resources.CharTable.Decrypt(1261223155)
        Me.TwentyFifthLabel.Size = New System.Drawing.Size(10, 20)
        Me.TwentyFifthLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695027)
        '
        'TwentySixthLabel
        '
        Me.TwentySixthLabel.Location = New System.Drawing.Point(228, 67)
        Me.TwentySixthLabel.Name = Global.Resources.StringDecoder.GetString(1261223359)
        Me.TwentySixthLabel.Size = New System.Drawing.Size(10, 21)
        Me.TwentySixthLabel.Text = Global.Resources.StringDecoder2.Decode(1261223638)
        '
        'TwentyFourthLabel
        '
        Me.TwentyFourthLabel.Location = New System.Drawing.Point(127, 66)
        Me.TwentyFourthLabel.Name = Global.[Shared].StringDecoder.Decode(490695427)
        Me.TwentyFourthLabel.Size = New System.Drawing.Size(10, 21)
        Me.TwentyFourthLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223444)
        '
        'TwentySecondLabel
        '
        Me.TwentySecondLabel.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentySecondLabel.Location = New System.Drawing.Point(104, 53)
        Me.TwentySecondLabel.Name = Global.[Shared].StringDecoder.Decode(490695426)
        Me.TwentySecondLabel.Size = New System.Drawing.Size(135, 21)
        Me.TwentySecondLabel.Text = Global.Resources.CharTable.Decrypt(1261223480)
        '
        'CaptionLabel28
        '
        Me.CaptionLabel28.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel28.Location = New System.Drawing.Point(102, 42)
        Me.CaptionLabel28.Name = Global.Resources.StringDecoder3.GetString(1261223485)
        Me.CaptionLabel28.Size = New System.Drawing.Size(47, 21)
        Me.CaptionLabel28.Text = Global.Resources.CharTable.Decrypt(1261223053)
        '
        'CaptionLabel26
        '
        Me.CaptionLabel26.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CaptionLabel26.Location = New System.Drawing.Point(167, 42)
        Me.CaptionLabel26.Name = Global.Resources.StringDecoder2.Decode(1261223633)
        Me.CaptionLabel26.Size = New System.Drawing.Size(72, 21)
        Me.CaptionLabel26.Text = Global.[Shared].StringDecoder.Decode(490695453)
        '
        'TwentyThirdLabel
        '
        Me.TwentyThirdLabel.Location = New System.Drawing.Point(81, 67)
        Me.TwentyThirdLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261222998)
        Me.TwentyThirdLabel.Size = New System.Drawing.Size(10, 20)
        Me.TwentyThirdLabel.Text = Global.Resources.StringDecoder.GetString(1261223273)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(0, 229)
        Me.Label2.Name = Global.[Shared].StringDecoder.Decode(490695584)
        Me.Label2.Size = New System.Drawing.Size(31, 17)
        Me.Label2.Text = Global.[Shared].StringDecryptor.DecodeString(1261223457)
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(2, 227)
        Me.Label14.Name = Global.Resources.StringDecoder2.Decode(1261223328)
        Me.Label14.Size = New System.Drawing.Size(237, 19)
        '
        'EighteenthLabel
        '
        Me.EighteenthLabel.Font = New System.Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 8.0!, System.Drawing.FontStyle.Regular)
        Me.EighteenthLabel.Location = New System.Drawing.Point(225, 140)
        Me.EighteenthLabel.Name = Global.Resources.StringDecoder2.Decode(1261223632)
        Me.EighteenthLabel.Size = New System.Drawing.Size(10, 15)
        Me.EighteenthLabel.Text = Global.[Shared].StringDecoder.Decode(490694671)
        '
        'NineteenthLabel
        '
        Me.NineteenthLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 8.0!, System.Drawing.FontStyle.Regular)
        Me.NineteenthLabel.Location = New System.Drawing.Point(156, 140)
        Me.NineteenthLabel.Name = Global.Resources.StringDecoder.GetString(1261223484)
        Me.NineteenthLabel.Size = New System.Drawing.Size(10, 15)
        Me.NineteenthLabel.Text = Global.Resources.StringDecoder2.Decode(1261223636)
        '
        'TwentiethLabel
        '
        Me.TwentiethLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentiethLabel.Location = New System.Drawing.Point(225, 176)
        Me.TwentiethLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223456)
        Me.TwentiethLabel.Size = New System.Drawing.Size(10, 15)
        Me.TwentiethLabel.Text = Global.Resources.StringDecoder.GetString(1261223471)
        '
        'TwentyFirstLabel
        '
        Me.TwentyFirstLabel.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentyFirstLabel.Location = New System.Drawing.Point(156, 176)
        Me.TwentyFirstLabel.Name = Global.[Shared].StringDecoder.Decode(490695452)
        Me.TwentyFirstLabel.Size = New System.Drawing.Size(10, 15)
        Me.TwentyFirstLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223441)
        '
        'WaterBottomProfileForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TwentyFirstLabel)
        Me.Controls.Add(Me.NineteenthLabel)
        Me.Controls.Add(Me.TwentiethLabel)
        Me.Controls.Add(Me.EighteenthLabel)
        Me.Controls.Add(Me.ContentPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = Global.[Shared].StringDecoder2.DecodeString(490695635)
        Me.Text = Global.Resources.CharTable.Decrypt(1261223483)
        Me.ContentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
End Namespace

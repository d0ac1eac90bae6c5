' Reads eight registry values into the screen on load and writes the same eight back on closing,
' through DrillingHelpers.ReadRegistryValue and WriteRegistryValue. Seven are flags, turned into
' check states by ParseBooleanSafe and stored again as the text of the Boolean. The eighth is the
' naming mode, kept as the exact text of one of the two NameModes entries. Each key expression in
' Load is repeated in Closing, so a key changed in one place must be changed in the other, or the
' value would be read from one name and written to another. Closing has no condition and the only
' menu item just closes, so every close stores the current screen.
Imports [Shared]

Namespace EvraNo
''' <summary>
''' The miscellaneous drilling-log settings: what a copied drilling keeps (reference surface,
''' surface type, surface level, levels, test trenches, gauge tubes), whether the copy asks for
''' confirmation first, and how a copy is named. The settings are the registry values that
''' CreateDrillingRecord and ConfirmDrillingSave read, so they hold for every project. Load shows
''' the stored values and closing writes them back.
''' </summary>
Public Class MiscSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The project the settings are opened from; Nothing when opened from the start screen.
    ''' </summary>
    Public curProject As B2B6DataProject

    Private _components As System.ComponentModel.IContainer
    Private _mainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents ReadyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents CopyLabel As System.Windows.Forms.Label
    Friend WithEvents ReferenceSurfaceCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SurfaceTypeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SurfaceLevelCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LevelsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TestTrenchCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GaugeTubesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NoConfirmationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NameModeLabel As System.Windows.Forms.Label
    Friend WithEvents NameModeComboBox As System.Windows.Forms.ComboBox

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me._mainMenu = New System.Windows.Forms.MainMenu()
        Me.ReadyMenuItem = New System.Windows.Forms.MenuItem()
        Me.BackgroundPanel = New System.Windows.Forms.Panel()
        Me.CopyLabel = New System.Windows.Forms.Label()
        Me.ReferenceSurfaceCheckBox = New System.Windows.Forms.CheckBox()
        Me.SurfaceTypeCheckBox = New System.Windows.Forms.CheckBox()
        Me.SurfaceLevelCheckBox = New System.Windows.Forms.CheckBox()
        Me.LevelsCheckBox = New System.Windows.Forms.CheckBox()
        Me.TestTrenchCheckBox = New System.Windows.Forms.CheckBox()
        Me.GaugeTubesCheckBox = New System.Windows.Forms.CheckBox()
        Me.NoConfirmationCheckBox = New System.Windows.Forms.CheckBox()
        Me.NameModeLabel = New System.Windows.Forms.Label()
        Me.NameModeComboBox = New System.Windows.Forms.ComboBox()
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.ReadyMenuItem)
        Me.ReadyMenuItem.Text = "Gereed"
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.AutoScroll = True
        Me.BackgroundPanel.Controls.Add(Me.CopyLabel)
        Me.BackgroundPanel.Controls.Add(Me.ReferenceSurfaceCheckBox)
        Me.BackgroundPanel.Controls.Add(Me.SurfaceTypeCheckBox)
        Me.BackgroundPanel.Controls.Add(Me.SurfaceLevelCheckBox)
        Me.BackgroundPanel.Controls.Add(Me.LevelsCheckBox)
        Me.BackgroundPanel.Controls.Add(Me.TestTrenchCheckBox)
        Me.BackgroundPanel.Controls.Add(Me.GaugeTubesCheckBox)
        Me.BackgroundPanel.Controls.Add(Me.NoConfirmationCheckBox)
        Me.BackgroundPanel.Controls.Add(Me.NameModeLabel)
        Me.BackgroundPanel.Controls.Add(Me.NameModeComboBox)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'CopyLabel
        '
        Me.CopyLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.CopyLabel.Location = New System.Drawing.Point(3, 3)
        Me.CopyLabel.Name = "lblKopieer"
        Me.CopyLabel.Size = New System.Drawing.Size(234, 20)
        Me.CopyLabel.Text = "Kopie van een boorstaat behoudt:"
        '
        'ReferenceSurfaceCheckBox
        '
        Me.ReferenceSurfaceCheckBox.Location = New System.Drawing.Point(6, 24)
        Me.ReferenceSurfaceCheckBox.Name = "chkReferentievlak"
        Me.ReferenceSurfaceCheckBox.Size = New System.Drawing.Size(231, 20)
        Me.ReferenceSurfaceCheckBox.TabIndex = 0
        Me.ReferenceSurfaceCheckBox.Text = "Referentievlak"
        '
        'SurfaceTypeCheckBox
        '
        Me.SurfaceTypeCheckBox.Location = New System.Drawing.Point(6, 45)
        Me.SurfaceTypeCheckBox.Name = "chkMaaiveldType"
        Me.SurfaceTypeCheckBox.Size = New System.Drawing.Size(231, 20)
        Me.SurfaceTypeCheckBox.TabIndex = 1
        Me.SurfaceTypeCheckBox.Text = "Type maaiveld"
        '
        'SurfaceLevelCheckBox
        '
        Me.SurfaceLevelCheckBox.Location = New System.Drawing.Point(6, 66)
        Me.SurfaceLevelCheckBox.Name = "chkMaaiveldHoogte"
        Me.SurfaceLevelCheckBox.Size = New System.Drawing.Size(231, 20)
        Me.SurfaceLevelCheckBox.TabIndex = 2
        Me.SurfaceLevelCheckBox.Text = "Maaiveldhoogte"
        '
        'LevelsCheckBox
        '
        Me.LevelsCheckBox.Location = New System.Drawing.Point(6, 87)
        Me.LevelsCheckBox.Name = "chkLagen"
        Me.LevelsCheckBox.Size = New System.Drawing.Size(231, 20)
        Me.LevelsCheckBox.TabIndex = 3
        Me.LevelsCheckBox.Text = "Lagen"
        '
        'TestTrenchCheckBox
        '
        Me.TestTrenchCheckBox.Location = New System.Drawing.Point(22, 108)
        Me.TestTrenchCheckBox.Name = "chkProefgaten"
        Me.TestTrenchCheckBox.Size = New System.Drawing.Size(215, 20)
        Me.TestTrenchCheckBox.TabIndex = 4
        Me.TestTrenchCheckBox.Text = "Proefgaten van de lagen"
        '
        'GaugeTubesCheckBox
        '
        Me.GaugeTubesCheckBox.Location = New System.Drawing.Point(6, 129)
        Me.GaugeTubesCheckBox.Name = "chkPeilbuizen"
        Me.GaugeTubesCheckBox.Size = New System.Drawing.Size(231, 20)
        Me.GaugeTubesCheckBox.TabIndex = 5
        Me.GaugeTubesCheckBox.Text = "Peilbuizen"
        '
        'NoConfirmationCheckBox
        '
        Me.NoConfirmationCheckBox.Location = New System.Drawing.Point(6, 156)
        Me.NoConfirmationCheckBox.Name = "chkNietVragen"
        Me.NoConfirmationCheckBox.Size = New System.Drawing.Size(231, 20)
        Me.NoConfirmationCheckBox.TabIndex = 6
        Me.NoConfirmationCheckBox.Text = "Kopieren zonder te vragen"
        '
        'NameModeLabel
        '
        Me.NameModeLabel.Location = New System.Drawing.Point(3, 183)
        Me.NameModeLabel.Name = "lblNaamgeving"
        Me.NameModeLabel.Size = New System.Drawing.Size(234, 20)
        Me.NameModeLabel.Text = "Naam van een kopie:"
        '
        'NameModeComboBox
        '
        Me.NameModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NameModeComboBox.Location = New System.Drawing.Point(6, 204)
        Me.NameModeComboBox.Name = "cboNaamgeving"
        Me.NameModeComboBox.Size = New System.Drawing.Size(231, 22)
        Me.NameModeComboBox.TabIndex = 7
        '
        'MiscSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.Menu = Me._mainMenu
        Me.Name = "MiscSettingsForm"
        Me.Text = "Diverse boorstaatsettings"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' The two naming modes of CreateDrillingRecord: the source name with a free suffix, or a name
    ''' from GetUniqueDrillingName. Their stored values are the texts the function compares with.
    ''' </summary>
    Private Function NameModes() As String()
        ' Order matters: index 0 is the fallback that Load selects when the stored value does not
        ' match index 1, so swapping the two would change which mode is shown and saved when
        ' nothing is stored.
        Return New String() {Resources.StringDecoder2.Decode(1261221960), Resources.StringDecoder3.GetString(1261223846)}
    End Function

    Private Sub MiscSettingsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The key here and in the matching WriteRegistryValue call in Closing are the same
        ' expression; CStr(True) written there gives "True", which this read turns back into a
        ' ticked box.
        ReferenceSurfaceCheckBox.Checked = DrillingHelpers.ParseBooleanSafe(DrillingHelpers.ReadRegistryValue(Resources.StringDecoder2.Decode(1261221963)))
        SurfaceTypeCheckBox.Checked = DrillingHelpers.ParseBooleanSafe(DrillingHelpers.ReadRegistryValue(StringDecoder.Decode(490695293)))
        SurfaceLevelCheckBox.Checked = DrillingHelpers.ParseBooleanSafe(DrillingHelpers.ReadRegistryValue(StringDecryptor.DecodeString(1261223915)))
        LevelsCheckBox.Checked = DrillingHelpers.ParseBooleanSafe(DrillingHelpers.ReadRegistryValue(Resources.StringDecoder2.Decode(1261223584)))
        TestTrenchCheckBox.Checked = DrillingHelpers.ParseBooleanSafe(DrillingHelpers.ReadRegistryValue(Resources.StringDecoder2.Decode(1261223596)))
        GaugeTubesCheckBox.Checked = DrillingHelpers.ParseBooleanSafe(DrillingHelpers.ReadRegistryValue(Resources.StringDecoder.GetString(1261223672)))
        NoConfirmationCheckBox.Checked = DrillingHelpers.ParseBooleanSafe(DrillingHelpers.ReadRegistryValue(Resources.StringDecoder.GetString(1261223843)))

        ' The two modes are listed by their stored values; a value that is neither (such as none
        ' stored yet) shows the first, which is also how CreateDrillingRecord names a copy then.
        NameModeComboBox.Items.AddRange(NameModes())
        NameModeComboBox.SelectedIndex = 0
        ' Only an exact match with the second mode's text selects it; any other text, including
        ' the first mode's own text, leaves index 0.
        If DrillingHelpers.ReadRegistryValue(StringDecryptor.DecodeString(1261223150)) = NameModes()(1) Then NameModeComboBox.SelectedIndex = 1
        Me.Menu = _mainMenu
    End Sub

    Private Sub ReadyMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadyMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores every setting under the name its reader uses, the flags as True or False.
    ''' </summary>
    Private Sub MiscSettingsForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Runs on every close, also when nothing was touched, so a key that had no value yet gets
        ' whatever check state Load derived for it.
        DrillingHelpers.WriteRegistryValue(Resources.StringDecoder2.Decode(1261221963), CStr(ReferenceSurfaceCheckBox.Checked))
        DrillingHelpers.WriteRegistryValue(StringDecoder.Decode(490695293), CStr(SurfaceTypeCheckBox.Checked))
        DrillingHelpers.WriteRegistryValue(StringDecryptor.DecodeString(1261223915), CStr(SurfaceLevelCheckBox.Checked))
        DrillingHelpers.WriteRegistryValue(Resources.StringDecoder2.Decode(1261223584), CStr(LevelsCheckBox.Checked))
        DrillingHelpers.WriteRegistryValue(Resources.StringDecoder2.Decode(1261223596), CStr(TestTrenchCheckBox.Checked))
        DrillingHelpers.WriteRegistryValue(Resources.StringDecoder.GetString(1261223672), CStr(GaugeTubesCheckBox.Checked))
        DrillingHelpers.WriteRegistryValue(Resources.StringDecoder.GetString(1261223843), CStr(NoConfirmationCheckBox.Checked))
        ' With DropDownList the text can only be one of the NameModes entries, so the stored value
        ' is always one that Load's comparison recognises; an index 0 selection writes the first
        ' entry's text.
        DrillingHelpers.WriteRegistryValue(StringDecryptor.DecodeString(1261223150), NameModeComboBox.Text)
    End Sub

End Class
End Namespace

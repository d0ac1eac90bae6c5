Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm5
    Inherits System.Windows.Forms.Form

    'Form overrides dispose om de componentlijst op te schonen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Vereist door de Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OPMERKING: De volgende procedure is vereist door de Windows Form Designer
    'De procedure kan worden gewijzigd met de Windows Form Designer.  
    'Gebruik de code-editor niet om deze te bewerken.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuMain = New System.Windows.Forms.MainMenu()
        Me.NextMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuCommand = New System.Windows.Forms.MenuItem()
        Me.MenuItemFour = New System.Windows.Forms.MenuItem()
        Me.NewInspectionItem = New System.Windows.Forms.MenuItem()
        Me.DeleteInspectionItem = New System.Windows.Forms.MenuItem()
        Me.MenuItemOne = New System.Windows.Forms.MenuItem()
        Me.ViewSampleNamePlanItem = New System.Windows.Forms.MenuItem()
        Me.SamplePlanStatusItem = New System.Windows.Forms.MenuItem()
        Me.ShowSamplePlanChangesItem = New System.Windows.Forms.MenuItem()
        Me.MenuItemThree = New System.Windows.Forms.MenuItem()
        Me.ChangeStartEndTimeItem = New System.Windows.Forms.MenuItem()
        Me.DeleteStartTimeItem = New System.Windows.Forms.MenuItem()
        Me.DeleteEndTimeItem = New System.Windows.Forms.MenuItem()
        Me.MenuItemFive = New System.Windows.Forms.MenuItem()
        Me.LinkDrillingLogsItem = New System.Windows.Forms.MenuItem()
        Me.LinkLevelingItem = New System.Windows.Forms.MenuItem()
        Me.LinkVolumeMeasuresItem = New System.Windows.Forms.MenuItem()
        Me.LinkGpsSeriesItem = New System.Windows.Forms.MenuItem()
        Me.MenuItemTwo = New System.Windows.Forms.MenuItem()
        Me.SaveFileItem = New System.Windows.Forms.MenuItem()
        Me.BackgroundPanel = New System.Windows.Forms.Panel()
        Me.FieldworkStatusButton = New System.Windows.Forms.Button()
        Me.ReadyToSignButton = New System.Windows.Forms.Button()
        Me.EditSampleNameButton = New System.Windows.Forms.Button()
        Me.EndTimeLabel = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StartTimeLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NowEndTimeButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NowStartTimeButton = New System.Windows.Forms.Button()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.InspectionIdComboBox = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FieldDefinitionButton = New System.Windows.Forms.Button()
        Me.BoringSieveButton = New System.Windows.Forms.Button()
        Me.PositionMeasuresButton = New System.Windows.Forms.Button()
        Me.ToolsActivitiesButton = New System.Windows.Forms.Button()
        Me.SampleListButton = New System.Windows.Forms.Button()
        Me.AdditivesButton = New System.Windows.Forms.Button()
        Me.MeasureCompartmentsButton = New System.Windows.Forms.Button()
        Me.LocalSipPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.NextMenuItem)
        Me.mnuMain.MenuItems.Add(Me.MenuCommand)
        '
        'cmdVolgende
        '
        Me.NextMenuItem.Text = "Menu"
        '
        'cmdMenu
        '
        Me.MenuCommand.MenuItems.Add(Me.MenuItemFour)
        Me.MenuCommand.MenuItems.Add(Me.MenuItemOne)
        Me.MenuCommand.MenuItems.Add(Me.MenuItemThree)
        Me.MenuCommand.MenuItems.Add(Me.MenuItemFive)
        Me.MenuCommand.MenuItems.Add(Me.MenuItemTwo)
        Me.MenuCommand.Text = "Menu"
        '
        'MenuItem4
        '
        Me.MenuItemFour.MenuItems.Add(Me.NewInspectionItem)
        Me.MenuItemFour.MenuItems.Add(Me.DeleteInspectionItem)
        Me.MenuItemFour.Text = "Opties"
        '
        'cmdNieuwePartijkeuring
        '
        Me.NewInspectionItem.Text = "Nieuwe Partij"
        '
        'cmdVerwijderDezePartijkeuring
        '
        Me.DeleteInspectionItem.Text = "Verwijder PartijNaam"
        '
        'MenuItem1
        '
        Me.MenuItemOne.MenuItems.Add(Me.ViewSampleNamePlanItem)
        Me.MenuItemOne.MenuItems.Add(Me.SamplePlanStatusItem)
        Me.MenuItemOne.MenuItems.Add(Me.ShowSamplePlanChangesItem)
        Me.MenuItemOne.Text = "Status"
        '
        'cmdBekijkMonsternamePlan
        '
        Me.ViewSampleNamePlanItem.Text = "Monsternameplan"
        '
        'cmdStatusMonsternamePlan
        '
        Me.SamplePlanStatusItem.Text = "Info"
        '
        'cmdToonWijzigingenMonsternamePlan
        '
        Me.ShowSamplePlanChangesItem.Text = "Repareer"
        '
        'MenuItem3
        '
        Me.MenuItemThree.MenuItems.Add(Me.ChangeStartEndTimeItem)
        Me.MenuItemThree.MenuItems.Add(Me.DeleteStartTimeItem)
        Me.MenuItemThree.MenuItems.Add(Me.DeleteEndTimeItem)
        Me.MenuItemThree.Text = "Veld"
        '
        'cmdWijzigDeStarEnOfEindttijd
        '
        Me.ChangeStartEndTimeItem.Text = "Wijzig"
        '
        'cmdVerwijderDeStartTijd
        '
        Me.DeleteStartTimeItem.Text = "Verwijder t/m"
        '
        'cmdVerwijderDeEindTijd
        '
        Me.DeleteEndTimeItem.Text = "Reinig "
        '
        'MenuItem5
        '
        Me.MenuItemFive.MenuItems.Add(Me.LinkDrillingLogsItem)
        Me.MenuItemFive.MenuItems.Add(Me.LinkLevelingItem)
        Me.MenuItemFive.MenuItems.Add(Me.LinkVolumeMeasuresItem)
        Me.MenuItemFive.MenuItems.Add(Me.LinkGpsSeriesItem)
        Me.MenuItemFive.Text = "Koppel"
        '
        'cmdKoppelBoorstaten
        '
        Me.LinkDrillingLogsItem.Text = "Druk Boring"
        '
        'cmdKoppelWaterpasstaten
        '
        Me.LinkLevelingItem.Text = "Niv Dwars Profiel"
        '
        'cmdKoppelVolumemetingen
        '
        Me.LinkVolumeMeasuresItem.Text = "Niv Staat"
        '
        'cmdKoppelGpsSerieMetingen
        '
        Me.LinkGpsSeriesItem.Text = "Afleg Bureel"
        '
        'MenuItem2
        '
        Me.MenuItemTwo.MenuItems.Add(Me.SaveFileItem)
        Me.MenuItemTwo.Text = "Onderteken"
        '
        'cmdBestandOpslaan
        '
        Me.SaveFileItem.Text = "Bewaar Bestand"
        '
        'pnlAchtergrond
        '
        Me.BackgroundPanel.Controls.Add(Me.FieldworkStatusButton)
        Me.BackgroundPanel.Controls.Add(Me.ReadyToSignButton)
        Me.BackgroundPanel.Controls.Add(Me.EditSampleNameButton)
        Me.BackgroundPanel.Controls.Add(Me.EndTimeLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label6)
        Me.BackgroundPanel.Controls.Add(Me.StartTimeLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label3)
        Me.BackgroundPanel.Controls.Add(Me.NowEndTimeButton)
        Me.BackgroundPanel.Controls.Add(Me.Label2)
        Me.BackgroundPanel.Controls.Add(Me.NowStartTimeButton)
        Me.BackgroundPanel.Controls.Add(Me.NameTextBox)
        Me.BackgroundPanel.Controls.Add(Me.InspectionIdComboBox)
        Me.BackgroundPanel.Controls.Add(Me.Label51)
        Me.BackgroundPanel.Controls.Add(Me.Label13)
        Me.BackgroundPanel.Controls.Add(Me.Label1)
        Me.BackgroundPanel.Controls.Add(Me.FieldDefinitionButton)
        Me.BackgroundPanel.Controls.Add(Me.BoringSieveButton)
        Me.BackgroundPanel.Controls.Add(Me.PositionMeasuresButton)
        Me.BackgroundPanel.Controls.Add(Me.ToolsActivitiesButton)
        Me.BackgroundPanel.Controls.Add(Me.SampleListButton)
        Me.BackgroundPanel.Controls.Add(Me.AdditivesButton)
        Me.BackgroundPanel.Controls.Add(Me.MeasureCompartmentsButton)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(237, 267)
        '
        'cmdStatusVeldwerkzaamheden
        '
        Me.FieldworkStatusButton.Location = New System.Drawing.Point(5, 247)
        Me.FieldworkStatusButton.Name = "cmdStatusVeldwerkzaamheden"
        Me.FieldworkStatusButton.Size = New System.Drawing.Size(153, 20)
        Me.FieldworkStatusButton.TabIndex = 27
        Me.FieldworkStatusButton.Text = "Toestel"
        '
        'cmdGereedOndertekenen
        '
        Me.ReadyToSignButton.Location = New System.Drawing.Point(164, 247)
        Me.ReadyToSignButton.Name = "cmdGereedOndertekenen"
        Me.ReadyToSignButton.Size = New System.Drawing.Size(69, 20)
        Me.ReadyToSignButton.TabIndex = 18
        Me.ReadyToSignButton.Text = "Onderteken"
        '
        'cmdBewerkMonsternamePlan
        '
        Me.EditSampleNameButton.Location = New System.Drawing.Point(5, 26)
        Me.EditSampleNameButton.Name = "cmdBewerkMonsternamePlan"
        Me.EditSampleNameButton.Size = New System.Drawing.Size(229, 20)
        Me.EditSampleNameButton.TabIndex = 3
        Me.EditSampleNameButton.Text = "Tijd"
        '
        'lblEindTijd
        '
        Me.EndTimeLabel.Location = New System.Drawing.Point(66, 226)
        Me.EndTimeLabel.Name = "lblEindTijd"
        Me.EndTimeLabel.Size = New System.Drawing.Size(131, 18)
        Me.EndTimeLabel.Text = "Eindtijd"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(65, 225)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 20)
        Me.Label6.Text = "13:00"
        '
        'lblStartTijd
        '
        Me.StartTimeLabel.Location = New System.Drawing.Point(67, 50)
        Me.StartTimeLabel.Name = "lblStartTijd"
        Me.StartTimeLabel.Size = New System.Drawing.Size(130, 18)
        Me.StartTimeLabel.Text = "Starttijd"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(66, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 20)
        Me.Label3.Text = "10:00"
        '
        'cmdNuEindTijd
        '
        Me.NowEndTimeButton.Location = New System.Drawing.Point(202, 225)
        Me.NowEndTimeButton.Name = "cmdNuEindTijd"
        Me.NowEndTimeButton.Size = New System.Drawing.Size(31, 20)
        Me.NowEndTimeButton.TabIndex = 13
        Me.NowEndTimeButton.Text = "Nu"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(7, 227)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.Text = "Monsters:"
        '
        'cmdNuStartTijd
        '
        Me.NowStartTimeButton.Location = New System.Drawing.Point(201, 49)
        Me.NowStartTimeButton.Name = "cmdNuStartTijd"
        Me.NowStartTimeButton.Size = New System.Drawing.Size(32, 20)
        Me.NowStartTimeButton.TabIndex = 4
        Me.NowStartTimeButton.Text = "Nu"
        '
        'txtNaam
        '
        Me.NameTextBox.Location = New System.Drawing.Point(110, 2)
        Me.NameTextBox.MaxLength = 100
        Me.NameTextBox.Name = "txtNaam"
        Me.NameTextBox.Size = New System.Drawing.Size(123, 21)
        Me.NameTextBox.TabIndex = 2
        '
        'cboPartijkeuringID
        '
        Me.InspectionIdComboBox.Location = New System.Drawing.Point(26, 2)
        Me.InspectionIdComboBox.Name = "cboPartijkeuringID"
        Me.InspectionIdComboBox.Size = New System.Drawing.Size(42, 22)
        Me.InspectionIdComboBox.TabIndex = 1
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(68, 4)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(44, 21)
        Me.Label51.Text = "Naam :"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 21)
        Me.Label13.Text = "Nr:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 21)
        Me.Label1.Text = "Starttijd :"
        '
        'cmdVelddefinitieVanDePartij
        '
        Me.FieldDefinitionButton.Location = New System.Drawing.Point(5, 115)
        Me.FieldDefinitionButton.Name = "cmdVelddefinitieVanDePartij"
        Me.FieldDefinitionButton.Size = New System.Drawing.Size(228, 20)
        Me.FieldDefinitionButton.TabIndex = 7
        Me.FieldDefinitionButton.Text = "Monsternameplan"
        '
        'cmdProefboringenEnZeefproef
        '
        Me.BoringSieveButton.Location = New System.Drawing.Point(5, 93)
        Me.BoringSieveButton.Name = "cmdProefboringenEnZeefproef"
        Me.BoringSieveButton.Size = New System.Drawing.Size(228, 20)
        Me.BoringSieveButton.TabIndex = 6
        Me.BoringSieveButton.Text = "Boringen"
        '
        'cmdPositieMetingen
        '
        Me.PositionMeasuresButton.Location = New System.Drawing.Point(5, 181)
        Me.PositionMeasuresButton.Name = "cmdPositieMetingen"
        Me.PositionMeasuresButton.Size = New System.Drawing.Size(228, 20)
        Me.PositionMeasuresButton.TabIndex = 10
        Me.PositionMeasuresButton.Text = "Locatie"
        '
        'cmdGereedschapEnAdditionelActiviteiten
        '
        Me.ToolsActivitiesButton.Location = New System.Drawing.Point(5, 203)
        Me.ToolsActivitiesButton.Name = "cmdGereedschapEnAdditionelActiviteiten"
        Me.ToolsActivitiesButton.Size = New System.Drawing.Size(228, 20)
        Me.ToolsActivitiesButton.TabIndex = 11
        Me.ToolsActivitiesButton.Text = "Materiaal"
        '
        'cmdMonsterLijstEnBarcodes
        '
        Me.SampleListButton.Location = New System.Drawing.Point(5, 159)
        Me.SampleListButton.Name = "cmdMonsterLijstEnBarcodes"
        Me.SampleListButton.Size = New System.Drawing.Size(228, 20)
        Me.SampleListButton.TabIndex = 9
        Me.SampleListButton.Text = "Monsters"
        '
        'cmdBijmengingenTussenWegingEnBoorstaten
        '
        Me.AdditivesButton.Location = New System.Drawing.Point(5, 137)
        Me.AdditivesButton.Name = "cmdBijmengingenTussenWegingEnBoorstaten"
        Me.AdditivesButton.Size = New System.Drawing.Size(228, 20)
        Me.AdditivesButton.TabIndex = 8
        Me.AdditivesButton.Text = "Bijmengingen Tussen"
        '
        'cmdInmetenVanDeVakken
        '
        Me.MeasureCompartmentsButton.Location = New System.Drawing.Point(5, 71)
        Me.MeasureCompartmentsButton.Name = "cmdInmetenVanDeVakken"
        Me.MeasureCompartmentsButton.Size = New System.Drawing.Size(228, 20)
        Me.MeasureCompartmentsButton.TabIndex = 5
        Me.MeasureCompartmentsButton.Text = "Layout"
        '
        'frm5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.mnuMain
        Me.Name = "frm5"
        Me.Text = "Partijnaam"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents NextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCommand As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFour As System.Windows.Forms.MenuItem
    Friend WithEvents NewInspectionItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteInspectionItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTwo As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileItem As System.Windows.Forms.MenuItem
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents FieldDefinitionButton As System.Windows.Forms.Button
    Friend WithEvents BoringSieveButton As System.Windows.Forms.Button
    Friend WithEvents PositionMeasuresButton As System.Windows.Forms.Button
    Friend WithEvents ToolsActivitiesButton As System.Windows.Forms.Button
    Friend WithEvents SampleListButton As System.Windows.Forms.Button
    Friend WithEvents AdditivesButton As System.Windows.Forms.Button
    Friend WithEvents MeasureCompartmentsButton As System.Windows.Forms.Button
    Friend WithEvents EndTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents StartTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NowEndTimeButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NowStartTimeButton As System.Windows.Forms.Button
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InspectionIdComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LocalSipPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents EditSampleNameButton As System.Windows.Forms.Button
    Friend WithEvents MenuItemOne As System.Windows.Forms.MenuItem
    Friend WithEvents ViewSampleNamePlanItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemThree As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeStartEndTimeItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteStartTimeItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteEndTimeItem As System.Windows.Forms.MenuItem
    Friend WithEvents SamplePlanStatusItem As System.Windows.Forms.MenuItem
    Friend WithEvents ShowSamplePlanChangesItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFive As System.Windows.Forms.MenuItem
    Friend WithEvents LinkDrillingLogsItem As System.Windows.Forms.MenuItem
    Friend WithEvents LinkLevelingItem As System.Windows.Forms.MenuItem
    Friend WithEvents LinkVolumeMeasuresItem As System.Windows.Forms.MenuItem
    Friend WithEvents LinkGpsSeriesItem As System.Windows.Forms.MenuItem
    Friend WithEvents ReadyToSignButton As System.Windows.Forms.Button
    Friend WithEvents FieldworkStatusButton As System.Windows.Forms.Button
End Class
End Namespace

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmW01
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
    Private MainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.cmdNieuwReferentiePunt = New System.Windows.Forms.MenuItem
        Me.cmdMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.cmdKopieerDitHoogteReferentiePunt = New System.Windows.Forms.MenuItem
        Me.cmdVerwijderDitHoogteReferentiePunt = New System.Windows.Forms.MenuItem
        Me.cmdKoppelingenMetDitHoogteReferentiePunt = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.cmdBestandOpslaan = New System.Windows.Forms.MenuItem
        Me.LocalSip = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.pnlAchtergrond = New System.Windows.Forms.Panel
        Me.txtReferentieNiveau = New System.Windows.Forms.TextBox
        Me.txtHoogteReferentiePunt = New System.Windows.Forms.TextBox
        Me.txtHoogteReferentiePuntDec = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmdHoogteVastPuntPlusMin = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboReferentieNiveau = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNaam = New System.Windows.Forms.TextBox
        Me.cboHoogteReferentiePuntID = New System.Windows.Forms.ComboBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtBeschrijvingVastPunt = New System.Windows.Forms.TextBox
        Me.lblTestTrenchMonterType = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlAchtergrond.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.cmdNieuwReferentiePunt)
        Me.MainMenu1.MenuItems.Add(Me.cmdMenu)
        '
        'cmdNieuwReferentiePunt
        '
        Me.cmdNieuwReferentiePunt.Text = "Nieuw"
        '
        'cmdMenu
        '
        Me.cmdMenu.MenuItems.Add(Me.MenuItem5)
        Me.cmdMenu.MenuItems.Add(Me.MenuItem3)
        Me.cmdMenu.Text = "&Menu"
        '
        'MenuItem5
        '
        Me.MenuItem5.MenuItems.Add(Me.cmdKopieerDitHoogteReferentiePunt)
        Me.MenuItem5.MenuItems.Add(Me.cmdVerwijderDitHoogteReferentiePunt)
        Me.MenuItem5.MenuItems.Add(Me.cmdKoppelingenMetDitHoogteReferentiePunt)
        Me.MenuItem5.Text = "Referentiepunt"
        '
        'cmdKopieerDitHoogteReferentiePunt
        '
        Me.cmdKopieerDitHoogteReferentiePunt.Text = "Kopieer dit punt"
        '
        'cmdVerwijderDitHoogteReferentiePunt
        '
        Me.cmdVerwijderDitHoogteReferentiePunt.Text = "Verwijder"
        '
        'cmdKoppelingenMetDitHoogteReferentiePunt
        '
        Me.cmdKoppelingenMetDitHoogteReferentiePunt.Text = "Koppelingen"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.cmdBestandOpslaan)
        Me.MenuItem3.Text = "&Bestand"
        '
        'cmdBestandOpslaan
        '
        Me.cmdBestandOpslaan.Text = "&Opslaan"
        '
        'pnlAchtergrond
        '
        Me.pnlAchtergrond.Controls.Add(Me.txtReferentieNiveau)
        Me.pnlAchtergrond.Controls.Add(Me.txtHoogteReferentiePunt)
        Me.pnlAchtergrond.Controls.Add(Me.txtHoogteReferentiePuntDec)
        Me.pnlAchtergrond.Controls.Add(Me.Label8)
        Me.pnlAchtergrond.Controls.Add(Me.cmdHoogteVastPuntPlusMin)
        Me.pnlAchtergrond.Controls.Add(Me.Label5)
        Me.pnlAchtergrond.Controls.Add(Me.cboReferentieNiveau)
        Me.pnlAchtergrond.Controls.Add(Me.Label7)
        Me.pnlAchtergrond.Controls.Add(Me.Label6)
        Me.pnlAchtergrond.Controls.Add(Me.txtNaam)
        Me.pnlAchtergrond.Controls.Add(Me.cboHoogteReferentiePuntID)
        Me.pnlAchtergrond.Controls.Add(Me.Label51)
        Me.pnlAchtergrond.Controls.Add(Me.Label13)
        Me.pnlAchtergrond.Controls.Add(Me.txtBeschrijvingVastPunt)
        Me.pnlAchtergrond.Controls.Add(Me.lblTestTrenchMonterType)
        Me.pnlAchtergrond.Controls.Add(Me.Label1)
        Me.pnlAchtergrond.Location = New System.Drawing.Point(0, 0)
        Me.pnlAchtergrond.Name = "pnlAchtergrond"
        Me.pnlAchtergrond.Size = New System.Drawing.Size(240, 268)
        '
        'txtReferentieNiveau
        '
        Me.txtReferentieNiveau.Location = New System.Drawing.Point(109, 55)
        Me.txtReferentieNiveau.MaxLength = 100
        Me.txtReferentieNiveau.Name = "txtReferentieNiveau"
        Me.txtReferentieNiveau.Size = New System.Drawing.Size(118, 21)
        Me.txtReferentieNiveau.TabIndex = 46
        Me.txtReferentieNiveau.Visible = False
        '
        'txtHoogteReferentiePunt
        '
        Me.txtHoogteReferentiePunt.Location = New System.Drawing.Point(124, 80)
        Me.txtHoogteReferentiePunt.MaxLength = 4
        Me.txtHoogteReferentiePunt.Multiline = True
        Me.txtHoogteReferentiePunt.Name = "txtHoogteReferentiePunt"
        Me.txtHoogteReferentiePunt.Size = New System.Drawing.Size(37, 21)
        Me.txtHoogteReferentiePunt.TabIndex = 5
        Me.txtHoogteReferentiePunt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHoogteReferentiePuntDec
        '
        Me.txtHoogteReferentiePuntDec.Location = New System.Drawing.Point(165, 80)
        Me.txtHoogteReferentiePuntDec.MaxLength = 1
        Me.txtHoogteReferentiePuntDec.Name = "txtHoogteReferentiePuntDec"
        Me.txtHoogteReferentiePuntDec.Size = New System.Drawing.Size(17, 21)
        Me.txtHoogteReferentiePuntDec.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(160, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(10, 20)
        Me.Label8.Text = "."
        '
        'cmdHoogteVastPuntPlusMin
        '
        Me.cmdHoogteVastPuntPlusMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cmdHoogteVastPuntPlusMin.Location = New System.Drawing.Point(109, 80)
        Me.cmdHoogteVastPuntPlusMin.Name = "cmdHoogteVastPuntPlusMin"
        Me.cmdHoogteVastPuntPlusMin.Size = New System.Drawing.Size(16, 21)
        Me.cmdHoogteVastPuntPlusMin.TabIndex = 4
        Me.cmdHoogteVastPuntPlusMin.Text = "+"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 21)
        Me.Label5.Text = "Hoogte punt (m NAP)"
        '
        'cboReferentieNiveau
        '
        Me.cboReferentieNiveau.Location = New System.Drawing.Point(109, 55)
        Me.cboReferentieNiveau.Name = "cboReferentieNiveau"
        Me.cboReferentieNiveau.Size = New System.Drawing.Size(130, 22)
        Me.cboReferentieNiveau.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 21)
        Me.Label7.Text = "Referentie niveau"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(183, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 21)
        Me.Label6.Text = "m NAP"
        '
        'txtNaam
        '
        Me.txtNaam.Location = New System.Drawing.Point(155, 4)
        Me.txtNaam.MaxLength = 100
        Me.txtNaam.Name = "txtNaam"
        Me.txtNaam.Size = New System.Drawing.Size(82, 21)
        Me.txtNaam.TabIndex = 2
        '
        'cboHoogteReferentiePuntID
        '
        Me.cboHoogteReferentiePuntID.Location = New System.Drawing.Point(58, 4)
        Me.cboHoogteReferentiePuntID.Name = "cboHoogteReferentiePuntID"
        Me.cboHoogteReferentiePuntID.Size = New System.Drawing.Size(52, 22)
        Me.cboHoogteReferentiePuntID.TabIndex = 1
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(114, 6)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(49, 21)
        Me.Label51.Text = "/"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 21)
        Me.Label13.Text = "Project"
        '
        'txtBeschrijvingVastPunt
        '
        Me.txtBeschrijvingVastPunt.Location = New System.Drawing.Point(5, 123)
        Me.txtBeschrijvingVastPunt.MaxLength = 250
        Me.txtBeschrijvingVastPunt.Multiline = True
        Me.txtBeschrijvingVastPunt.Name = "txtBeschrijvingVastPunt"
        Me.txtBeschrijvingVastPunt.Size = New System.Drawing.Size(232, 142)
        Me.txtBeschrijvingVastPunt.TabIndex = 7
        '
        'lblTestTrenchMonterType
        '
        Me.lblTestTrenchMonterType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTestTrenchMonterType.Location = New System.Drawing.Point(0, 26)
        Me.lblTestTrenchMonterType.Name = "lblTestTrenchMonterType"
        Me.lblTestTrenchMonterType.Size = New System.Drawing.Size(222, 30)
        Me.lblTestTrenchMonterType.Text = "Hoogte referentiepunt"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 21)
        Me.Label1.Text = "Beschrijving vast punt"
        '
        'frmW01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlAchtergrond)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frmW01"
        Me.Text = "Referentiehoogtes"
        Me.pnlAchtergrond.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LocalSip As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents cmdNieuwReferentiePunt As System.Windows.Forms.MenuItem
    Friend WithEvents cmdMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBestandOpslaan As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdKopieerDitHoogteReferentiePunt As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerwijderDitHoogteReferentiePunt As System.Windows.Forms.MenuItem
    Friend WithEvents cmdKoppelingenMetDitHoogteReferentiePunt As System.Windows.Forms.MenuItem
    Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents txtNaam As System.Windows.Forms.TextBox
    Friend WithEvents cboHoogteReferentiePuntID As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtBeschrijvingVastPunt As System.Windows.Forms.TextBox
    Friend WithEvents lblTestTrenchMonterType As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtReferentieNiveau As System.Windows.Forms.TextBox
    Friend WithEvents txtHoogteReferentiePunt As System.Windows.Forms.TextBox
    Friend WithEvents txtHoogteReferentiePuntDec As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdHoogteVastPuntPlusMin As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboReferentieNiveau As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
End Namespace

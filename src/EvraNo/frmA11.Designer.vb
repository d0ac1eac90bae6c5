Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmA11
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
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.cmdBestandOpslaan = New System.Windows.Forms.MenuItem()
        Me.pnlAchtergrond = New System.Windows.Forms.Panel()
        Me.cboGebouwfunctie = New System.Windows.Forms.ComboBox()
        Me.lblNaam = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblInspectionID = New System.Windows.Forms.Label()
        Me.txtAantalRuimtes = New System.Windows.Forms.TextBox()
        Me.txtAantalBouwlagen = New System.Windows.Forms.TextBox()
        Me.txtVerbouwingsjaar = New System.Windows.Forms.TextBox()
        Me.txtBouwjaar = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkInGebruikNee = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkInGebruikJa = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtGebouwFunctie = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblIngevoerdeRuimtes = New System.Windows.Forms.Label()
        Me.pnlAchtergrond.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Help"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.Text = "Probleem melden"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.cmdBestandOpslaan)
        Me.MenuItem3.Text = "Actie"
        '
        'cmdBestandOpslaan
        '
        Me.cmdBestandOpslaan.Text = "Opslaan"
        '
        'pnlAchtergrond
        '
        Me.pnlAchtergrond.Controls.Add(Me.lblIngevoerdeRuimtes)
        Me.pnlAchtergrond.Controls.Add(Me.Label1)
        Me.pnlAchtergrond.Controls.Add(Me.cboGebouwfunctie)
        Me.pnlAchtergrond.Controls.Add(Me.txtGebouwFunctie)
        Me.pnlAchtergrond.Controls.Add(Me.lblNaam)
        Me.pnlAchtergrond.Controls.Add(Me.Label8)
        Me.pnlAchtergrond.Controls.Add(Me.lblInspectionID)
        Me.pnlAchtergrond.Controls.Add(Me.txtAantalRuimtes)
        Me.pnlAchtergrond.Controls.Add(Me.txtAantalBouwlagen)
        Me.pnlAchtergrond.Controls.Add(Me.txtVerbouwingsjaar)
        Me.pnlAchtergrond.Controls.Add(Me.txtBouwjaar)
        Me.pnlAchtergrond.Controls.Add(Me.Label7)
        Me.pnlAchtergrond.Controls.Add(Me.Label6)
        Me.pnlAchtergrond.Controls.Add(Me.Label4)
        Me.pnlAchtergrond.Controls.Add(Me.Label3)
        Me.pnlAchtergrond.Controls.Add(Me.Label2)
        Me.pnlAchtergrond.Controls.Add(Me.Label5)
        Me.pnlAchtergrond.Controls.Add(Me.Label15)
        Me.pnlAchtergrond.Controls.Add(Me.chkInGebruikNee)
        Me.pnlAchtergrond.Controls.Add(Me.Label17)
        Me.pnlAchtergrond.Controls.Add(Me.chkInGebruikJa)
        Me.pnlAchtergrond.Controls.Add(Me.Label13)
        Me.pnlAchtergrond.Location = New System.Drawing.Point(0, 0)
        Me.pnlAchtergrond.Name = "pnlAchtergrond"
        Me.pnlAchtergrond.Size = New System.Drawing.Size(240, 268)
        '
        'cboGebouwfunctie
        '
        Me.cboGebouwfunctie.Location = New System.Drawing.Point(112, 23)
        Me.cboGebouwfunctie.Name = "cboGebouwfunctie"
        Me.cboGebouwfunctie.Size = New System.Drawing.Size(120, 22)
        Me.cboGebouwfunctie.TabIndex = 15
        '
        'lblNaam
        '
        Me.lblNaam.Location = New System.Drawing.Point(149, 4)
        Me.lblNaam.Name = "lblNaam"
        Me.lblNaam.Size = New System.Drawing.Size(88, 20)
        Me.lblNaam.Text = "(optioneel)"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(105, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 21)
        Me.Label8.Text = "(verplicht)"
        '
        'lblInspectionID
        '
        Me.lblInspectionID.Location = New System.Drawing.Point(66, 4)
        Me.lblInspectionID.Name = "lblInspectionID"
        Me.lblInspectionID.Size = New System.Drawing.Size(62, 20)
        Me.lblInspectionID.Text = "Naam"
        '
        'txtAantalRuimtes
        '
        Me.txtAantalRuimtes.Location = New System.Drawing.Point(122, 126)
        Me.txtAantalRuimtes.MaxLength = 3
        Me.txtAantalRuimtes.Name = "txtAantalRuimtes"
        Me.txtAantalRuimtes.Size = New System.Drawing.Size(44, 21)
        Me.txtAantalRuimtes.TabIndex = 31
        '
        'txtAantalBouwlagen
        '
        Me.txtAantalBouwlagen.Location = New System.Drawing.Point(122, 106)
        Me.txtAantalBouwlagen.MaxLength = 2
        Me.txtAantalBouwlagen.Name = "txtAantalBouwlagen"
        Me.txtAantalBouwlagen.Size = New System.Drawing.Size(44, 21)
        Me.txtAantalBouwlagen.TabIndex = 28
        '
        'txtVerbouwingsjaar
        '
        Me.txtVerbouwingsjaar.Location = New System.Drawing.Point(122, 86)
        Me.txtVerbouwingsjaar.MaxLength = 4
        Me.txtVerbouwingsjaar.Name = "txtVerbouwingsjaar"
        Me.txtVerbouwingsjaar.Size = New System.Drawing.Size(44, 21)
        Me.txtVerbouwingsjaar.TabIndex = 47
        '
        'txtBouwjaar
        '
        Me.txtBouwjaar.Location = New System.Drawing.Point(122, 66)
        Me.txtBouwjaar.MaxLength = 4
        Me.txtBouwjaar.Name = "txtBouwjaar"
        Me.txtBouwjaar.Size = New System.Drawing.Size(44, 21)
        Me.txtBouwjaar.TabIndex = 46
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 20)
        Me.Label7.Text = "Aantal ruimtes"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 20)
        Me.Label6.Text = "Aantal bouwlagen"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 20)
        Me.Label4.Text = "Bouwjaar"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 20)
        Me.Label3.Text = "In gebruik"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 20)
        Me.Label2.Text = "Gebouwfunctie"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(134, 20)
        Me.Label5.Text = "Verbouwingsjaar"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(192, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 20)
        Me.Label15.Text = "Nee"
        '
        'chkInGebruikNee
        '
        Me.chkInGebruikNee.Location = New System.Drawing.Point(171, 45)
        Me.chkInGebruikNee.Name = "chkInGebruikNee"
        Me.chkInGebruikNee.Size = New System.Drawing.Size(25, 20)
        Me.chkInGebruikNee.TabIndex = 45
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(140, 47)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 20)
        Me.Label17.Text = "Ja"
        '
        'chkInGebruikJa
        '
        Me.chkInGebruikJa.Location = New System.Drawing.Point(119, 45)
        Me.chkInGebruikJa.Name = "chkInGebruikJa"
        Me.chkInGebruikJa.Size = New System.Drawing.Size(28, 20)
        Me.chkInGebruikJa.TabIndex = 44
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 21)
        Me.Label13.Text = "ID"
        '
        'txtGebouwFunctie
        '
        Me.txtGebouwFunctie.Location = New System.Drawing.Point(112, 23)
        Me.txtGebouwFunctie.MaxLength = 100
        Me.txtGebouwFunctie.Name = "txtGebouwFunctie"
        Me.txtGebouwFunctie.Size = New System.Drawing.Size(120, 21)
        Me.txtGebouwFunctie.TabIndex = 58
        Me.txtGebouwFunctie.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 147)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 20)
        Me.Label1.Text = "Ingevoerde ruimtes"
        '
        'lblIngevoerdeRuimtes
        '
        Me.lblIngevoerdeRuimtes.Location = New System.Drawing.Point(124, 148)
        Me.lblIngevoerdeRuimtes.Name = "lblIngevoerdeRuimtes"
        Me.lblIngevoerdeRuimtes.Size = New System.Drawing.Size(41, 20)
        Me.lblIngevoerdeRuimtes.Text = "-1"
        '
        'frmA11
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlAchtergrond)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmA11"
        Me.Text = "Asbestinventarisatie"
        Me.pnlAchtergrond.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents txtAantalRuimtes As System.Windows.Forms.TextBox
    Friend WithEvents txtAantalBouwlagen As System.Windows.Forms.TextBox
    Friend WithEvents txtVerbouwingsjaar As System.Windows.Forms.TextBox
    Friend WithEvents txtBouwjaar As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboGebouwfunctie As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGebouwFunctie As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkInGebruikNee As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkInGebruikJa As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblNaam As System.Windows.Forms.Label
    Friend WithEvents lblInspectionID As System.Windows.Forms.Label
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBestandOpslaan As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblIngevoerdeRuimtes As System.Windows.Forms.Label

End Class
End Namespace

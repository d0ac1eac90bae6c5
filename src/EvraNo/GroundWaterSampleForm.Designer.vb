Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class GroundWaterSampleForm
    Inherits System.Windows.Forms.Form

    'Het formulier vervangt de methode Dispose om de lijst met onderdelen op te schonen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Vereist voor de Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OPMERKING: de volgende procedure is vereist voor de Windows Form Designer
    'Kan worden gewijzigd met behulp van de Windows Form Designer.  
    'Wijzig deze niet met behulp van de code-editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.cmdVerplaatsBarcodeNaarLab = New System.Windows.Forms.MenuItem()
        Me.cmdVerplaatsBarcodeNaarBewaren = New System.Windows.Forms.MenuItem()
        Me.cmdVerwijderGeselecteerdeBarcode = New System.Windows.Forms.MenuItem()
        Me.cmdZetGebruikControleGetalAanUit = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.cmdBestandOpslaan = New System.Windows.Forms.MenuItem()
        Me.pnlAchtergrond = New System.Windows.Forms.Panel()
        Me.lblGwmRef = New System.Windows.Forms.Label()
        Me.lblIDDatumTijd = New System.Windows.Forms.Label()
        Me.txtLab = New System.Windows.Forms.TextBox()
        Me.cboLab = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lboBCBewaren = New System.Windows.Forms.ListBox()
        Me.cmdBewaren = New System.Windows.Forms.Button()
        Me.cmdNaarLab = New System.Windows.Forms.Button()
        Me.lboBCLab = New System.Windows.Forms.ListBox()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tmrBarcodeScanCompleted = New System.Windows.Forms.Timer()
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
        Me.MenuItem1.Text = "Monsternamemodus"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.Text = "Barcodes"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.cmdVerplaatsBarcodeNaarLab)
        Me.MenuItem3.MenuItems.Add(Me.cmdVerplaatsBarcodeNaarBewaren)
        Me.MenuItem3.MenuItems.Add(Me.cmdVerwijderGeselecteerdeBarcode)
        Me.MenuItem3.MenuItems.Add(Me.cmdZetGebruikControleGetalAanUit)
        Me.MenuItem3.Text = "Beheer"
        '
        'cmdVerplaatsBarcodeNaarLab
        '
        Me.cmdVerplaatsBarcodeNaarLab.Text = "Verplaats barcode naar laboratorium"
        '
        'cmdVerplaatsBarcodeNaarBewaren
        '
        Me.cmdVerplaatsBarcodeNaarBewaren.Text = "Verplaats barcode naar bewaren"
        '
        'cmdVerwijderGeselecteerdeBarcode
        '
        Me.cmdVerwijderGeselecteerdeBarcode.Text = "Verwijder geselecteerde barcode"
        '
        'cmdZetGebruikControleGetalAanUit
        '
        Me.cmdZetGebruikControleGetalAanUit.Text = "Controle getal aan/uit"
        '
        'MenuItem4
        '
        Me.MenuItem4.MenuItems.Add(Me.cmdBestandOpslaan)
        Me.MenuItem4.Text = "Barcodematrix"
        '
        'cmdBestandOpslaan
        '
        Me.cmdBestandOpslaan.Text = "Bestand opslaan"
        '
        'pnlAchtergrond
        '
        Me.pnlAchtergrond.Controls.Add(Me.lblGwmRef)
        Me.pnlAchtergrond.Controls.Add(Me.lblIDDatumTijd)
        Me.pnlAchtergrond.Controls.Add(Me.txtLab)
        Me.pnlAchtergrond.Controls.Add(Me.cboLab)
        Me.pnlAchtergrond.Controls.Add(Me.Label2)
        Me.pnlAchtergrond.Controls.Add(Me.lboBCBewaren)
        Me.pnlAchtergrond.Controls.Add(Me.cmdBewaren)
        Me.pnlAchtergrond.Controls.Add(Me.cmdNaarLab)
        Me.pnlAchtergrond.Controls.Add(Me.lboBCLab)
        Me.pnlAchtergrond.Controls.Add(Me.txtBarcode)
        Me.pnlAchtergrond.Controls.Add(Me.Label29)
        Me.pnlAchtergrond.Location = New System.Drawing.Point(0, 0)
        Me.pnlAchtergrond.Name = "pnlAchtergrond"
        Me.pnlAchtergrond.Size = New System.Drawing.Size(240, 268)
        '
        'lblGwmRef
        '
        Me.lblGwmRef.Location = New System.Drawing.Point(3, 3)
        Me.lblGwmRef.Name = "lblGwmRef"
        Me.lblGwmRef.Size = New System.Drawing.Size(235, 18)
        Me.lblGwmRef.Text = "Label1"
        '
        'lblIDDatumTijd
        '
        Me.lblIDDatumTijd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblIDDatumTijd.Location = New System.Drawing.Point(86, 253)
        Me.lblIDDatumTijd.Name = "lblIDDatumTijd"
        Me.lblIDDatumTijd.Size = New System.Drawing.Size(148, 15)
        Me.lblIDDatumTijd.Text = "Label1"
        Me.lblIDDatumTijd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtLab
        '
        Me.txtLab.Location = New System.Drawing.Point(40, 191)
        Me.txtLab.MaxLength = 100
        Me.txtLab.Name = "txtLab"
        Me.txtLab.Size = New System.Drawing.Size(180, 21)
        Me.txtLab.TabIndex = 1000
        '
        'cboLab
        '
        Me.cboLab.Location = New System.Drawing.Point(40, 191)
        Me.cboLab.Name = "cboLab"
        Me.cboLab.Size = New System.Drawing.Size(180, 22)
        Me.cboLab.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 21)
        Me.Label2.Text = "Lab:"
        '
        'lboBCBewaren
        '
        Me.lboBCBewaren.Location = New System.Drawing.Point(125, 113)
        Me.lboBCBewaren.Name = "lboBCBewaren"
        Me.lboBCBewaren.Size = New System.Drawing.Size(109, 72)
        Me.lboBCBewaren.TabIndex = 5
        '
        'cmdBewaren
        '
        Me.cmdBewaren.Location = New System.Drawing.Point(125, 85)
        Me.cmdBewaren.Name = "cmdBewaren"
        Me.cmdBewaren.Size = New System.Drawing.Size(109, 20)
        Me.cmdBewaren.TabIndex = 3
        Me.cmdBewaren.Text = "<- Bewaren"
        '
        'cmdNaarLab
        '
        Me.cmdNaarLab.Location = New System.Drawing.Point(5, 85)
        Me.cmdNaarLab.Name = "cmdNaarLab"
        Me.cmdNaarLab.Size = New System.Drawing.Size(109, 20)
        Me.cmdNaarLab.TabIndex = 2
        Me.cmdNaarLab.Text = "Naar lab. ->"
        '
        'lboBCLab
        '
        Me.lboBCLab.Location = New System.Drawing.Point(5, 113)
        Me.lboBCLab.Name = "lboBCLab"
        Me.lboBCLab.Size = New System.Drawing.Size(109, 72)
        Me.lboBCLab.TabIndex = 4
        '
        'txtBarcode
        '
        Me.txtBarcode.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.txtBarcode.Location = New System.Drawing.Point(5, 49)
        Me.txtBarcode.MaxLength = 100
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(229, 28)
        Me.txtBarcode.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(3, 33)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(152, 21)
        Me.Label29.Text = "Barcodes voor ID:"
        '
        'GroundWaterSampleForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlAchtergrond)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "GroundWaterSampleForm"
        Me.Text = "Maak monsternamen: Monstername"
        Me.pnlAchtergrond.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents txtLab As System.Windows.Forms.TextBox
    Friend WithEvents cboLab As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lboBCBewaren As System.Windows.Forms.ListBox
    Friend WithEvents cmdBewaren As System.Windows.Forms.Button
    Friend WithEvents cmdNaarLab As System.Windows.Forms.Button
    Friend WithEvents lboBCLab As System.Windows.Forms.ListBox
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerwijderGeselecteerdeBarcode As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBestandOpslaan As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerplaatsBarcodeNaarLab As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerplaatsBarcodeNaarBewaren As System.Windows.Forms.MenuItem
    Friend WithEvents cmdZetGebruikControleGetalAanUit As System.Windows.Forms.MenuItem
    Friend WithEvents tmrBarcodeScanCompleted As System.Windows.Forms.Timer
    Friend WithEvents lblGwmRef As System.Windows.Forms.Label
    Friend WithEvents lblIDDatumTijd As System.Windows.Forms.Label
End Class
End Namespace

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestTrenchForm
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
        Me.PnlBackground = New System.Windows.Forms.Panel
        Me.TxtDryMaterial = New System.Windows.Forms.TextBox
        Me.CboPrecipitation = New System.Windows.Forms.ComboBox
        Me.TxtTrenchWidth = New System.Windows.Forms.TextBox
        Me.TxtMassAsbestosDec = New System.Windows.Forms.TextBox
        Me.LblMassAsbestosUnit = New System.Windows.Forms.Label
        Me.TxtMassSievedDec = New System.Windows.Forms.TextBox
        Me.BtnCoarseFraction = New System.Windows.Forms.Button
        Me.BtnFineFraction = New System.Windows.Forms.Button
        Me.BtnCollectSample = New System.Windows.Forms.Button
        Me.LblSampleCaption = New System.Windows.Forms.Label
        Me.TxtFractionOnSieveDec = New System.Windows.Forms.TextBox
        Me.TxtFractionOnSieve = New System.Windows.Forms.TextBox
        Me.LblDryMaterialCaption = New System.Windows.Forms.Label
        Me.TxtDensityDec = New System.Windows.Forms.TextBox
        Me.TxtDensity = New System.Windows.Forms.TextBox
        Me.LblDensityCaption = New System.Windows.Forms.Label
        Me.LblDensityUnit = New System.Windows.Forms.Label
        Me.LblMassUnit = New System.Windows.Forms.Label
        Me.LblSieveFraction = New System.Windows.Forms.Label
        Me.LblDensityHeader = New System.Windows.Forms.Label
        Me.TxtTrenchLength = New System.Windows.Forms.TextBox
        Me.TxtSieve = New System.Windows.Forms.TextBox
        Me.TxtMassSieved = New System.Windows.Forms.TextBox
        Me.TxtMassAsbestos = New System.Windows.Forms.TextBox
        Me.CboWindForce = New System.Windows.Forms.ComboBox
        Me.CboVisibility = New System.Windows.Forms.ComboBox
        Me.LblTrenchLength = New System.Windows.Forms.Label
        Me.CboWindDirection = New System.Windows.Forms.ComboBox
        Me.LblWindCaption = New System.Windows.Forms.Label
        Me.LblVisibilityCaption = New System.Windows.Forms.Label
        Me.LblPrecipitationCaption = New System.Windows.Forms.Label
        Me.LblTrenchWidthCaption = New System.Windows.Forms.Label
        Me.LblTrenchLengthCaption = New System.Windows.Forms.Label
        Me.LblSieveCaption = New System.Windows.Forms.Label
        Me.LblMassSieveCaption = New System.Windows.Forms.Label
        Me.LblMassAsbestosCaption = New System.Windows.Forms.Label
        Me.LblFractionCaption = New System.Windows.Forms.Label
        Me.LblDepthRange = New System.Windows.Forms.Label
        Me.LblSampleTitle = New System.Windows.Forms.Label
        Me.LblLevelNumber = New System.Windows.Forms.Label
        Me.LblTrenchIdCaption = New System.Windows.Forms.Label
        Me.LblBoringNumber = New System.Windows.Forms.Label
        Me.LblTrenchCaption = New System.Windows.Forms.Label
        Me.LblPrecipCaption = New System.Windows.Forms.Label
        Me.LblDryMaterialUnit = New System.Windows.Forms.Label
        Me.LblSieveUnit = New System.Windows.Forms.Label
        Me.LblSieveDecCaption = New System.Windows.Forms.Label
        Me.LblSieveHeader = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.MnuExit = New System.Windows.Forms.MenuItem
        Me.MnuFile = New System.Windows.Forms.MenuItem
        Me.MnuFileItem = New System.Windows.Forms.MenuItem
        Me.MnuSave = New System.Windows.Forms.MenuItem
        Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.PnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlBackground
        '
        Me.PnlBackground.AutoScroll = True
        Me.PnlBackground.Controls.Add(Me.TxtDryMaterial)
        Me.PnlBackground.Controls.Add(Me.CboPrecipitation)
        Me.PnlBackground.Controls.Add(Me.TxtTrenchWidth)
        Me.PnlBackground.Controls.Add(Me.TxtMassAsbestosDec)
        Me.PnlBackground.Controls.Add(Me.LblMassAsbestosUnit)
        Me.PnlBackground.Controls.Add(Me.TxtMassSievedDec)
        Me.PnlBackground.Controls.Add(Me.BtnCoarseFraction)
        Me.PnlBackground.Controls.Add(Me.BtnFineFraction)
        Me.PnlBackground.Controls.Add(Me.BtnCollectSample)
        Me.PnlBackground.Controls.Add(Me.LblSampleCaption)
        Me.PnlBackground.Controls.Add(Me.TxtFractionOnSieveDec)
        Me.PnlBackground.Controls.Add(Me.TxtFractionOnSieve)
        Me.PnlBackground.Controls.Add(Me.LblDryMaterialCaption)
        Me.PnlBackground.Controls.Add(Me.TxtDensityDec)
        Me.PnlBackground.Controls.Add(Me.TxtDensity)
        Me.PnlBackground.Controls.Add(Me.LblDensityCaption)
        Me.PnlBackground.Controls.Add(Me.LblDensityUnit)
        Me.PnlBackground.Controls.Add(Me.LblMassUnit)
        Me.PnlBackground.Controls.Add(Me.LblSieveFraction)
        Me.PnlBackground.Controls.Add(Me.LblDensityHeader)
        Me.PnlBackground.Controls.Add(Me.TxtTrenchLength)
        Me.PnlBackground.Controls.Add(Me.TxtSieve)
        Me.PnlBackground.Controls.Add(Me.TxtMassSieved)
        Me.PnlBackground.Controls.Add(Me.TxtMassAsbestos)
        Me.PnlBackground.Controls.Add(Me.CboWindForce)
        Me.PnlBackground.Controls.Add(Me.CboVisibility)
        Me.PnlBackground.Controls.Add(Me.LblTrenchLength)
        Me.PnlBackground.Controls.Add(Me.CboWindDirection)
        Me.PnlBackground.Controls.Add(Me.LblWindCaption)
        Me.PnlBackground.Controls.Add(Me.LblVisibilityCaption)
        Me.PnlBackground.Controls.Add(Me.LblPrecipitationCaption)
        Me.PnlBackground.Controls.Add(Me.LblTrenchWidthCaption)
        Me.PnlBackground.Controls.Add(Me.LblTrenchLengthCaption)
        Me.PnlBackground.Controls.Add(Me.LblSieveCaption)
        Me.PnlBackground.Controls.Add(Me.LblMassSieveCaption)
        Me.PnlBackground.Controls.Add(Me.LblMassAsbestosCaption)
        Me.PnlBackground.Controls.Add(Me.LblFractionCaption)
        Me.PnlBackground.Controls.Add(Me.LblDepthRange)
        Me.PnlBackground.Controls.Add(Me.LblSampleTitle)
        Me.PnlBackground.Controls.Add(Me.LblLevelNumber)
        Me.PnlBackground.Controls.Add(Me.LblTrenchIdCaption)
        Me.PnlBackground.Controls.Add(Me.LblBoringNumber)
        Me.PnlBackground.Controls.Add(Me.LblTrenchCaption)
        Me.PnlBackground.Controls.Add(Me.LblPrecipCaption)
        Me.PnlBackground.Controls.Add(Me.LblDryMaterialUnit)
        Me.PnlBackground.Controls.Add(Me.LblSieveUnit)
        Me.PnlBackground.Controls.Add(Me.LblSieveDecCaption)
        Me.PnlBackground.Controls.Add(Me.LblSieveHeader)
        Me.PnlBackground.Location = New System.Drawing.Point(0, 0)
        Me.PnlBackground.Name = "PnlBackground"
        Me.PnlBackground.Size = New System.Drawing.Size(240, 268)
        '
        'TxtDryMaterial
        '
        Me.TxtDryMaterial.Location = New System.Drawing.Point(139, 177)
        Me.TxtDryMaterial.MaxLength = 3
        Me.TxtDryMaterial.Multiline = True
        Me.TxtDryMaterial.Name = "TxtDryMaterial"
        Me.TxtDryMaterial.Size = New System.Drawing.Size(36, 21)
        Me.TxtDryMaterial.TabIndex = 16
        Me.TxtDryMaterial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboPrecipitation
        '
        Me.CboPrecipitation.Location = New System.Drawing.Point(97, 39)
        Me.CboPrecipitation.Name = "CboPrecipitation"
        Me.CboPrecipitation.Size = New System.Drawing.Size(100, 22)
        Me.CboPrecipitation.TabIndex = 4
        '
        'TxtTrenchWidth
        '
        Me.TxtTrenchWidth.Location = New System.Drawing.Point(161, 58)
        Me.TxtTrenchWidth.MaxLength = 3
        Me.TxtTrenchWidth.Multiline = True
        Me.TxtTrenchWidth.Name = "TxtTrenchWidth"
        Me.TxtTrenchWidth.Size = New System.Drawing.Size(36, 21)
        Me.TxtTrenchWidth.TabIndex = 6
        Me.TxtTrenchWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtMassAsbestosDec
        '
        Me.TxtMassAsbestosDec.Location = New System.Drawing.Point(181, 158)
        Me.TxtMassAsbestosDec.MaxLength = 3
        Me.TxtMassAsbestosDec.Multiline = True
        Me.TxtMassAsbestosDec.Name = "TxtMassAsbestosDec"
        Me.TxtMassAsbestosDec.Size = New System.Drawing.Size(28, 21)
        Me.TxtMassAsbestosDec.TabIndex = 15
        '
        'LblMassAsbestosUnit
        '
        Me.LblMassAsbestosUnit.Location = New System.Drawing.Point(176, 160)
        Me.LblMassAsbestosUnit.Name = "LblMassAsbestosUnit"
        Me.LblMassAsbestosUnit.Size = New System.Drawing.Size(10, 20)
        Me.LblMassAsbestosUnit.Text = "/"
        '
        'TxtMassSievedDec
        '
        Me.TxtMassSievedDec.Location = New System.Drawing.Point(181, 138)
        Me.TxtMassSievedDec.MaxLength = 2
        Me.TxtMassSievedDec.Multiline = True
        Me.TxtMassSievedDec.Name = "TxtMassSievedDec"
        Me.TxtMassSievedDec.Size = New System.Drawing.Size(24, 21)
        Me.TxtMassSievedDec.TabIndex = 13
        '
        'BtnCoarseFraction
        '
        Me.BtnCoarseFraction.Location = New System.Drawing.Point(78, 246)
        Me.BtnCoarseFraction.Name = "BtnCoarseFraction"
        Me.BtnCoarseFraction.Size = New System.Drawing.Size(159, 20)
        Me.BtnCoarseFraction.TabIndex = 19
        Me.BtnCoarseFraction.Text = "Grove fractie"
        '
        'BtnFineFraction
        '
        Me.BtnFineFraction.Location = New System.Drawing.Point(78, 223)
        Me.BtnFineFraction.Name = "BtnFineFraction"
        Me.BtnFineFraction.Size = New System.Drawing.Size(159, 20)
        Me.BtnFineFraction.TabIndex = 18
        Me.BtnFineFraction.Text = "Fijne fractie"
        '
        'BtnCollectSample
        '
        Me.BtnCollectSample.Location = New System.Drawing.Point(78, 200)
        Me.BtnCollectSample.Name = "BtnCollectSample"
        Me.BtnCollectSample.Size = New System.Drawing.Size(159, 20)
        Me.BtnCollectSample.TabIndex = 17
        Me.BtnCollectSample.Text = "Verzamelmonster"
        '
        'LblSampleCaption
        '
        Me.LblSampleCaption.Location = New System.Drawing.Point(4, 202)
        Me.LblSampleCaption.Name = "LblSampleCaption"
        Me.LblSampleCaption.Size = New System.Drawing.Size(71, 20)
        Me.LblSampleCaption.Text = "Massa asbest"
        '
        'TxtFractionOnSieveDec
        '
        Me.TxtFractionOnSieveDec.Location = New System.Drawing.Point(181, 118)
        Me.TxtFractionOnSieveDec.MaxLength = 2
        Me.TxtFractionOnSieveDec.Multiline = True
        Me.TxtFractionOnSieveDec.Name = "TxtFractionOnSieveDec"
        Me.TxtFractionOnSieveDec.Size = New System.Drawing.Size(24, 21)
        Me.TxtFractionOnSieveDec.TabIndex = 11
        '
        'TxtFractionOnSieve
        '
        Me.TxtFractionOnSieve.Location = New System.Drawing.Point(139, 118)
        Me.TxtFractionOnSieve.MaxLength = 2
        Me.TxtFractionOnSieve.Multiline = True
        Me.TxtFractionOnSieve.Name = "TxtFractionOnSieve"
        Me.TxtFractionOnSieve.Size = New System.Drawing.Size(36, 21)
        Me.TxtFractionOnSieve.TabIndex = 10
        Me.TxtFractionOnSieve.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblDryMaterialCaption
        '
        Me.LblDryMaterialCaption.Location = New System.Drawing.Point(176, 120)
        Me.LblDryMaterialCaption.Name = "LblDryMaterialCaption"
        Me.LblDryMaterialCaption.Size = New System.Drawing.Size(10, 20)
        Me.LblDryMaterialCaption.Text = "/"
        '
        'TxtDensityDec
        '
        Me.TxtDensityDec.Location = New System.Drawing.Point(181, 98)
        Me.TxtDensityDec.MaxLength = 2
        Me.TxtDensityDec.Multiline = True
        Me.TxtDensityDec.Name = "TxtDensityDec"
        Me.TxtDensityDec.Size = New System.Drawing.Size(24, 21)
        Me.TxtDensityDec.TabIndex = 9
        '
        'TxtDensity
        '
        Me.TxtDensity.Location = New System.Drawing.Point(139, 98)
        Me.TxtDensity.MaxLength = 2
        Me.TxtDensity.Multiline = True
        Me.TxtDensity.Name = "TxtDensity"
        Me.TxtDensity.Size = New System.Drawing.Size(36, 21)
        Me.TxtDensity.TabIndex = 8
        Me.TxtDensity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblDensityCaption
        '
        Me.LblDensityCaption.Location = New System.Drawing.Point(176, 100)
        Me.LblDensityCaption.Name = "LblDensityCaption"
        Me.LblDensityCaption.Size = New System.Drawing.Size(10, 20)
        Me.LblDensityCaption.Text = "/"
        '
        'LblDensityUnit
        '
        Me.LblDensityUnit.Location = New System.Drawing.Point(207, 119)
        Me.LblDensityUnit.Name = "LblDensityUnit"
        Me.LblDensityUnit.Size = New System.Drawing.Size(21, 21)
        Me.LblDensityUnit.Text = ""
        '
        'LblMassUnit
        '
        Me.LblMassUnit.Location = New System.Drawing.Point(207, 99)
        Me.LblMassUnit.Name = "LblMassUnit"
        Me.LblMassUnit.Size = New System.Drawing.Size(26, 20)
        Me.LblMassUnit.Text = ""
        '
        'LblSieveFraction
        '
        Me.LblSieveFraction.Location = New System.Drawing.Point(178, 79)
        Me.LblSieveFraction.Name = "LblSieveFraction"
        Me.LblSieveFraction.Size = New System.Drawing.Size(40, 21)
        Me.LblSieveFraction.Text = "mg"
        '
        'LblDensityHeader
        '
        Me.LblDensityHeader.Location = New System.Drawing.Point(200, 59)
        Me.LblDensityHeader.Name = "LblDensityHeader"
        Me.LblDensityHeader.Size = New System.Drawing.Size(28, 21)
        Me.LblDensityHeader.Text = "/m3"
        '
        'TxtTrenchLength
        '
        Me.TxtTrenchLength.Location = New System.Drawing.Point(97, 58)
        Me.TxtTrenchLength.MaxLength = 3
        Me.TxtTrenchLength.Multiline = True
        Me.TxtTrenchLength.Name = "TxtTrenchLength"
        Me.TxtTrenchLength.Size = New System.Drawing.Size(36, 21)
        Me.TxtTrenchLength.TabIndex = 5
        Me.TxtTrenchLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSieve
        '
        Me.TxtSieve.Location = New System.Drawing.Point(139, 78)
        Me.TxtSieve.MaxLength = 3
        Me.TxtSieve.Multiline = True
        Me.TxtSieve.Name = "TxtSieve"
        Me.TxtSieve.Size = New System.Drawing.Size(36, 21)
        Me.TxtSieve.TabIndex = 7
        Me.TxtSieve.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtMassSieved
        '
        Me.TxtMassSieved.Location = New System.Drawing.Point(139, 138)
        Me.TxtMassSieved.MaxLength = 3
        Me.TxtMassSieved.Multiline = True
        Me.TxtMassSieved.Name = "TxtMassSieved"
        Me.TxtMassSieved.Size = New System.Drawing.Size(36, 21)
        Me.TxtMassSieved.TabIndex = 12
        Me.TxtMassSieved.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtMassAsbestos
        '
        Me.TxtMassAsbestos.Location = New System.Drawing.Point(139, 158)
        Me.TxtMassAsbestos.MaxLength = 3
        Me.TxtMassAsbestos.Multiline = True
        Me.TxtMassAsbestos.Name = "TxtMassAsbestos"
        Me.TxtMassAsbestos.Size = New System.Drawing.Size(36, 21)
        Me.TxtMassAsbestos.TabIndex = 14
        Me.TxtMassAsbestos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboWindForce
        '
        Me.CboWindForce.Location = New System.Drawing.Point(107, 20)
        Me.CboWindForce.Name = "CboWindForce"
        Me.CboWindForce.Size = New System.Drawing.Size(38, 22)
        Me.CboWindForce.TabIndex = 2
        '
        'CboVisibility
        '
        Me.CboVisibility.Location = New System.Drawing.Point(179, 20)
        Me.CboVisibility.Name = "CboVisibility"
        Me.CboVisibility.Size = New System.Drawing.Size(59, 22)
        Me.CboVisibility.TabIndex = 3
        '
        'LblTrenchLength
        '
        Me.LblTrenchLength.Location = New System.Drawing.Point(146, 22)
        Me.LblTrenchLength.Name = "LblTrenchLength"
        Me.LblTrenchLength.Size = New System.Drawing.Size(38, 21)
        Me.LblTrenchLength.Text = ""
        '
        'CboWindDirection
        '
        Me.CboWindDirection.Location = New System.Drawing.Point(65, 20)
        Me.CboWindDirection.Name = "CboWindDirection"
        Me.CboWindDirection.Size = New System.Drawing.Size(43, 22)
        Me.CboWindDirection.TabIndex = 1
        '
        'LblWindCaption
        '
        Me.LblWindCaption.Location = New System.Drawing.Point(3, 159)
        Me.LblWindCaption.Name = "LblWindCaption"
        Me.LblWindCaption.Size = New System.Drawing.Size(141, 21)
        Me.LblWindCaption.Text = ""
        '
        'LblVisibilityCaption
        '
        Me.LblVisibilityCaption.Location = New System.Drawing.Point(3, 119)
        Me.LblVisibilityCaption.Name = "LblVisibilityCaption"
        Me.LblVisibilityCaption.Size = New System.Drawing.Size(105, 21)
        Me.LblVisibilityCaption.Text = ""
        '
        'LblPrecipitationCaption
        '
        Me.LblPrecipitationCaption.Location = New System.Drawing.Point(3, 139)
        Me.LblPrecipitationCaption.Name = "LblPrecipitationCaption"
        Me.LblPrecipitationCaption.Size = New System.Drawing.Size(105, 21)
        Me.LblPrecipitationCaption.Text = "Gehalte drogen"
        '
        'LblTrenchWidthCaption
        '
        Me.LblTrenchWidthCaption.Location = New System.Drawing.Point(3, 99)
        Me.LblTrenchWidthCaption.Name = "LblTrenchWidthCaption"
        Me.LblTrenchWidthCaption.Size = New System.Drawing.Size(87, 20)
        Me.LblTrenchWidthCaption.Text = "Staalhoeveelh."
        '
        'LblTrenchLengthCaption
        '
        Me.LblTrenchLengthCaption.Location = New System.Drawing.Point(3, 79)
        Me.LblTrenchLengthCaption.Name = "LblTrenchLengthCaption"
        Me.LblTrenchLengthCaption.Size = New System.Drawing.Size(87, 21)
        Me.LblTrenchLengthCaption.Text = "Neerslag"
        '
        'LblSieveCaption
        '
        Me.LblSieveCaption.Location = New System.Drawing.Point(3, 179)
        Me.LblSieveCaption.Name = "LblSieveCaption"
        Me.LblSieveCaption.Size = New System.Drawing.Size(125, 21)
        Me.LblSieveCaption.Text = "Niveau asbest voorwerp"
        '
        'LblMassSieveCaption
        '
        Me.LblMassSieveCaption.Location = New System.Drawing.Point(3, 59)
        Me.LblMassSieveCaption.Name = "LblMassSieveCaption"
        Me.LblMassSieveCaption.Size = New System.Drawing.Size(105, 21)
        Me.LblMassSieveCaption.Text = "Asbest dichtheid"
        '
        'LblMassAsbestosCaption
        '
        Me.LblMassAsbestosCaption.Location = New System.Drawing.Point(4, 22)
        Me.LblMassAsbestosCaption.Name = "LblMassAsbestosCaption"
        Me.LblMassAsbestosCaption.Size = New System.Drawing.Size(63, 21)
        Me.LblMassAsbestosCaption.Text = "Zichtbaar"
        '
        'LblFractionCaption
        '
        Me.LblFractionCaption.Location = New System.Drawing.Point(212, 159)
        Me.LblFractionCaption.Name = "LblFractionCaption"
        Me.LblFractionCaption.Size = New System.Drawing.Size(20, 21)
        Me.LblFractionCaption.Text = ""
        '
        'LblDepthRange
        '
        Me.LblDepthRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblDepthRange.Location = New System.Drawing.Point(168, 2)
        Me.LblDepthRange.Name = "LblDepthRange"
        Me.LblDepthRange.Size = New System.Drawing.Size(70, 21)
        Me.LblDepthRange.Text = "-2,00"
        '
        'LblSampleTitle
        '
        Me.LblSampleTitle.Location = New System.Drawing.Point(124, 2)
        Me.LblSampleTitle.Name = "LblSampleTitle"
        Me.LblSampleTitle.Size = New System.Drawing.Size(48, 21)
        Me.LblSampleTitle.Text = "Diepte"
        '
        'LblLevelNumber
        '
        Me.LblLevelNumber.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblLevelNumber.Location = New System.Drawing.Point(104, 2)
        Me.LblLevelNumber.Name = "LblLevelNumber"
        Me.LblLevelNumber.Size = New System.Drawing.Size(25, 21)
        Me.LblLevelNumber.Text = "111"
        '
        'LblTrenchIdCaption
        '
        Me.LblTrenchIdCaption.Location = New System.Drawing.Point(72, 2)
        Me.LblTrenchIdCaption.Name = "LblTrenchIdCaption"
        Me.LblTrenchIdCaption.Size = New System.Drawing.Size(36, 21)
        Me.LblTrenchIdCaption.Text = "Laag"
        '
        'LblBoringNumber
        '
        Me.LblBoringNumber.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblBoringNumber.Location = New System.Drawing.Point(52, 2)
        Me.LblBoringNumber.Name = "LblBoringNumber"
        Me.LblBoringNumber.Size = New System.Drawing.Size(23, 21)
        Me.LblBoringNumber.Text = "111"
        '
        'LblTrenchCaption
        '
        Me.LblTrenchCaption.Location = New System.Drawing.Point(2, 2)
        Me.LblTrenchCaption.Name = "LblTrenchCaption"
        Me.LblTrenchCaption.Size = New System.Drawing.Size(70, 21)
        Me.LblTrenchCaption.Text = "Boring:"
        '
        'LblPrecipCaption
        '
        Me.LblPrecipCaption.Location = New System.Drawing.Point(3, 40)
        Me.LblPrecipCaption.Name = "LblPrecipCaption"
        Me.LblPrecipCaption.Size = New System.Drawing.Size(87, 21)
        Me.LblPrecipCaption.Text = "Windrichting"
        '
        'LblDryMaterialUnit
        '
        Me.LblDryMaterialUnit.Location = New System.Drawing.Point(177, 180)
        Me.LblDryMaterialUnit.Name = "LblDryMaterialUnit"
        Me.LblDryMaterialUnit.Size = New System.Drawing.Size(40, 21)
        Me.LblDryMaterialUnit.Text = "cm"
        '
        'LblSieveUnit
        '
        Me.LblSieveUnit.Location = New System.Drawing.Point(208, 139)
        Me.LblSieveUnit.Name = "LblSieveUnit"
        Me.LblSieveUnit.Size = New System.Drawing.Size(20, 21)
        Me.LblSieveUnit.Text = "%"
        '
        'LblSieveDecCaption
        '
        Me.LblSieveDecCaption.Location = New System.Drawing.Point(176, 140)
        Me.LblSieveDecCaption.Name = "LblSieveDecCaption"
        Me.LblSieveDecCaption.Size = New System.Drawing.Size(10, 20)
        Me.LblSieveDecCaption.Text = "/"
        '
        'LblSieveHeader
        '
        Me.LblSieveHeader.Location = New System.Drawing.Point(136, 59)
        Me.LblSieveHeader.Name = "LblSieveHeader"
        Me.LblSieveHeader.Size = New System.Drawing.Size(40, 21)
        Me.LblSieveHeader.Text = "kg"
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.Add(Me.MnuExit)
        Me.MainMenu.MenuItems.Add(Me.MnuFile)
        '
        'MnuExit
        '
        Me.MnuExit.Text = "Opnames"
        '
        'MnuFile
        '
        Me.MnuFile.MenuItems.Add(Me.MnuFileItem)
        Me.MnuFile.Text = "Bestand"
        '
        'MnuFileItem
        '
        Me.MnuFileItem.MenuItems.Add(Me.MnuSave)
        Me.MnuFileItem.Text = ""
        '
        'MnuSave
        '
        Me.MnuSave.Text = "Opslaan"
        '
        'TestTrenchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.PnlBackground)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu
        Me.Name = "TestTrenchForm"
        Me.Text = "Veldwerk"
        Me.PnlBackground.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlBackground As System.Windows.Forms.Panel
    Friend WithEvents LblDensityUnit As System.Windows.Forms.Label
    Friend WithEvents LblSieveUnit As System.Windows.Forms.Label
    Friend WithEvents LblMassUnit As System.Windows.Forms.Label
    Friend WithEvents LblSieveFraction As System.Windows.Forms.Label
    Friend WithEvents LblDensityHeader As System.Windows.Forms.Label
    Friend WithEvents LblSieveHeader As System.Windows.Forms.Label
    Friend WithEvents TxtTrenchLength As System.Windows.Forms.TextBox
    Friend WithEvents TxtTrenchWidth As System.Windows.Forms.TextBox
    Friend WithEvents TxtSieve As System.Windows.Forms.TextBox
    Friend WithEvents TxtMassSieved As System.Windows.Forms.TextBox
    Friend WithEvents TxtMassAsbestos As System.Windows.Forms.TextBox
    Friend WithEvents CboWindForce As System.Windows.Forms.ComboBox
    Friend WithEvents CboVisibility As System.Windows.Forms.ComboBox
    Friend WithEvents LblTrenchLength As System.Windows.Forms.Label
    Friend WithEvents CboWindDirection As System.Windows.Forms.ComboBox
    Friend WithEvents LblWindCaption As System.Windows.Forms.Label
    Friend WithEvents LblVisibilityCaption As System.Windows.Forms.Label
    Friend WithEvents LblPrecipitationCaption As System.Windows.Forms.Label
    Friend WithEvents LblTrenchWidthCaption As System.Windows.Forms.Label
    Friend WithEvents LblTrenchLengthCaption As System.Windows.Forms.Label
    Friend WithEvents LblSieveCaption As System.Windows.Forms.Label
    Friend WithEvents LblMassSieveCaption As System.Windows.Forms.Label
    Friend WithEvents LblMassAsbestosCaption As System.Windows.Forms.Label
    Friend WithEvents LblFractionCaption As System.Windows.Forms.Label
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MnuFileItem As System.Windows.Forms.MenuItem
    Friend WithEvents MnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents LblDepthRange As System.Windows.Forms.Label
    Friend WithEvents LblSampleTitle As System.Windows.Forms.Label
    Friend WithEvents LblLevelNumber As System.Windows.Forms.Label
    Friend WithEvents LblTrenchIdCaption As System.Windows.Forms.Label
    Friend WithEvents LblBoringNumber As System.Windows.Forms.Label
    Friend WithEvents LblTrenchCaption As System.Windows.Forms.Label
    Friend WithEvents TxtFractionOnSieveDec As System.Windows.Forms.TextBox
    Friend WithEvents TxtFractionOnSieve As System.Windows.Forms.TextBox
    Friend WithEvents LblDryMaterialCaption As System.Windows.Forms.Label
    Friend WithEvents TxtDensityDec As System.Windows.Forms.TextBox
    Friend WithEvents TxtDensity As System.Windows.Forms.TextBox
    Friend WithEvents LblDensityCaption As System.Windows.Forms.Label
    Friend WithEvents MnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents LblSampleCaption As System.Windows.Forms.Label
    Friend WithEvents LblPrecipCaption As System.Windows.Forms.Label
    Friend WithEvents CboPrecipitation As System.Windows.Forms.ComboBox
    Friend WithEvents BtnCoarseFraction As System.Windows.Forms.Button
    Friend WithEvents BtnFineFraction As System.Windows.Forms.Button
    Friend WithEvents BtnCollectSample As System.Windows.Forms.Button
    Friend WithEvents TxtMassAsbestosDec As System.Windows.Forms.TextBox
    Friend WithEvents LblMassAsbestosUnit As System.Windows.Forms.Label
    Friend WithEvents TxtMassSievedDec As System.Windows.Forms.TextBox
    Friend WithEvents LblSieveDecCaption As System.Windows.Forms.Label
    Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents TxtDryMaterial As System.Windows.Forms.TextBox
    Friend WithEvents LblDryMaterialUnit As System.Windows.Forms.Label
End Class
End Namespace

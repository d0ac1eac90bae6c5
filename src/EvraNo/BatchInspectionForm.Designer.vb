Imports [Shared]

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BatchInspectionForm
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
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.CancelMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem = New System.Windows.Forms.MenuItem
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.Label3Caption = New System.Windows.Forms.Label
        Me.AvgGrabUnitLabel = New System.Windows.Forms.Label
        Me.AvgGrabSizeLabel = New System.Windows.Forms.Label
        Me.MinGrabUnitLabel = New System.Windows.Forms.Label
        Me.MinGrabSizeLabel = New System.Windows.Forms.Label
        Me.Label7Caption = New System.Windows.Forms.Label
        Me.NewSieveButton = New System.Windows.Forms.Button
        Me.Label9Caption = New System.Windows.Forms.Label
        Me.RequiredGrabCountLabel = New System.Windows.Forms.Label
        Me.Label8Caption = New System.Windows.Forms.Label
        Me.TotalSampleUnitLabel = New System.Windows.Forms.Label
        Me.TotalSampleSizeLabel = New System.Windows.Forms.Label
        Me.MinSampleUnitLabel = New System.Windows.Forms.Label
        Me.MinSampleSizeLabel = New System.Windows.Forms.Label
        Me.Label1Caption = New System.Windows.Forms.Label
        Me.NameLabel = New System.Windows.Forms.Label
        Me.Label34Caption = New System.Windows.Forms.Label
        Me.InBucketUnitLabel = New System.Windows.Forms.Label
        Me.InBucketDecBox = New System.Windows.Forms.TextBox
        Me.InBucketBox = New System.Windows.Forms.TextBox
        Me.Label151Caption = New System.Windows.Forms.Label
        Me.Label148Caption = New System.Windows.Forms.Label
        Me.Label150Caption = New System.Windows.Forms.Label
        Me.GrabCountInBucketBox = New System.Windows.Forms.TextBox
        Me.Label147Caption = New System.Windows.Forms.Label
        Me.Label146Caption = New System.Windows.Forms.Label
        Me.BatchIdLabel = New System.Windows.Forms.Label
        Me.Label23Caption = New System.Windows.Forms.Label
        Me.Label2Caption = New System.Windows.Forms.Label
        Me.Label10Caption = New System.Windows.Forms.Label
        Me.LocalSIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.CancelMenuItem)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem)
        '
        'CancelMenuItem
        '
        Me.CancelMenuItem.Text = "Ok"
        '
        'MenuItem
        '
        Me.MenuItem.Text = "Cancel"
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.Label3Caption)
        Me.BackgroundPanel.Controls.Add(Me.AvgGrabUnitLabel)
        Me.BackgroundPanel.Controls.Add(Me.AvgGrabSizeLabel)
        Me.BackgroundPanel.Controls.Add(Me.MinGrabUnitLabel)
        Me.BackgroundPanel.Controls.Add(Me.MinGrabSizeLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label7Caption)
        Me.BackgroundPanel.Controls.Add(Me.NewSieveButton)
        Me.BackgroundPanel.Controls.Add(Me.Label9Caption)
        Me.BackgroundPanel.Controls.Add(Me.RequiredGrabCountLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label8Caption)
        Me.BackgroundPanel.Controls.Add(Me.TotalSampleUnitLabel)
        Me.BackgroundPanel.Controls.Add(Me.TotalSampleSizeLabel)
        Me.BackgroundPanel.Controls.Add(Me.MinSampleUnitLabel)
        Me.BackgroundPanel.Controls.Add(Me.MinSampleSizeLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label1Caption)
        Me.BackgroundPanel.Controls.Add(Me.NameLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label34Caption)
        Me.BackgroundPanel.Controls.Add(Me.InBucketUnitLabel)
        Me.BackgroundPanel.Controls.Add(Me.InBucketDecBox)
        Me.BackgroundPanel.Controls.Add(Me.InBucketBox)
        Me.BackgroundPanel.Controls.Add(Me.Label151Caption)
        Me.BackgroundPanel.Controls.Add(Me.Label148Caption)
        Me.BackgroundPanel.Controls.Add(Me.Label150Caption)
        Me.BackgroundPanel.Controls.Add(Me.GrabCountInBucketBox)
        Me.BackgroundPanel.Controls.Add(Me.Label147Caption)
        Me.BackgroundPanel.Controls.Add(Me.Label146Caption)
        Me.BackgroundPanel.Controls.Add(Me.BatchIdLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label23Caption)
        Me.BackgroundPanel.Controls.Add(Me.Label2Caption)
        Me.BackgroundPanel.Controls.Add(Me.Label10Caption)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "flpAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'Label3Caption
        '
        Me.Label3Caption.Location = New System.Drawing.Point(191, 25)
        Me.Label3Caption.Name = "lblAopDensiteitEenheid"
        Me.Label3Caption.Size = New System.Drawing.Size(45, 20)
        Me.Label3Caption.Text = "kg / m³"
        '
        'AvgGrabUnitLabel
        '
        Me.AvgGrabUnitLabel.Location = New System.Drawing.Point(207, 169)
        Me.AvgGrabUnitLabel.Name = "Label9"
        Me.AvgGrabUnitLabel.Size = New System.Drawing.Size(32, 20)
        Me.AvgGrabUnitLabel.Text = "cm"
        '
        'AvgGrabSizeLabel
        '
        Me.AvgGrabSizeLabel.Location = New System.Drawing.Point(172, 169)
        Me.AvgGrabSizeLabel.Name = "Label8"
        Me.AvgGrabSizeLabel.Size = New System.Drawing.Size(32, 20)
        Me.AvgGrabSizeLabel.Text = "D50"
        Me.AvgGrabSizeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MinGrabUnitLabel
        '
        Me.MinGrabUnitLabel.Location = New System.Drawing.Point(191, 45)
        Me.MinGrabUnitLabel.Name = "lblTotalMassOfSieveSampleEenheid"
        Me.MinGrabUnitLabel.Size = New System.Drawing.Size(36, 20)
        Me.MinGrabUnitLabel.Text = "kg"
        '
        'MinGrabSizeLabel
        '
        Me.MinGrabSizeLabel.Location = New System.Drawing.Point(152, 45)
        Me.MinGrabSizeLabel.Name = "lblTotalMassOfSieveSample"
        Me.MinGrabSizeLabel.Size = New System.Drawing.Size(36, 20)
        Me.MinGrabSizeLabel.Text = "M1"
        Me.MinGrabSizeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7Caption
        '
        Me.Label7Caption.Location = New System.Drawing.Point(2, 45)
        Me.Label7Caption.Name = "lblTotalMassOfSievePan"
        Me.Label7Caption.Size = New System.Drawing.Size(165, 20)
        Me.Label7Caption.Text = "Total mass of sieve pan + sample:"
        '
        'NewSieveButton
        '
        Me.NewSieveButton.Location = New System.Drawing.Point(36, 228)
        Me.NewSieveButton.Name = "btnNieuweTussenweging"
        Me.NewSieveButton.Size = New System.Drawing.Size(165, 20)
        Me.NewSieveButton.TabIndex = 4
        Me.NewSieveButton.Text = "New sieve sample"
        '
        'Label9Caption
        '
        Me.Label9Caption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9Caption.Location = New System.Drawing.Point(2, 151)
        Me.Label9Caption.Name = "Label7"
        Me.Label9Caption.Size = New System.Drawing.Size(230, 20)
        Me.Label9Caption.Text = "Sieve test arguments:"
        '
        'RequiredGrabCountLabel
        '
        Me.RequiredGrabCountLabel.Location = New System.Drawing.Point(152, 25)
        Me.RequiredGrabCountLabel.Name = "lblMaxMonsterVolumeEenheid"
        Me.RequiredGrabCountLabel.Size = New System.Drawing.Size(36, 20)
        Me.RequiredGrabCountLabel.Text = "cm³"
        Me.RequiredGrabCountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8Caption
        '
        Me.Label8Caption.Location = New System.Drawing.Point(2, 25)
        Me.Label8Caption.Name = "lblMaxMonsterVolume"
        Me.Label8Caption.Size = New System.Drawing.Size(165, 20)
        Me.Label8Caption.Text = "Max. monster volume:"
        '
        'TotalSampleUnitLabel
        '
        Me.TotalSampleUnitLabel.Location = New System.Drawing.Point(207, 189)
        Me.TotalSampleUnitLabel.Name = "lblMinimaleGreepGrootteEenheid"
        Me.TotalSampleUnitLabel.Size = New System.Drawing.Size(32, 20)
        Me.TotalSampleUnitLabel.Text = "cm"
        '
        'TotalSampleSizeLabel
        '
        Me.TotalSampleSizeLabel.Location = New System.Drawing.Point(172, 189)
        Me.TotalSampleSizeLabel.Name = "lblMinimaleGreepGrootte"
        Me.TotalSampleSizeLabel.Size = New System.Drawing.Size(32, 20)
        Me.TotalSampleSizeLabel.Text = "K"
        Me.TotalSampleSizeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MinSampleUnitLabel
        '
        Me.MinSampleUnitLabel.Location = New System.Drawing.Point(191, 65)
        Me.MinSampleUnitLabel.Name = "txtAantalGrepenInEmmerDEC"
        Me.MinSampleUnitLabel.Size = New System.Drawing.Size(36, 20)
        Me.MinSampleUnitLabel.Text = "m³"
        '
        'MinSampleSizeLabel
        '
        Me.MinSampleSizeLabel.Location = New System.Drawing.Point(152, 65)
        Me.MinSampleSizeLabel.Name = "lblAantalGrepenInEmmer"
        Me.MinSampleSizeLabel.Size = New System.Drawing.Size(36, 20)
        Me.MinSampleSizeLabel.Text = "V"
        Me.MinSampleSizeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1Caption
        '
        Me.Label1Caption.Location = New System.Drawing.Point(2, 65)
        Me.Label1Caption.Name = "Label150"
        Me.Label1Caption.Size = New System.Drawing.Size(165, 20)
        Me.Label1Caption.Text = "Aantal grepen in emmer:"
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(89, 4)
        Me.NameLabel.Name = StringDecoder.Decode(490695586)
        Me.NameLabel.Size = New System.Drawing.Size(147, 16)
        Me.NameLabel.Text = Global.Resources.CharTable.Decrypt(1261223023)
        '
        'Label34Caption
        '
        Me.Label34Caption.Location = New System.Drawing.Point(48, 4)
        Me.Label34Caption.Name = Global.Resources.StringDecoder2.Decode(1261223441)
        Me.Label34Caption.Size = New System.Drawing.Size(49, 16)
        Me.Label34Caption.Text = StringDecoder.Decode(490694924)
        '
        'InBucketUnitLabel
        '
        Me.InBucketUnitLabel.Location = New System.Drawing.Point(212, 126)
        Me.InBucketUnitLabel.Name = Global.Resources.CharTable.Decrypt(1261223432)
        Me.InBucketUnitLabel.Size = New System.Drawing.Size(25, 20)
        Me.InBucketUnitLabel.Text = StringDecoder3.DecodeString(490695142)
        '
        'InBucketDecBox
        '
        Me.InBucketDecBox.Location = New System.Drawing.Point(193, 124)
        Me.InBucketDecBox.MaxLength = 2
        Me.InBucketDecBox.Multiline = True
        Me.InBucketDecBox.Name = Global.Resources.StringDecoder2.Decode(1261223440)
        Me.InBucketDecBox.Size = New System.Drawing.Size(17, 20)
        Me.InBucketDecBox.TabIndex = 3
        '
        'InBucketBox
        '
        Me.InBucketBox.Location = New System.Drawing.Point(161, 124)
        Me.InBucketBox.MaxLength = 3
        Me.InBucketBox.Multiline = True
        Me.InBucketBox.Name = Global.Resources.StringDecoder3.GetString(1261223428)
        Me.InBucketBox.Size = New System.Drawing.Size(28, 20)
        Me.InBucketBox.TabIndex = 2
        Me.InBucketBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.InBucketBox.WordWrap = False
        '
        'Label151Caption
        '
        Me.Label151Caption.Location = New System.Drawing.Point(188, 126)
        Me.Label151Caption.Name = StringDecoder.Decode(490695639)
        Me.Label151Caption.Size = New System.Drawing.Size(10, 20)
        Me.Label151Caption.Text = StringDecryptor.DecodeString(1261223278)
        '
        'Label148Caption
        '
        Me.Label148Caption.Location = New System.Drawing.Point(2, 125)
        Me.Label148Caption.Name = Global.Resources.StringDecoder3.GetString(1261223431)
        Me.Label148Caption.Size = New System.Drawing.Size(131, 20)
        Me.Label148Caption.Text = StringDecoder.Decode(490695638)
        '
        'Label150Caption
        '
        Me.Label150Caption.Location = New System.Drawing.Point(191, 107)
        Me.Label150Caption.Name = Global.Resources.CharTable.Decrypt(1261223435)
        Me.Label150Caption.Size = New System.Drawing.Size(46, 20)
        Me.Label150Caption.Text = StringDecoder3.DecodeString(490695644)
        '
        'GrabCountInBucketBox
        '
        Me.GrabCountInBucketBox.Location = New System.Drawing.Point(161, 105)
        Me.GrabCountInBucketBox.MaxLength = 3
        Me.GrabCountInBucketBox.Multiline = True
        Me.GrabCountInBucketBox.Name = Global.Resources.StringDecoder2.Decode(1261223443)
        Me.GrabCountInBucketBox.Size = New System.Drawing.Size(28, 20)
        Me.GrabCountInBucketBox.TabIndex = 1
        Me.GrabCountInBucketBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GrabCountInBucketBox.WordWrap = False
        '
        'Label147Caption
        '
        Me.Label147Caption.Location = New System.Drawing.Point(2, 107)
        Me.Label147Caption.Name = StringDecoder3.DecodeString(490695647)
        Me.Label147Caption.Size = New System.Drawing.Size(165, 20)
        Me.Label147Caption.Text = Global.Resources.StringDecoder.GetString(1261223548)
        '
        'Label146Caption
        '
        Me.Label146Caption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label146Caption.Location = New System.Drawing.Point(2, 89)
        Me.Label146Caption.Name = "Label147"
        Me.Label146Caption.Size = New System.Drawing.Size(230, 20)
        Me.Label146Caption.Text = "Sieve test execution:"
        '
        'BatchIdLabel
        '
        Me.BatchIdLabel.Location = New System.Drawing.Point(25, 4)
        Me.BatchIdLabel.Name = "Label146"
        Me.BatchIdLabel.Size = New System.Drawing.Size(25, 16)
        Me.BatchIdLabel.Text = "D50"
        '
        'Label23Caption
        '
        Me.Label23Caption.Location = New System.Drawing.Point(4, 4)
        Me.Label23Caption.Name = "Label1"
        Me.Label23Caption.Size = New System.Drawing.Size(25, 16)
        Me.Label23Caption.Text = "ID:"
        '
        'Label2Caption
        '
        Me.Label2Caption.Location = New System.Drawing.Point(2, 189)
        Me.Label2Caption.Name = "Label10"
        Me.Label2Caption.Size = New System.Drawing.Size(197, 20)
        Me.Label2Caption.Text = "Minimum grab size:"
        '
        'Label10Caption
        '
        Me.Label10Caption.Location = New System.Drawing.Point(2, 169)
        Me.Label10Caption.Name = "Label3"
        Me.Label10Caption.Size = New System.Drawing.Size(165, 20)
        Me.Label10Caption.Text = "Minimum grab size (2 * D50):"
        '
        'BatchInspectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frm551"
        Me.Text = "Performing a LANNEVAN sampling"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CancelMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents Label23Caption As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents Label34Caption As System.Windows.Forms.Label
    Friend WithEvents InBucketUnitLabel As System.Windows.Forms.Label
    Friend WithEvents InBucketDecBox As System.Windows.Forms.TextBox
    Friend WithEvents InBucketBox As System.Windows.Forms.TextBox
    Friend WithEvents Label151Caption As System.Windows.Forms.Label
    Friend WithEvents Label148Caption As System.Windows.Forms.Label
    Friend WithEvents Label150Caption As System.Windows.Forms.Label
    Friend WithEvents GrabCountInBucketBox As System.Windows.Forms.TextBox
    Friend WithEvents Label147Caption As System.Windows.Forms.Label
    Friend WithEvents Label146Caption As System.Windows.Forms.Label
    Friend WithEvents Label2Caption As System.Windows.Forms.Label
    Friend WithEvents Label1Caption As System.Windows.Forms.Label
    Friend WithEvents Label9Caption As System.Windows.Forms.Label
    Friend WithEvents RequiredGrabCountLabel As System.Windows.Forms.Label
    Friend WithEvents Label8Caption As System.Windows.Forms.Label
    Friend WithEvents TotalSampleUnitLabel As System.Windows.Forms.Label
    Friend WithEvents TotalSampleSizeLabel As System.Windows.Forms.Label
    Friend WithEvents MinSampleUnitLabel As System.Windows.Forms.Label
    Friend WithEvents MinSampleSizeLabel As System.Windows.Forms.Label
    Friend WithEvents NewSieveButton As System.Windows.Forms.Button
    Friend WithEvents MinGrabUnitLabel As System.Windows.Forms.Label
    Friend WithEvents MinGrabSizeLabel As System.Windows.Forms.Label
    Friend WithEvents Label7Caption As System.Windows.Forms.Label
    Friend WithEvents AvgGrabUnitLabel As System.Windows.Forms.Label
    Friend WithEvents AvgGrabSizeLabel As System.Windows.Forms.Label
    Friend WithEvents Label10Caption As System.Windows.Forms.Label
    Friend WithEvents LocalSIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents Label3Caption As System.Windows.Forms.Label
End Class
End Namespace

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmS1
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
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.cmdCancel = New System.Windows.Forms.MenuItem()
        Me.cmdHerstel = New System.Windows.Forms.MenuItem()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.lblNaamOndertekenaar = New System.Windows.Forms.Label()
        Me.lblFormFunctie = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTekendatum = New System.Windows.Forms.Label()
        Me.lblFunctie = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblDocumentnaam = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.cmdCancel)
        Me.MainMenu1.MenuItems.Add(Me.cmdHerstel)
        '
        'cmdCancel
        '
        Me.cmdCancel.Text = "Annuleer"
        '
        'cmdHerstel
        '
        Me.cmdHerstel.Text = "Töten"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(3, 48)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(234, 1)
        Me.TextBox1.TabIndex = 23
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(3, 201)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(234, 1)
        Me.TextBox2.TabIndex = 24
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(3, 48)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(1, 154)
        Me.TextBox3.TabIndex = 25
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(236, 48)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(1, 154)
        Me.TextBox4.TabIndex = 26
        '
        'lblNaamOndertekenaar
        '
        Me.lblNaamOndertekenaar.Location = New System.Drawing.Point(51, 206)
        Me.lblNaamOndertekenaar.Name = "lblNaamOndertekenaar"
        Me.lblNaamOndertekenaar.Size = New System.Drawing.Size(147, 20)
        Me.lblNaamOndertekenaar.Text = "Min"
        '
        'lblFormFunctie
        '
        Me.lblFormFunctie.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.lblFormFunctie.Location = New System.Drawing.Point(3, 1)
        Me.lblFormFunctie.Name = "lblFormFunctie"
        Me.lblFormFunctie.Size = New System.Drawing.Size(211, 31)
        Me.lblFormFunctie.Text = "Tekent af"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 20)
        Me.Label2.Text = "Naam"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 20)
        Me.Label3.Text = "Datum"
        '
        'lblTekendatum
        '
        Me.lblTekendatum.Location = New System.Drawing.Point(51, 246)
        Me.lblTekendatum.Name = "lblTekendatum"
        Me.lblTekendatum.Size = New System.Drawing.Size(147, 20)
        Me.lblTekendatum.Text = "Min"
        '
        'lblFunctie
        '
        Me.lblFunctie.Location = New System.Drawing.Point(51, 226)
        Me.lblFunctie.Name = "lblFunctie"
        Me.lblFunctie.Size = New System.Drawing.Size(147, 20)
        Me.lblFunctie.Text = "Min"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 226)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 20)
        Me.Label5.Text = "Functie"
        '
        'lblDocumentnaam
        '
        Me.lblDocumentnaam.Location = New System.Drawing.Point(70, 27)
        Me.lblDocumentnaam.Name = "lblDocumentnaam"
        Me.lblDocumentnaam.Size = New System.Drawing.Size(147, 20)
        Me.lblDocumentnaam.Text = "lblEASendMail"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 20)
        Me.Label6.Text = "Document"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(4, 49)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(232, 152)
        '
        'frmS1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblFunctie)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblTekendatum)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblNaamOndertekenaar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lblDocumentnaam)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblFormFunctie)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmS1"
        Me.Text = "EASendMail"
        Me.ResumeLayout(False)

    End Sub
    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents cmdCancel As System.Windows.Forms.MenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHerstel As System.Windows.Forms.MenuItem
    Friend WithEvents lblNaamOndertekenaar As System.Windows.Forms.Label
    Friend WithEvents lblFormFunctie As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTekendatum As System.Windows.Forms.Label
    Friend WithEvents lblFunctie As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDocumentnaam As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
End Namespace

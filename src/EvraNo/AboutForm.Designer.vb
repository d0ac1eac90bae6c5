Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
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
    Friend WithEvents PnlBackground As System.Windows.Forms.Panel
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents LblCopyright As System.Windows.Forms.Label
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents LblLicenseAgreement As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.PnlBackground = New System.Windows.Forms.Panel
        Me.CmdOK = New System.Windows.Forms.Button
        Me.LblCopyright = New System.Windows.Forms.Label
        Me.LblVersion = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.LblLicenseAgreement = New System.Windows.Forms.Label
        Me.PnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlBackground
        '
        Me.PnlBackground.Controls.Add(Me.CmdOK)
        Me.PnlBackground.Controls.Add(Me.LblCopyright)
        Me.PnlBackground.Controls.Add(Me.LblVersion)
        Me.PnlBackground.Controls.Add(Me.Label12)
        Me.PnlBackground.Controls.Add(Me.PictureBox12)
        Me.PnlBackground.Controls.Add(Me.LblLicenseAgreement)
        Me.PnlBackground.Location = New System.Drawing.Point(0, 0)
        Me.PnlBackground.Name = "PnlBackground"
        Me.PnlBackground.Size = New System.Drawing.Size(240, 291)
        '
        'CmdOK
        '
        Me.CmdOK.Location = New System.Drawing.Point(162, 265)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(75, 23)
        Me.CmdOK.TabIndex = 8
        Me.CmdOK.Text = "OK"
        '
        'LblCopyright
        '
        Me.LblCopyright.Location = New System.Drawing.Point(3, 158)
        Me.LblCopyright.Name = "LblCopyright"
        Me.LblCopyright.Size = New System.Drawing.Size(198, 45)
        Me.LblCopyright.Text = "Copyright"
        '
        'LblVersion
        '
        Me.LblVersion.Location = New System.Drawing.Point(3, 133)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(234, 17)
        Me.LblVersion.Text = "Versie:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 97)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(207, 34)
        Me.Label12.Text = "Specialized Software for GPS Applications"
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(240, 93)
        '
        'LblLicenseAgreement
        '
        Me.LblLicenseAgreement.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular)
        Me.LblLicenseAgreement.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblLicenseAgreement.Location = New System.Drawing.Point(3, 220)
        Me.LblLicenseAgreement.Name = "LblLicenseAgreement"
        Me.LblLicenseAgreement.Size = New System.Drawing.Size(178, 68)
        Me.LblLicenseAgreement.Text = "We streven naar veilige GPS-toepassingen. Ontdek hoe Custom Solutions van veilig " & _
            "GPS-Veldverkeer kunt voorzien."
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.PnlBackground)
        Me.Name = "AboutForm"
        Me.Text = "Info"
        Me.PnlBackground.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

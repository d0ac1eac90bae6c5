Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectInfoForm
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
        Me.BackgroundPanel = New System.Windows.Forms.Panel()
        Me.ProjectNumberLabel = New System.Windows.Forms.Label()
        Me.ProjectIdLabel = New System.Windows.Forms.Label()
        Me.ProjectNumberCaption = New System.Windows.Forms.Label()
        Me.ProjectIdCaption = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.MainMenu = New System.Windows.Forms.MainMenu()
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.AutoScroll = True
        Me.BackgroundPanel.Controls.Add(Me.ProjectNumberLabel)
        Me.BackgroundPanel.Controls.Add(Me.ProjectIdLabel)
        Me.BackgroundPanel.Controls.Add(Me.ProjectNumberCaption)
        Me.BackgroundPanel.Controls.Add(Me.ProjectIdCaption)
        Me.BackgroundPanel.Controls.Add(Me.TitleLabel)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'ProjectNumberLabel
        '
        Me.ProjectNumberLabel.Location = New System.Drawing.Point(102, 35)
        Me.ProjectNumberLabel.Name = "lblProjectnummer"
        Me.ProjectNumberLabel.Size = New System.Drawing.Size(113, 22)
        Me.ProjectNumberLabel.Text = "Label5"
        '
        'ProjectIdLabel
        '
        Me.ProjectIdLabel.Location = New System.Drawing.Point(102, 19)
        Me.ProjectIdLabel.Name = "lblProjectID"
        Me.ProjectIdLabel.Size = New System.Drawing.Size(112, 20)
        Me.ProjectIdLabel.Text = "Label6"
        '
        'ProjectNumberCaption
        '
        Me.ProjectNumberCaption.Location = New System.Drawing.Point(5, 35)
        Me.ProjectNumberCaption.Name = "Label6"
        Me.ProjectNumberCaption.Size = New System.Drawing.Size(97, 22)
        Me.ProjectNumberCaption.Text = "PROJECT ID:"
        '
        'ProjectIdCaption
        '
        Me.ProjectIdCaption.Location = New System.Drawing.Point(5, 19)
        Me.ProjectIdCaption.Name = "Label5"
        Me.ProjectIdCaption.Size = New System.Drawing.Size(97, 22)
        Me.ProjectIdCaption.Text = "PRJN-NUMMER:"
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel.Location = New System.Drawing.Point(5, 3)
        Me.TitleLabel.Name = "Label3"
        Me.TitleLabel.Size = New System.Drawing.Size(210, 20)
        Me.TitleLabel.Text = "MONSTERNAMEN OVERZICHT"
        '
        'ProjectInfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu
        Me.Name = "frm21"
        Me.Text = "FRM21"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents ProjectIdLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectNumberLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectNumberCaption As System.Windows.Forms.Label
    Friend WithEvents ProjectIdCaption As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
End Class
End Namespace

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm0Info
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
        Me.pnlAchtergrond = New System.Windows.Forms.Panel
        Me.txtInfoText = New System.Windows.Forms.TextBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.pnlAchtergrond.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlAchtergrond
        '
        Me.pnlAchtergrond.Controls.Add(Me.txtInfoText)
        Me.pnlAchtergrond.Location = New System.Drawing.Point(0, 0)
        Me.pnlAchtergrond.Name = "pnlAchtergrond"
        Me.pnlAchtergrond.Size = New System.Drawing.Size(240, 268)
        '
        'txtInfoText
        '
        Me.txtInfoText.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtInfoText.Location = New System.Drawing.Point(0, 0)
        Me.txtInfoText.Multiline = True
        Me.txtInfoText.Name = "txtInfoText"
        Me.txtInfoText.ReadOnly = True
        Me.txtInfoText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfoText.Size = New System.Drawing.Size(240, 268)
        Me.txtInfoText.TabIndex = 0
        '
        'frm0Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlAchtergrond)
        Me.Menu = Me.MainMenu1
        Me.Name = "frm0Info"
        Me.Text = "Info "
        Me.pnlAchtergrond.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents txtInfoText As System.Windows.Forms.TextBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
End Class
End Namespace

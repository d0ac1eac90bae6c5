Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDraw
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ContourPointsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ContourLinesMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PointNamesMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents IjkLocationMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CommentLabel As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.ContourPointsMenuItem = New System.Windows.Forms.MenuItem()
        Me.PointNamesMenuItem = New System.Windows.Forms.MenuItem()
        Me.ContourLinesMenuItem = New System.Windows.Forms.MenuItem()
        Me.IjkLocationMenuItem = New System.Windows.Forms.MenuItem()
        Me.CommentLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Terug"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.ContourPointsMenuItem)
        Me.MenuItem2.MenuItems.Add(Me.PointNamesMenuItem)
        Me.MenuItem2.MenuItems.Add(Me.ContourLinesMenuItem)
        Me.MenuItem2.MenuItems.Add(Me.IjkLocationMenuItem)
        Me.MenuItem2.Text = "Opties"
        '
        'ContourPointsMenuItem
        '
        Me.ContourPointsMenuItem.Checked = True
        Me.ContourPointsMenuItem.Text = "Toon Contour-punten"
        '
        'PointNamesMenuItem
        '
        Me.PointNamesMenuItem.Checked = True
        Me.PointNamesMenuItem.Text = "Toon Punt-namen"
        '
        'ContourLinesMenuItem
        '
        Me.ContourLinesMenuItem.Checked = True
        Me.ContourLinesMenuItem.Text = "Toon Contour-lijnen"
        '
        'IjkLocationMenuItem
        '
        Me.IjkLocationMenuItem.Checked = True
        Me.IjkLocationMenuItem.Text = "Toon IJklocatie"
        '
        'CommentLabel
        '
        Me.CommentLabel.ForeColor = System.Drawing.SystemColors.Window
        Me.CommentLabel.Location = New System.Drawing.Point(3, 248)
        Me.CommentLabel.Name = "lblOpmerking"
        Me.CommentLabel.Size = New System.Drawing.Size(234, 20)
        '
        'frmDraw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.InfoText
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.CommentLabel)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmDraw"
        Me.Text = "Toon Tekening"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

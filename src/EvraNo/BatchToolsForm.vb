' Shows the six tool fields of a batch for editing and puts the edits back only when one of them
' differs. Load must run after the caller has set curPartijkeuring. It fetches the batch form
' through DrillingHelpers.GetOrCreateForm, takes the tools from that form with GetBatchTools and
' copies them into the boxes. Closing compares box by box and updates curTools. On any change it
' attaches the tools to the form and the form to the batch, then calls
' DrillingHelpers.MarkDataChanged. The Gereed item only closes, so saving happens in Closing for
' every way the form is closed, and there is no cancel path.
Imports [Shared]

Namespace EvraNo

''' <summary>
''' Edits the tools of a batch (Form.Tools): two manual tools and one mechanical tool, each with
''' its diameter. Opened from frm5 and as the next screen of BatchMeasurementForm; closing writes
''' the changed values back into curPartijkeuring.Form and leaves SharedState.blnCloseCallingForm
''' as the caller set it.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class BatchToolsForm
    Inherits System.Windows.Forms.Form

    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' Set by the caller before showing; the default instance only holds until then, and Load reads
    ''' BatchName and the batch form from whatever is here.
    ''' </summary>
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch

    ''' <summary>
    ''' Fetched on load; curTools is attached to curForm only when a value changes.
    ''' </summary>
    Private curForm As New B2B6DataProjectSIKB1000BatchForm
    Private curTools As New B2B6DataProjectSIKB1000BatchFormTools

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Private mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents OkMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents BatchNameLabel As System.Windows.Forms.Label
    Friend WithEvents ManualToolLabel As System.Windows.Forms.Label
    Friend WithEvents ManualToolTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ManualToolDiameterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ManualTool2Label As System.Windows.Forms.Label
    Friend WithEvents ManualTool2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ManualToolDiameter2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents MechanicalToolLabel As System.Windows.Forms.Label
    Friend WithEvents MechanicalToolTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MechanicalToolDiameterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiameterLabel As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuMain = New System.Windows.Forms.MainMenu()
        Me.OkMenuItem = New System.Windows.Forms.MenuItem()
        Me.BackgroundPanel = New System.Windows.Forms.Panel()
        Me.BatchNameLabel = New System.Windows.Forms.Label()
        Me.DiameterLabel = New System.Windows.Forms.Label()
        Me.ManualToolLabel = New System.Windows.Forms.Label()
        Me.ManualToolTextBox = New System.Windows.Forms.TextBox()
        Me.ManualToolDiameterTextBox = New System.Windows.Forms.TextBox()
        Me.ManualTool2Label = New System.Windows.Forms.Label()
        Me.ManualTool2TextBox = New System.Windows.Forms.TextBox()
        Me.ManualToolDiameter2TextBox = New System.Windows.Forms.TextBox()
        Me.MechanicalToolLabel = New System.Windows.Forms.Label()
        Me.MechanicalToolTextBox = New System.Windows.Forms.TextBox()
        Me.MechanicalToolDiameterTextBox = New System.Windows.Forms.TextBox()
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.OkMenuItem)
        '
        'OkMenuItem
        '
        Me.OkMenuItem.Text = "Gereed"
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.BatchNameLabel)
        Me.BackgroundPanel.Controls.Add(Me.DiameterLabel)
        Me.BackgroundPanel.Controls.Add(Me.ManualToolLabel)
        Me.BackgroundPanel.Controls.Add(Me.ManualToolTextBox)
        Me.BackgroundPanel.Controls.Add(Me.ManualToolDiameterTextBox)
        Me.BackgroundPanel.Controls.Add(Me.ManualTool2Label)
        Me.BackgroundPanel.Controls.Add(Me.ManualTool2TextBox)
        Me.BackgroundPanel.Controls.Add(Me.ManualToolDiameter2TextBox)
        Me.BackgroundPanel.Controls.Add(Me.MechanicalToolLabel)
        Me.BackgroundPanel.Controls.Add(Me.MechanicalToolTextBox)
        Me.BackgroundPanel.Controls.Add(Me.MechanicalToolDiameterTextBox)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "BackgroundPanel"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'BatchNameLabel
        '
        Me.BatchNameLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BatchNameLabel.Location = New System.Drawing.Point(4, 4)
        Me.BatchNameLabel.Name = "BatchNameLabel"
        Me.BatchNameLabel.Size = New System.Drawing.Size(232, 20)
        '
        'DiameterLabel
        '
        Me.DiameterLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.DiameterLabel.Location = New System.Drawing.Point(170, 28)
        Me.DiameterLabel.Name = "DiameterLabel"
        Me.DiameterLabel.Size = New System.Drawing.Size(66, 20)
        Me.DiameterLabel.Text = "Diameter"
        '
        'ManualToolLabel
        '
        Me.ManualToolLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ManualToolLabel.Location = New System.Drawing.Point(4, 50)
        Me.ManualToolLabel.Name = "ManualToolLabel"
        Me.ManualToolLabel.Size = New System.Drawing.Size(162, 20)
        Me.ManualToolLabel.Text = "Handgereedschap 1"
        '
        'ManualToolTextBox
        '
        Me.ManualToolTextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ManualToolTextBox.Location = New System.Drawing.Point(4, 70)
        Me.ManualToolTextBox.Name = "ManualToolTextBox"
        Me.ManualToolTextBox.Size = New System.Drawing.Size(162, 21)
        Me.ManualToolTextBox.TabIndex = 0
        '
        'ManualToolDiameterTextBox
        '
        Me.ManualToolDiameterTextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ManualToolDiameterTextBox.Location = New System.Drawing.Point(170, 70)
        Me.ManualToolDiameterTextBox.Name = "ManualToolDiameterTextBox"
        Me.ManualToolDiameterTextBox.Size = New System.Drawing.Size(66, 21)
        Me.ManualToolDiameterTextBox.TabIndex = 1
        '
        'ManualTool2Label
        '
        Me.ManualTool2Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ManualTool2Label.Location = New System.Drawing.Point(4, 100)
        Me.ManualTool2Label.Name = "ManualTool2Label"
        Me.ManualTool2Label.Size = New System.Drawing.Size(162, 20)
        Me.ManualTool2Label.Text = "Handgereedschap 2"
        '
        'ManualTool2TextBox
        '
        Me.ManualTool2TextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ManualTool2TextBox.Location = New System.Drawing.Point(4, 120)
        Me.ManualTool2TextBox.Name = "ManualTool2TextBox"
        Me.ManualTool2TextBox.Size = New System.Drawing.Size(162, 21)
        Me.ManualTool2TextBox.TabIndex = 2
        '
        'ManualToolDiameter2TextBox
        '
        Me.ManualToolDiameter2TextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ManualToolDiameter2TextBox.Location = New System.Drawing.Point(170, 120)
        Me.ManualToolDiameter2TextBox.Name = "ManualToolDiameter2TextBox"
        Me.ManualToolDiameter2TextBox.Size = New System.Drawing.Size(66, 21)
        Me.ManualToolDiameter2TextBox.TabIndex = 3
        '
        'MechanicalToolLabel
        '
        Me.MechanicalToolLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.MechanicalToolLabel.Location = New System.Drawing.Point(4, 150)
        Me.MechanicalToolLabel.Name = "MechanicalToolLabel"
        Me.MechanicalToolLabel.Size = New System.Drawing.Size(162, 20)
        Me.MechanicalToolLabel.Text = "Mechanisch gereedschap"
        '
        'MechanicalToolTextBox
        '
        Me.MechanicalToolTextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.MechanicalToolTextBox.Location = New System.Drawing.Point(4, 170)
        Me.MechanicalToolTextBox.Name = "MechanicalToolTextBox"
        Me.MechanicalToolTextBox.Size = New System.Drawing.Size(162, 21)
        Me.MechanicalToolTextBox.TabIndex = 4
        '
        'MechanicalToolDiameterTextBox
        '
        Me.MechanicalToolDiameterTextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.MechanicalToolDiameterTextBox.Location = New System.Drawing.Point(170, 170)
        Me.MechanicalToolDiameterTextBox.Name = "MechanicalToolDiameterTextBox"
        Me.MechanicalToolDiameterTextBox.Size = New System.Drawing.Size(66, 21)
        Me.MechanicalToolDiameterTextBox.TabIndex = 5
        '
        'BatchToolsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.Menu = Me.mnuMain
        Me.Name = "BatchToolsForm"
        Me.Text = "Gereedschappen"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    ''' <summary>
    ''' Both the form and the tools come from DrillingHelpers, so editing happens on curTools and
    ''' nothing reaches the batch until Closing assigns it back.
    ''' </summary>
    Private Sub BatchToolsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        curTools = DrillingHelpers.GetBatchTools(curForm)
        BatchNameLabel.Text = curPartijkeuring.BatchName
        ManualToolTextBox.Text = curTools.ManualTool
        ManualToolDiameterTextBox.Text = curTools.ManualToolDiameter
        ManualTool2TextBox.Text = curTools.ManualTool2
        ManualToolDiameter2TextBox.Text = curTools.ManualToolDiameter2
        MechanicalToolTextBox.Text = curTools.MechanicalTool
        MechanicalToolDiameterTextBox.Text = curTools.MechanicalToolDiameter
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Only values that differ from the stored ones are written; a stored Nothing and an empty box
    ''' count as equal, so an untouched screen changes nothing.
    ''' </summary>
    Private Sub BatchToolsForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim blnChanged As Boolean = False
        ' Example: stored ManualTool "boor A" and box text "boor B" differ, so the new text is
        ' stored and blnChanged turns True. Clearing a box that had a stored value stores the
        ' empty text, since that differs too.
        If curTools.ManualTool <> ManualToolTextBox.Text Then curTools.ManualTool = ManualToolTextBox.Text : blnChanged = True
        If curTools.ManualToolDiameter <> ManualToolDiameterTextBox.Text Then curTools.ManualToolDiameter = ManualToolDiameterTextBox.Text : blnChanged = True
        If curTools.ManualTool2 <> ManualTool2TextBox.Text Then curTools.ManualTool2 = ManualTool2TextBox.Text : blnChanged = True
        If curTools.ManualToolDiameter2 <> ManualToolDiameter2TextBox.Text Then curTools.ManualToolDiameter2 = ManualToolDiameter2TextBox.Text : blnChanged = True
        If curTools.MechanicalTool <> MechanicalToolTextBox.Text Then curTools.MechanicalTool = MechanicalToolTextBox.Text : blnChanged = True
        If curTools.MechanicalToolDiameter <> MechanicalToolDiameterTextBox.Text Then curTools.MechanicalToolDiameter = MechanicalToolDiameterTextBox.Text : blnChanged = True
        ' Tools go onto the form before the form goes onto the batch, and MarkDataChanged runs
        ' last, so the changed-data flag is raised only once both are in place and only when at
        ' least one field differed.
        If blnChanged Then
            curForm.Tools = curTools
            curPartijkeuring.Form = curForm
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub

    Private Sub OkMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkMenuItem.Click
        Me.Close()
    End Sub

End Class
End Namespace

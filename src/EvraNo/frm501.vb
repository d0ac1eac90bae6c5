' Collects and returns a batch's start and end times through public fields that the caller fills
' before showing the form and reads after it closes. Load copies the fields into the two pickers
' and shows the batch name; Closing copies the pickers back into the fields. Both menu items just
' close the form, so the only difference between them is the flag that Cancel sets first. Any
' other way of closing the form also reads the pickers back.
Imports [Shared]

Namespace EvraNo

''' <summary>
''' Edits the start and end time of a batch inspection. frm5 hands in both times and reads them back
''' after ShowDialog; a time with its box unticked comes back as Nothing, which frm5 shows as "-".
''' Cancel hands the times back unchanged.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frm501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only its BatchName is read, at Load; the New instance is used until the caller assigns its
    ''' own batch.
    ''' </summary>
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    ''' <summary>
    ''' The batch's start and end time; Nothing means no time is set.
    ''' </summary>
    Public dtmStartTijd As Date
    Public dtmEindTijd As Date

    ''' <summary>
    ''' Set only by the cancel menu item, so Closing keeps the times that were handed in.
    ''' </summary>
    Private blnFormClosedInProces As Boolean = False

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
    Friend WithEvents CancelMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents BatchNameLabel As System.Windows.Forms.Label
    Friend WithEvents StartTimeLabel As System.Windows.Forms.Label
    Friend WithEvents StartTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents EndTimeLabel As System.Windows.Forms.Label
    Friend WithEvents EndTimePicker As System.Windows.Forms.DateTimePicker

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuMain = New System.Windows.Forms.MainMenu()
        Me.OkMenuItem = New System.Windows.Forms.MenuItem()
        Me.CancelMenuItem = New System.Windows.Forms.MenuItem()
        Me.BackgroundPanel = New System.Windows.Forms.Panel()
        Me.BatchNameLabel = New System.Windows.Forms.Label()
        Me.StartTimeLabel = New System.Windows.Forms.Label()
        Me.StartTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.EndTimeLabel = New System.Windows.Forms.Label()
        Me.EndTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.OkMenuItem)
        Me.mnuMain.MenuItems.Add(Me.CancelMenuItem)
        '
        'OkMenuItem
        '
        Me.OkMenuItem.Text = "Gereed"
        '
        'CancelMenuItem
        '
        Me.CancelMenuItem.Text = "Annuleren"
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.BatchNameLabel)
        Me.BackgroundPanel.Controls.Add(Me.StartTimeLabel)
        Me.BackgroundPanel.Controls.Add(Me.StartTimePicker)
        Me.BackgroundPanel.Controls.Add(Me.EndTimeLabel)
        Me.BackgroundPanel.Controls.Add(Me.EndTimePicker)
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
        'StartTimeLabel
        '
        Me.StartTimeLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.StartTimeLabel.Location = New System.Drawing.Point(4, 34)
        Me.StartTimeLabel.Name = "StartTimeLabel"
        Me.StartTimeLabel.Size = New System.Drawing.Size(232, 20)
        Me.StartTimeLabel.Text = "Starttijd"
        '
        'StartTimePicker
        '
        Me.StartTimePicker.CustomFormat = "dd-MM-yy HH:mm"
        Me.StartTimePicker.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.StartTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartTimePicker.Location = New System.Drawing.Point(4, 56)
        Me.StartTimePicker.Name = "StartTimePicker"
        Me.StartTimePicker.ShowCheckBox = True
        Me.StartTimePicker.Size = New System.Drawing.Size(232, 22)
        Me.StartTimePicker.TabIndex = 0
        '
        'EndTimeLabel
        '
        Me.EndTimeLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.EndTimeLabel.Location = New System.Drawing.Point(4, 88)
        Me.EndTimeLabel.Name = "EndTimeLabel"
        Me.EndTimeLabel.Size = New System.Drawing.Size(232, 20)
        Me.EndTimeLabel.Text = "Eindtijd"
        '
        'EndTimePicker
        '
        Me.EndTimePicker.CustomFormat = "dd-MM-yy HH:mm"
        Me.EndTimePicker.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.EndTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndTimePicker.Location = New System.Drawing.Point(4, 110)
        Me.EndTimePicker.Name = "EndTimePicker"
        Me.EndTimePicker.ShowCheckBox = True
        Me.EndTimePicker.Size = New System.Drawing.Size(232, 22)
        Me.EndTimePicker.TabIndex = 1
        '
        'frm501
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.Menu = Me.mnuMain
        Me.Name = "frm501"
        Me.Text = "Start- en eindtijd"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private Sub frm501_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        BatchNameLabel.Text = curPartijkeuring.BatchName
        ShowTime(StartTimePicker, dtmStartTijd)
        ShowTime(EndTimePicker, dtmEindTijd)
        Me.Menu = mnuMain
    End Sub

    Private Sub frm501_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not blnFormClosedInProces Then
            dtmStartTijd = ReadTime(StartTimePicker)
            dtmEindTijd = ReadTime(EndTimePicker)
        End If
    End Sub

    Private Sub OkMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CancelMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelMenuItem.Click
        ' Close raises Closing before it returns, so the flag must be set first, or Closing would
        ' overwrite the handed-in times with the pickers' values.
        blnFormClosedInProces = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' A time that is not set leaves the picker at the current time with its box unticked, so
    ''' ticking it stamps the current time.
    ''' </summary>
    Private Sub ShowTime(ByVal picker As DateTimePicker, ByVal value As Date)
        ' A Date cannot hold Nothing, so comparing with Nothing tests for the type's default
        ' value, midnight on 1 January of year 1. That exact moment therefore also counts as
        ' unset.
        If value = Nothing Then
            picker.Value = Now
            picker.Checked = False
        Else
            picker.Value = value
            picker.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Whole minutes, as frm5 shows and stores them.
    ''' </summary>
    Private Function ReadTime(ByVal picker As DateTimePicker) As Date
        ' Nothing becomes the default Date, which ShowTime reads as unset the next time the form
        ' opens.
        If Not picker.Checked Then Return Nothing
        ' Rebuilding the value from date, hour and minute drops the seconds and fractions, so
        ' 14:37:52.3 on a given day comes back as 14:37:00.
        Return picker.Value.Date.AddHours(picker.Value.Hour).AddMinutes(picker.Value.Minute)
    End Function

End Class
End Namespace

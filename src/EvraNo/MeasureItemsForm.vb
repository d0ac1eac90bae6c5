Imports [Shared]

Namespace EvraNo

''' <summary>
''' Links existing project items to a batch: drilling logs, level lists, volume measurements or GPS
''' series, as strMeetitems says. The list shows the project items of that kind that the batch does
''' not link yet; the ticked ones are linked when the form closes, unless it was cancelled. The
''' callers fetch the batch form again afterwards, so the form is written back to curPartijkeuring.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class MeasureItemsForm
    Inherits System.Windows.Forms.Form

    Public curProject As New B2B6DataProject
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    ''' <summary>
    ''' The kind of item to link: "Boorstaten", "Waterpasstaten", "Volumemetingen" or
    ''' "GpsSerieMetingen". frm5 passes these texts; BatchMeasurementForm and SieveTestForm pass the
    ''' same keys as hidden texts, which ItemKind compares in the same form.
    ''' </summary>
    Public strMeetitems As String

    ''' <summary>
    ''' The batch form the links are added to, fetched on load.
    ''' </summary>
    Private curForm As New B2B6DataProjectSIKB1000BatchForm
    ''' <summary>
    ''' Project IDs of the listed items, in list order.
    ''' </summary>
    Private intItemIDs As New List(Of Integer)
    ''' <summary>
    ''' Set only by the cancel menu item, so Closing links nothing.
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
    Friend WithEvents ItemsListBox As System.Windows.Forms.CheckedListBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuMain = New System.Windows.Forms.MainMenu()
        Me.OkMenuItem = New System.Windows.Forms.MenuItem()
        Me.CancelMenuItem = New System.Windows.Forms.MenuItem()
        Me.BackgroundPanel = New System.Windows.Forms.Panel()
        Me.BatchNameLabel = New System.Windows.Forms.Label()
        Me.ItemsListBox = New System.Windows.Forms.CheckedListBox()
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
        Me.OkMenuItem.Text = "Koppel"
        '
        'CancelMenuItem
        '
        Me.CancelMenuItem.Text = "Annuleren"
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.BatchNameLabel)
        Me.BackgroundPanel.Controls.Add(Me.ItemsListBox)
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
        'ItemsListBox
        '
        Me.ItemsListBox.CheckOnClick = True
        Me.ItemsListBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ItemsListBox.Location = New System.Drawing.Point(4, 28)
        Me.ItemsListBox.Name = "ItemsListBox"
        Me.ItemsListBox.Size = New System.Drawing.Size(232, 236)
        Me.ItemsListBox.TabIndex = 0
        '
        'MeasureItemsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.Menu = Me.mnuMain
        Me.Name = "MeasureItemsForm"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    ''' <summary>
    ''' Lists every project item of the chosen kind that the batch does not link yet, by name.
    ''' </summary>
    Private Sub MeasureItemsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        BatchNameLabel.Text = curPartijkeuring.BatchName
        ItemsListBox.Items.Clear()
        intItemIDs.Clear()
        Select Case ItemKind()
            Case 1
                If curProject.SIKB2000Drillings IsNot Nothing Then
                    For Each drilling As B2B6DataProjectSIKB2000Drilling In curProject.SIKB2000Drillings
                        AddItemIfUnlinked(drilling.ID, drilling.DrillingName)
                    Next
                End If
            Case 2
                If curProject.LevelLists IsNot Nothing Then
                    For Each levelList As B2B6DataProjectLevelList In curProject.LevelLists
                        AddItemIfUnlinked(levelList.ID, levelList.LevelListName)
                    Next
                End If
            Case 3
                If curProject.GroundworkVolumeMeasurements IsNot Nothing Then
                    For Each volume As B2B6DataProjectGroundworkVolumeMeasurement In curProject.GroundworkVolumeMeasurements
                        AddItemIfUnlinked(volume.ID, volume.VolumeName)
                    Next
                End If
            Case 4
                If curProject.GPSSeriesMeasurements IsNot Nothing Then
                    For Each series As B2B6DataProjectGPSSeriesMeasurement In curProject.GPSSeriesMeasurements
                        AddItemIfUnlinked(series.ID, series.GPSSeriesMeasurementName)
                    Next
                End If
        End Select
        Cursor.Current = Cursors.Default
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Links the ticked items, each as the next entry of the batch's list, and writes the batch
    ''' form back when anything was linked.
    ''' </summary>
    Private Sub MeasureItemsForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not blnFormClosedInProces And ItemsListBox.CheckedIndices.Count > 0 Then
            Cursor.Current = Cursors.WaitCursor
            For Each intIndex As Integer In ItemsListBox.CheckedIndices
                LinkItem(intItemIDs(intIndex))
            Next
            curPartijkeuring.Form = curForm
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub OkMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CancelMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelMenuItem.Click
        blnFormClosedInProces = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' 1 = drilling logs, 2 = level lists, 3 = volume measurements, 4 = GPS series, 0 = unknown key.
    ''' </summary>
    Private Function ItemKind() As Integer
        Select Case strMeetitems
            Case "Boorstaten", [Shared].StringDecoder2.DecodeString(490694971)
                Return 1
            Case "Waterpasstaten", [Shared].StringDecoder3.DecodeString(490694705)
                Return 2
            Case "Volumemetingen", Global.Resources.StringDecoder.GetString(1261222927)
                Return 3
            Case "GpsSerieMetingen", [Shared].StringDecoder2.DecodeString(490694673)
                Return 4
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' The batch links a project item by its ID stored as text.
    ''' </summary>
    Private Sub AddItemIfUnlinked(ByVal intID As Integer, ByVal strName As String)
        Dim strID As String = CStr(intID)
        Select Case ItemKind()
            Case 1
                If curForm.BatchDrillings IsNot Nothing Then
                    If curForm.BatchDrillings.Any(Function(link) link.SIKB2000DrillingID = strID) Then Return
                End If
            Case 2
                If curForm.BatchLevelLists IsNot Nothing Then
                    If curForm.BatchLevelLists.Any(Function(link) link.LevelListID = strID) Then Return
                End If
            Case 3
                If curForm.BatchVolumeMeasurements IsNot Nothing Then
                    If curForm.BatchVolumeMeasurements.Any(Function(link) link.GroundworkVolumeMeasurementID = strID) Then Return
                End If
            Case 4
                If curForm.BatchGpsSeriesMeasurements IsNot Nothing Then
                    If curForm.BatchGpsSeriesMeasurements.Any(Function(link) link.GpsSeriesMeasurementID = strID) Then Return
                End If
        End Select
        ItemsListBox.Items.Add(strName)
        intItemIDs.Add(intID)
    End Sub

    ''' <summary>
    ''' Adds one link with the next free entry ID, the way the batch screens number their entries.
    ''' </summary>
    Private Sub LinkItem(ByVal intID As Integer)
        Select Case ItemKind()
            Case 1
                Dim drillingLink As New B2B6DataProjectSIKB1000BatchFormBatchDrilling
                drillingLink.ID = DrillingHelpers.GetMaxBatchDrillingId(curForm) + 1
                drillingLink.SIKB2000DrillingID = CStr(intID)
                curForm.AddBatchDrilling(drillingLink, True)
            Case 2
                Dim levelListLink As New B2B6DataProjectSIKB1000BatchFormBatchLevelList
                levelListLink.ID = DrillingHelpers.GetBatchMaxLevelID(curForm) + 1
                levelListLink.LevelListID = CStr(intID)
                curForm.AddBatchLevelList(levelListLink, True)
            Case 3
                Dim volumeLink As New B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement
                volumeLink.ID = DrillingHelpers.GetSIKB1000BatchVolumeMeasurementMaxID(curForm) + 1
                volumeLink.GroundworkVolumeMeasurementID = CStr(intID)
                curForm.AddBatchVolumeMeasurement(volumeLink, True)
            Case 4
                Dim seriesLink As New B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement
                seriesLink.ID = DrillingHelpers.GetBatchGpsSeriesMeasurementMaxID(curForm) + 1
                seriesLink.GpsSeriesMeasurementID = CStr(intID)
                curForm.AddBatchGpsSeriemeting(seriesLink, True)
        End Select
    End Sub

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class AsbestosInspectionForm
    Inherits System.Windows.Forms.Form


#Region "Form Events"
    ''' <summary>
    ''' The four shared change flags are held False while the form fills its controls, and are set
    ''' True only once loading ends, so handlers that read them can tell the initial fill apart from
    ''' later edits.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        WireFocusEvents()
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        SharedState.blnListBoxChanged = False
        SharedState.blnTabIndexChanged = False
        ResetControlLabels()

        SetCaptions()

        ResetMaterialList()
        ClearSpaceDetails()
        ' blnTabIndexChanged is forced True only around BuildMenu. The value saved beforehand is
        ' always False at this point, because it was cleared above, and it is then stored in
        ' blnTabControlChanged.
        Dim blnOldSetting As Boolean = SharedState.blnTabIndexChanged
        SharedState.blnTabIndexChanged = True
        BuildMenu()
        SharedState.blnTabControlChanged = blnOldSetting

        WireTextChangedHandlers()


        DrillingHelpers.ToggleBarcodeChecksum(_extraMenuItem, False)
        ' A project with no inspections gets one with ID 1 and name "1", added with False as the
        ' second argument. The list refreshed next then has an inspection to show.
        If curProject.SC540AsbestosInspections Is Nothing Then
            _currentInspection.ID = 1
            _currentInspection.InspectionName = "1"
            _duplicateWarned = False
            Me.curProject.AddSC540AsbestInspection(_currentInspection, False)
        End If
        RefreshInspectionList(0)
        ' The current inspection is replaced by the one found in curProject from the code parsed
        ' out of CategoryBox's text. This lookup runs only after the list refresh.
        _currentInspection = DrillingHelpers.FindAsbestosInspection(DrillingHelpers.ParseLabCode(Me.CategoryBox.Text), curProject)
        PopulateChecklistItems()

        FillLookupItems()

        BindLabArray()
        ClearSampleDetails()
        LabComboBox.Text = SharedState.strLab

        SelectInspectionItem()
        ' The first item is selected while the change flags are still False.
        If ItemList.Items.Count > 0 Then ItemList.SelectedIndex = 0

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        SharedState.blnListBoxChanged = True
        SharedState.blnTabIndexChanged = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Menu = Me._mainMenu

    End Sub
    ''' <summary>
    ''' Closing from any tab but the first only moves back to tab 0 and cancels the close. For
    ''' example, closing on index 2 sets index 0, so a second close is needed. On tab 0, both the
    ''' visibility check and the input check must pass; otherwise the close is cancelled.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If MainTabs.SelectedIndex > 0 Then
            MainTabs.SelectedIndex = 0
            e.Cancel = True
        Else
            If ValidateFieldsVisibility() = True Then
                If ValidateInput() = True Then
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    ' The inspection name is saved, and curProject is passed to DeepCloner, only
                    ' when both checks pass.
                    SaveInspectionName()
                    DeepCloner.CloneRecursive(curProject)
                Else
                    e.Cancel = True
                End If
            Else
                e.Cancel = True
            End If
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If
        ' The menu is reassigned on every path, cancelled closes included.
        Me.Menu = Me._mainMenu
    End Sub
#End Region
End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class BatchPlanForm
    Inherits Form

#Region "PRIVATE VARS"
#End Region

#Region "MENU BUILD UP"
    ''' <summary>
    ''' Builds the submenus under PrintMenuItem for the selected tab. Tab 2 gets "Bewerkingen", tab
    ''' 4 gets "Afwijkingen", and "Opties" with the save entry is always appended last. Nothing
    ''' happens unless SharedState.blnTabIndexChanged is set.
    ''' </summary>
    Private Sub BuildMenu()

        Dim optionsMenu As MenuItem
        Dim saveItem As MenuItem
        Dim editMenu As MenuItem
        Dim activityPanelItem As MenuItem
        Dim leaderSignatureItem As MenuItem
        Dim sampleTakerSignatureItem As MenuItem
        Dim deviationMenu As MenuItem
        Dim showItem As MenuItem
        Dim editItem As MenuItem
        Dim moveUpItem As MenuItem
        Dim moveDownItem As MenuItem
        Dim deleteItem As MenuItem

        If Not SharedState.blnTabIndexChanged Then Exit Sub

        ' Empties the submenu before it is rebuilt, so items from the previous tab do not pile up.
        Do While PrintMenuItem.MenuItems.Count > 0
            PrintMenuItem.MenuItems.Remove(PrintMenuItem.MenuItems(0))
        Loop

        If MainTabs.SelectedIndex = 2 Then
            'Make new menu entry
            editMenu = New MenuItem
            PrintMenuItem.MenuItems.Add(editMenu)
            'Set properties for the new ItemsList menu
            editMenu.Text = "Bewerkingen"
            activityPanelItem = New MenuItem
            editMenu.MenuItems.Add(activityPanelItem)
            activityPanelItem.Text = "Foto's maken"
            ' Handlers are attached to freshly created items on every rebuild. Items removed above
            ' take their handlers with them.
            AddHandler activityPanelItem.Click, AddressOf ClearExecutionDateClick

            leaderSignatureItem = New MenuItem
            editMenu.MenuItems.Add(leaderSignatureItem)
            leaderSignatureItem.Text = "Sla op"
            AddHandler leaderSignatureItem.Click, AddressOf ClearLeaderSignatureClick

            sampleTakerSignatureItem = New MenuItem
            editMenu.MenuItems.Add(sampleTakerSignatureItem)
            sampleTakerSignatureItem.Text = "Herstel"
            AddHandler sampleTakerSignatureItem.Click, AddressOf ClearSampleTakerSignatureClick
        End If

        If MainTabs.SelectedIndex = 4 Then
            deviationMenu = New MenuItem
            PrintMenuItem.MenuItems.Add(deviationMenu)
            'Set properties for the new ItemsList menu
            deviationMenu.Text = "Afwijkingen"
            showItem = New MenuItem
            deviationMenu.MenuItems.Add(showItem)
            showItem.Text = "Omschrijving toevoegen"
            AddHandler showItem.Click, AddressOf ShowActivityClick

            editItem = New MenuItem
            deviationMenu.MenuItems.Add(editItem)
            editItem.Text = "Wijzigen"
            ' The "Wijzigen" entry runs EditActivityClick. That handler copies the activity's
            ' description into CommentTextBox and then removes the activity.
            AddHandler editItem.Click, AddressOf EditActivityClick

            moveUpItem = New MenuItem
            deviationMenu.MenuItems.Add(moveUpItem)
            moveUpItem.Text = "Omhoog"
            AddHandler moveUpItem.Click, AddressOf MoveUpClick

            moveDownItem = New MenuItem
            deviationMenu.MenuItems.Add(moveDownItem)
            moveDownItem.Text = "Omlaag"
            AddHandler moveDownItem.Click, AddressOf MoveDownClick

            deleteItem = New MenuItem
            deviationMenu.MenuItems.Add(deleteItem)
            deleteItem.Text = "Verwijderen"
            ' The "Verwijderen" entry runs DeleteActivityClick, which asks for confirmation,
            ' deletes the selection and renumbers the remaining IDs.
            AddHandler deleteItem.Click, AddressOf DeleteActivityClick
        End If

        'Make new menu entry
        optionsMenu = New MenuItem
        PrintMenuItem.MenuItems.Add(optionsMenu)
        'Set properties for the new menu
        optionsMenu.Text = "Opties"
        saveItem = New MenuItem
        optionsMenu.MenuItems.Add(saveItem)
        saveItem.Text = StringDecoder2.DecodeString(490694953)
        AddHandler saveItem.Click, AddressOf OnSaveClicked

    End Sub

#End Region

#Region "CODE BY CTL"

    ''' <summary>
    ''' Appends CommentTextBox's text as a new activity. It adds nothing while the box still shows
    ''' the placeholder, while SharedState.MessagePanel is not disposed, or when
    ''' IsActivityLimitReached returns True.
    ''' </summary>
    Private Sub AddActivityClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        ' Cleared during the update and set back to True at the end, so other code can tell that
        ' the text and list changes here are not user edits.
        SharedState.blnComboBoxChanged = False

        If CommentTextBox.Text <> "[Selecteer Afwijking]" Then
            If SharedState.MessagePanel.IsDisposed Then
                If IsActivityLimitReached() Then
                    MsgBox(StringDecoder3.DecodeString(490694757), MsgBoxStyle.Critical, SharedState.strDialogTitle)
                Else
                    Dim newActivity As New B2B6DataProjectSIKB1000BatchPlanActivity
                    ' The new ID is one above the highest existing ID. When IDs run 1..n, this
                    ' gives n+1 and keeps IDs matching their positions.
                    newActivity.ID = GetMaxActivityId(curPartijkeuringPlan) + 1
                    newActivity.Description = CommentTextBox.Text
                    curPartijkeuringPlan.AddActivity(newActivity, True)
                    _isDirty = True

                    ' Resets the box to the placeholder so a second click cannot add the same
                    ' description twice.
                    CommentTextBox.Text = "[Selecteer Afwijking]"
                    RefreshActivityList()
                    ' Selects the newly appended activity, which is the last list entry after the
                    ' refresh.
                    DrillingHelpers.SelectLastItem(ActivityListBox)
                    CommentTextBox.Focus()
                End If
            End If
        End If

        SharedState.blnComboBoxChanged = True
        Menu = _mainMenu
    End Sub

    Private Sub ClearExecutionDateClick(ByVal sender As Object, ByVal e As System.EventArgs)
        SaveButton.Visible = True
    End Sub

    Private Sub ClearLeaderSignatureClick(ByVal sender As Object, ByVal e As System.EventArgs)
        CancelButton.Visible = True
        ApproveButton.Visible = False
        ' Stores a fixed one-character value as the project leader signature and swaps which
        ' buttons are shown.
        curPartijkeuringPlan.SignatureProjectLeader = "ž"

    End Sub

    Private Sub ClearSampleTakerSignatureClick(ByVal sender As Object, ByVal e As System.EventArgs)
        NextButton.Visible = True
        RejectButton.Visible = False
        ' Stores a fixed one-character value as the first sample taker signature and swaps which
        ' buttons are shown.
        curPartijkeuringPlan.SignatureSampleTaker1 = "¤"
    End Sub

    ''' <summary>
    ''' Shows the selected list entry's text in a message box, but only when tab 4 is active.
    ''' </summary>
    Private Sub ShowActivityClick(ByVal sender As Object, ByVal e As System.EventArgs)
        'Verify change
        If Not MainTabs.SelectedIndex = 4 Or ActivityListBox.Text = "Test" Then
            ' Switches to tab 4 and pumps pending messages so the tab is drawn before the modal
            ' message box blocks the UI thread.
            MainTabs.SelectedIndex = 4
            Application.DoEvents()
            MsgBox("Verander eerst het tabblad om verschillende onderdelen te vermijden.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            MsgBox(ActivityListBox.Text, MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If

        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Removes the selected activity but first puts its description into CommentTextBox, so
    ''' AddActivityClick can add it back with changes.
    ''' </summary>
    Private Sub EditActivityClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not MainTabs.SelectedIndex = 4 Or ActivityListBox.Text = "[Selecteer Afwijking]" Then
            'Verify Change
            MainTabs.SelectedIndex = 4
            Application.DoEvents()
            MsgBox("Verander eerst het tabblad om verschillende onderdelen te vermijden.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            If DrillingHelpers.ExtractBetweenDelimiters(ActivityListBox.Text) = FirstActivityDescription Then
                MsgBox("Selecteer eerst een element van de lijst.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

            ElseIf ActivityListBox.Items.Count > 0 AndAlso ActivityListBox.SelectedItem IsNot Nothing Then

                Dim i As Integer
                ' The number that ParseLabCode reads from the selected item is used as the
                ' activity ID.
                i = DrillingHelpers.ParseLabCode(ActivityListBox.SelectedItem.ToString())
                Dim activity As B2B6DataProjectSIKB1000BatchPlanActivity

                activity = DrillingHelpers.FindActivityById(i, curPartijkeuringPlan)
                CommentTextBox.Text = activity.Description

                curPartijkeuringPlan.DeleteActivity(activity, True)
                ' Called right after the delete so IDs close the gap and again match array
                ' positions.
                RenumberActivities()

                ActivityListBox.Items.Clear()
                RefreshActivityList()
            End If
            Menu = _mainMenu
        End If
        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Swaps the selected activity with the one above it. For example, with i = 3, activity 2's
    ''' clone becomes ID 3 and activity 3's clone becomes ID 2, and they are stored at indexes 1 and
    ''' 2. The first entry (i = 1) is not moved.
    ''' </summary>
    Private Sub MoveUpClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim i As Integer

        If Not MainTabs.SelectedIndex = 4 Or ActivityListBox.Text = "[Selecteer Afwijking]" Then
            'Verify Change
            MainTabs.SelectedIndex = 4
            Application.DoEvents()
            MsgBox("Verander eerst het tabblad om verschillende onderdelen te vermijden.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Menu = _mainMenu
            Exit Sub
        End If

        i = DrillingHelpers.ParseLabCode(ActivityListBox.Text)
        Dim previousActivity, currentActivity As B2B6DataProjectSIKB1000BatchPlanActivity
        previousActivity = New B2B6DataProjectSIKB1000BatchPlanActivity
        currentActivity = New B2B6DataProjectSIKB1000BatchPlanActivity

        If i > 1 Then

            ' The swap uses clones, and each clone's ID is changed by one. After the swap the
            ' array order and IDs stay consistent.
            previousActivity = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchPlanActivity)(DrillingHelpers.FindActivityById(i - 1, curPartijkeuringPlan))
            previousActivity.ID = previousActivity.ID + 1

            currentActivity = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchPlanActivity)(DrillingHelpers.FindActivityById(i, curPartijkeuringPlan))
            currentActivity.ID = currentActivity.ID - 1

            ' Index i - 2 is the 0-based slot of ID i - 1. This relies on IDs matching their
            ' positions.
            curPartijkeuringPlan.Activities(i - 2) = currentActivity

            curPartijkeuringPlan.Activities(i - 1) = previousActivity

        End If
        ActivityListBox.Items.Clear()
        RefreshActivityList()

        _isDirty = True

        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Swaps the selected activity with the one below it. For example, with 4 items and i2 = 2, the
    ''' clone of 2 becomes ID 3 and the clone of 3 becomes ID 2, stored at indexes 2 and 1. When i2
    ''' equals the item count, nothing is swapped.
    ''' </summary>
    Private Sub MoveDownClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Not MainTabs.SelectedIndex = 4) Or ActivityListBox.Text = "[Selecteer Afwijking]" Then
            'Verify Change
            MainTabs.SelectedIndex = 4
            Application.DoEvents()
            MsgBox("Verander eerst het tabblad om verschillende onderdelen te vermijden.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Menu = _mainMenu
            Exit Sub
        End If

        Dim i2 As Integer
        i2 = DrillingHelpers.ParseLabCode(ActivityListBox.Text)
        Dim currentActivity, nextActivity As B2B6DataProjectSIKB1000BatchPlanActivity
        currentActivity = New B2B6DataProjectSIKB1000BatchPlanActivity
        nextActivity = New B2B6DataProjectSIKB1000BatchPlanActivity

        ' The count check makes sure an activity with ID i2 + 1 exists below the selection before
        ' it is looked up.
        If i2 >= 1 And ActivityListBox.Items.Count > i2 Then

            currentActivity = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchPlanActivity)(DrillingHelpers.FindActivityById(i2, curPartijkeuringPlan))
            currentActivity.ID = currentActivity.ID + 1

            nextActivity = DeepCloner.CloneAs(Of B2B6DataProjectSIKB1000BatchPlanActivity)(DrillingHelpers.FindActivityById(i2 + 1, curPartijkeuringPlan))
            nextActivity.ID = nextActivity.ID - 1

            curPartijkeuringPlan.Activities(i2 - 1) = nextActivity

            curPartijkeuringPlan.Activities(i2) = currentActivity

        End If

        ActivityListBox.Items.Clear()
        RefreshActivityList()

        _isDirty = True

        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Deletes the selected activity after a yes/no prompt, then numbers the remaining activities
    ''' 1..n in array order.
    ''' </summary>
    Private Sub DeleteActivityClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim answer As Double
        Dim i, a As Integer
        Dim activities() As B2B6DataProjectSIKB1000BatchPlanActivity


        If (Not MainTabs.SelectedIndex = 4) Or ActivityListBox.Text = "[Selecteer Afwijking]" Then
            'Verify Change
            MainTabs.SelectedIndex = 4
            Application.DoEvents()
            MsgBox("Verander eerst het tabblad om verschillende onderdelen te vermijden.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

        ElseIf DrillingHelpers.ExtractBetweenDelimiters(ActivityListBox.Text) = FirstActivityDescription Then
            MsgBox(StringDecryptor.DecodeString(1261223304), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

        Else
            i = DrillingHelpers.ParseLabCode(ActivityListBox.Text)

            ' The reply from CloseMessagePanel is compared with MsgBoxResult.Yes. Any other answer
            ' leaves the plan unchanged.
            answer = DrillingHelpers.CloseMessagePanel(Me, "Geselecteerde Afwijking" & vbCrLf & "verwijderen?" & vbCrLf, StringDecoder2.DecodeString(490695103), SharedState.strDialogTitle)

            If answer = MsgBoxResult.Yes Then

                curPartijkeuringPlan.DeleteActivity(DrillingHelpers.FindActivityById(i, curPartijkeuringPlan), True)
                _isDirty = True

                ' Renumbering is skipped when the plan's Activities array is Nothing after the
                ' delete.
                If Not curPartijkeuringPlan.Activities Is Nothing Then

                    Dim q As Integer = 1

                    activities = curPartijkeuringPlan.Activities

                    ' Example: IDs 1, 2, 4 left after deleting 3 become 1, 2, 3. Move up and move
                    ' down depend on this numbering.
                    For a = 0 To activities.Length - 1
                        activities(a).ID = q
                        q = q + 1
                    Next a

                End If

                ' The list is cleared and rebuilt so its entries show the new IDs.
                ActivityListBox.Items.Clear()
                RefreshActivityList()
            End If
        End If

        Menu = _mainMenu
    End Sub

#End Region

End Class
End Namespace

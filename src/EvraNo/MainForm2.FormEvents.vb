Imports System.IO
Imports System.ComponentModel
Imports [Shared]
Imports Resources


Namespace EvraNo
Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. If SharedState.CheckExpiry returns False, the application
    ''' exits. Otherwise it may show the samplers dialog and refreshes the status labels. It then
    ''' takes one of two paths: restore an interrupted session, or start fresh data and try to open
    ''' the path held in strCommandParameters.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If SharedState.CheckExpiry() Then

            Cursor.Current = Cursors.WaitCursor

            HookFocusEvents()
            ShowMonsternemersIfRequested()
            RefreshStatusLabels()

            ' All three conditions are needed for a restore. Because And does not short-circuit,
            ' IsRecoveryPending, File.Exists and the flag are all evaluated every time.
            If DrillingHelpers.IsRecoveryPending() And File.Exists(strBestandEnc) And RecoveryRequestByUser Then
                Cursor.Current = Cursors.WaitCursor
                ' The restored data is marked changed and strCommandParameters is reset, so no
                ' file from the command line is opened. The save handler then runs with the
                ' restored data.
                OpenEncryptedData()
                DrillingHelpers.MarkDataChanged()
                strCommandParameters = Global.Resources.StringDecoder3.GetString(1261222982)
                Cursor.Current = Cursors.Default

                cmdSave_Click(sender, e)
            Else
                ' Any recovery data is discarded before the command-line path is considered, so a
                ' refused restore cannot be offered again later.
                DrillingHelpers.ClearRecoveryData()
                ResetToNewData()

                ' strCommandParameters is treated as a file path only when it differs from this
                ' resource string.
                If strCommandParameters <> Global.Resources.StringDecoder2.Decode(1261222983) Then

                    If FilenameToOpenIsvalid(strCommandParameters) Then
                        strFilespec = strCommandParameters
                        strFilename = DrillingHelpers.GetFileNameFromPath(strFilespec)
                        ' Once the path is copied into strFilespec and strFilename, the parameter
                        ' is reset.
                        strCommandParameters = Global.Resources.CharTable.Decrypt(1261222980)

                        ' If loading fails, a message that includes the path is shown. Then
                        ' strFilespec, the parameter and the recovery data are all reset, leaving
                        ' the fresh data from ResetToNewData in place.
                        If Not LoadFileIntoForm() Then
                            MsgBox(Global.[Shared].StringDecryptor.DecodeString(1261222938) + strFilespec + Global.Resources.StringDecoder.GetString(1261222974), MsgBoxStyle.Exclamation, strDialogTitle)
                            strFilespec = Global.Resources.StringDecoder3.GetString(1261222982)
                            strCommandParameters = Global.Resources.CharTable.Decrypt(1261222980)
                            DrillingHelpers.ClearRecoveryData()
                        End If
                    Else
                        ' FilenameToOpenIsvalid has already shown its own messages, so this branch
                        ' only resets the file state.
                        strFilespec = Global.[Shared].StringDecoder2.DecodeString(490695055)
                        strCommandParameters = Global.Resources.StringDecoder3.GetString(1261222982)
                        DrillingHelpers.ClearRecoveryData()
                    End If

                End If
            End If

            ActionButton.Focus()
            Cursor.Current = Cursors.Default
        Else
            ' After Application.Exit the method still continues and reassigns the menu.
            Application.Exit()
        End If

        Me.Menu = _mainMenu
        Me.Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Returns False without touching the form if LoadDataFile fails. On success it binds the
    ''' project list at index 0 and reads the combo's displayed text as an integer project id. It
    ''' then fills the labels and shows strFilename. CInt throws if that text is not numeric.
    ''' </summary>
    Private Function LoadFileIntoForm() As Boolean
        Dim blnLoaded As Boolean

        If LoadDataFile() Then
            SelectProjectIndex(0)
            SelectProjectById(CInt(SelectionComboBox.Text))
            FillFormFromProject()
            FileNameLabel.Text = strFilename
            DrillingHelpers.LoadAdditionalLabs()
            DrillingHelpers.ClearRecoveryData()
            blnLoaded = True
        Else
            blnLoaded = False
        End If

        Me.Menu = _mainMenu
        Return blnLoaded
    End Function

    ''' <summary>
    ''' Runs two independent checks and does not stop after the first failure. A name with the wrong
    ''' extension that also does not exist shows two messages.
    ''' </summary>
    Public Function FilenameToOpenIsvalid(ByVal strfname As String) As Boolean
        Dim blnFilenameToOpenIsvalid As Boolean

        blnFilenameToOpenIsvalid = True

        ' Mid takes the last four characters. For "data.ABCD" (length 9), Mid(s, 6, 4) gives
        ' "ABCD", which is lowercased to "abcd" before the comparison. A name shorter than four
        ' characters gives a start position below 1, which Mid rejects with an exception.
        If Mid(strfname, Len(strfname) - 3, 4).ToLower() <> Global.Resources.StringDecoder3.GetString(1261222938) Then
            MsgBox(Global.[Shared].StringDecoder2.DecodeString(490695137) + strfname + Global.[Shared].StringDecoder3.DecodeString(490695133), MsgBoxStyle.Exclamation, strDialogTitle)
            blnFilenameToOpenIsvalid = False
        End If

        If File.Exists(strfname) = False Then
            MsgBox(Global.[Shared].StringDecryptor.DecodeString(1261222938) + strfname + Global.[Shared].StringDecoder.Decode(490695157), MsgBoxStyle.Exclamation, strDialogTitle)
            blnFilenameToOpenIsvalid = False
        End If

        Me.Menu = _mainMenu
        Return blnFilenameToOpenIsvalid
    End Function


    ''' <summary>
    ''' When CloseCurrentData returns False the close is cancelled and recovery data is kept. The
    ''' file deletion, port close and thread stop below run in either case.
    ''' </summary>
    Private Sub FormClosing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing

        If CloseCurrentData() Then
            DrillingHelpers.ClearRecoveryData()
        Else
            e.Cancel = True
        End If

        If File.Exists(strBestandOrg) Then

            B2B6Data.FileDelete(strBestandOrg)

        End If

        DrillingHelpers.ClosePort()

        ' The thread is stopped through the default instance of MainForm, the start screen.
        My.Forms.MainForm.StopComportCleaningThread()

        Cursor.Current = Cursors.Default

        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Re-reads the project id from the combo text and repaints the project and status labels.
    ''' Unlike LoadFileIntoForm, it does not rebind the list.
    ''' </summary>
    Private Sub RefreshProjectSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionComboBox.SelectedIndexChanged
        SelectProjectById(CInt(SelectionComboBox.Text))
        FillFormFromProject()
        RefreshStatusLabels()
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Repair steps run before anything else. A prompt appears only when the project number equals
    ''' the first resource string. Otherwise dModalReturnValue stays 0, and the detail dialog opens
    ''' only if the number differs from the second resource string. A prompt answer of 7 opens the
    ''' detail dialog, and 6 opens ShowProjectEditor.
    ''' </summary>
    Private Sub EditProject(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionButton.Click
        DataRepairRunner.RunRepairSteps(6)

        Dim dModalReturnValue As Double

        If curProject.ProjectNumber = Global.[Shared].StringDecoder3.DecodeString(490695052) Then dModalReturnValue = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder2.Decode(1261222964), Global.Resources.StringDecoder3.GetString(1261223012), strDialogTitle)

        If dModalReturnValue = MsgBoxResult.No Or curProject.ProjectNumber <> Global.Resources.StringDecoder3.GetString(1261222982) Then

            Dim curB2B6Data As New B2B6Data

            curB2B6Data = DeepCloner.CloneAs(Of B2B6Data)(myB2B6Data)

            Using frmGegevensOpdrachtgever As New MainMenuForm
                frmGegevensOpdrachtgever.curProject = curProject

                frmGegevensOpdrachtgever.ShowDialog()
            End Using
        End If

        If dModalReturnValue = MsgBoxResult.Yes Then ShowProjectEditor()

        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Copies the current project's fields into the labels. It needs curProject to be set, which
    ''' LoadFileIntoForm and RefreshProjectSelection do just before calling it.
    ''' </summary>
    Private Sub FillFormFromProject()

        ProjectNumberLabel.Text = curProject.ProjectNumber
        Label32.Text = curProject.ResearchType
        Label30.Text = curProject.Phase

        FieldWorkOfficeLabel.Text = curProject.FieldWorkOffice
        Label7.Text = curProject.SponsorCompany
        lblOpdrachtgeverProjectNummer.Text = curProject.SponsorProjectNumber
        Label5.Text = curProject.SponsorContactPerson
        Label3.Text = curProject.SponsorContactPersonMobileNumber

        ProjectLeaderLabel.Text = curProject.ProjectLeader
        ProjectLeaderMobileLabel.Text = curProject.ProjectLeaderMobileNumber
        Label26.Text = curProject.LocationContactPerson
        Label25.Text = curProject.LocationContactPersonMobileNumber

        lblOpdrachtgever1.Text = curProject.SponsorCompany
        ' Builds street + separator + number + house letter. The addition, with its own prefix, is
        ' appended only when it differs from the resource string; otherwise a fixed resource
        ' string is appended. For example, street "Main", number "12", letter "B" and addition "2"
        ' give "Main", separator, "12B", prefix, "2".
        Label43.Text = curProject.SponsorAddress1 + Global.[Shared].StringDecoder3.DecodeString(490695132) + curProject.SponsorAddress1Nr + curProject.SponsorAddress1HousLetter + If(curProject.SponsorAddress1LetterAddition <> Global.[Shared].StringDecoder2.DecodeString(490695055), Global.Resources.StringDecoder2.Decode(1261222967) + curProject.SponsorAddress1LetterAddition, Global.[Shared].StringDecoder3.DecodeString(490695052))
        Label42.Text = curProject.SponsorAddress2
        Label40.Text = curProject.SponsorAddress1ZipCode
        Label38.Text = curProject.SponsorAddress1City
        Label36.Text = curProject.SponsorAddress1Country
        Label22.Text = curProject.LocationName
        Label20.Text = curProject.LocationAddress1 + Global.[Shared].StringDecryptor.DecodeString(1261222949) + curProject.LocationAddress1Nr + curProject.LocationAddress1HouseLetter + If(curProject.LocationAddress1LetterAddition <> Global.Resources.StringDecoder.GetString(1261222976), Global.[Shared].StringDecoder2.DecodeString(490695136) + curProject.LocationAddress1LetterAddition, Global.[Shared].StringDecryptor.DecodeString(1261222979))
        Label19.Text = curProject.LocationAddress2
        Label17.Text = curProject.LocationZipCode
        Label15.Text = curProject.LocationCity
        Label34.Text = curProject.LocationGemCode
        Label13.Text = curProject.LocationCountry
        Label10.Text = curProject.SecurityLevel

        Me.Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' FormLoad holds the wait cursor at this point, so the cursor is set to default while the
    ''' dialog is open and back to wait afterwards.
    ''' </summary>
    Private Sub ShowMonsternemersIfRequested()

        If strMonsternemersArray(1, 1) = Global.Resources.StringDecoder3.GetString(1261222982) And SetMonsternemersRequestByUser Then
            Cursor.Current = Cursors.Default

            Using frmMonsternemersOvernemen As New EntryForm

                frmMonsternemersOvernemen.ShowDialog()
            End Using

            Cursor.Current = Cursors.WaitCursor
        End If

        RefreshStatusLabels()
        Me.Menu = _mainMenu
    End Sub

    Private Sub SelectProjectIndex(ByVal intProjectIndex As Integer)
        ' The display member is set first, so the text the binding shows (and RefreshProjectSelection
        ' reads) is already the project's own field.
        SelectionComboBox.DisplayMember = Global.Resources.StringDecoder.GetString(1261222969)
        SelectionComboBox.DataSource = myB2B6Data.Projects
        ' Callers pass 0, so myB2B6Data.Projects must hold at least one entry. Otherwise setting
        ' SelectedIndex throws.
        SelectionComboBox.SelectedIndex = intProjectIndex

        Me.Menu = _mainMenu

    End Sub

    Public Sub ClearForm()
        FileNameLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)

        ' The DataSource must be removed before Items.Clear, because the items of a bound ComboBox
        ' cannot be changed.
        SelectionComboBox.DataSource = Nothing
        SelectionComboBox.Items.Clear()
        SelectionComboBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)

        ProjectNumberLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
        FieldWorkOfficeLabel.Text = Global.[Shared].StringDecoder.Decode(490695054)
        ActionButton.Visible = True


        Label7.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        Label5.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
        Label3.Text = Global.[Shared].StringDecoder.Decode(490695054)

        ProjectLeaderLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490695055)
        ProjectLeaderMobileLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979)
        Label26.Text = Global.Resources.StringDecoder3.GetString(1261222982)
        Label25.Text = Global.Resources.StringDecoder.GetString(1261222976)

        Label22.Text = Global.Resources.CharTable.Decrypt(1261222980)
        Label20.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        Label19.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
        Label17.Text = Global.[Shared].StringDecoder.Decode(490695054)
        Label15.Text = Global.[Shared].StringDecoder2.DecodeString(490695055)
        Label13.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979)

        Label10.Text = Global.Resources.StringDecoder3.GetString(1261222982)

    End Sub

    ''' <summary>
    ''' Button1 is hidden only when the research-type label equals this resource string.
    ''' </summary>
    Private Sub ToggleSecondaryPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label32.TextChanged

        If Label32.Text = Global.Resources.CharTable.Decrypt(1261222980) Then
            Button1.Visible = False
        Else
            Button1.Visible = True
        End If

    End Sub

    Private Sub ShowFieldValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox(Label32.Text, MsgBoxStyle.Information, strDialogTitle)
    End Sub

    ''' <summary>
    ''' The second dialog opens only if blnCloseCallingForm is still False after the first dialog
    ''' closes. The flag is reset afterwards so the next call starts from False.
    ''' </summary>
    Private Sub OnAddSamplerClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSamplerMenuItem.Click

        Using frmMonsternemersOvernemen As New EntryForm

            frmMonsternemersOvernemen.ShowDialog()
        End Using

        If Not blnCloseCallingForm Then
            Using frmGegevensOpdrachtgever As New MonsterNameForm

                frmGegevensOpdrachtgever.ShowDialog()
            End Using
        End If

        blnCloseCallingForm = False

        RefreshStatusLabels()

        Me.Menu = _mainMenu
    End Sub

    Private Sub OnEditSamplersClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSamplersMenuItem.Click

        ' The first sampler entry chooses the form. SmartFieldForm opens when the entry differs
        ' from the resource string, and EntryForm opens otherwise.
        If strMonsternemersArray(1, 1) <> Global.[Shared].StringDecoder2.DecodeString(490695055) Then
            Using tmpfrmMonsterhouders As New SmartFieldForm

                tmpfrmMonsterhouders.ShowDialog()

            End Using
        Else
            Using frmMonsternemersOvernemen As New EntryForm

                frmMonsternemersOvernemen.ShowDialog()
            End Using

        End If


        blnCloseCallingForm = False


        RefreshStatusLabels()
        Me.Menu = _mainMenu
    End Sub

    Private Sub OnChooseSamplersClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChooseSamplersMenuItem.Click

        If strMonsternemersArray(1, 1) <> Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            Using frmProjectleider As New MonsterNameForm


                frmProjectleider.ShowDialog()
            End Using
        Else
            ' EntryForm is cleared before it is shown, so it opens empty.
            Using frmProjectleider As New EntryForm
                frmProjectleider.ClearForm()
                frmProjectleider.ShowDialog()
            End Using

        End If

        blnCloseCallingForm = False

        RefreshStatusLabels()

        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Row indices 1, 2 and 11 of the first column are read. FirstLabel shows entry (2,1) only when
    ''' entry (11,1) equals the resource string; otherwise it shows a fixed resource string.
    ''' </summary>
    Private Sub RefreshStatusLabels()

        SecondLabel.Text = strMonsternemersArray(1, 1)

        If strMonsternemersArray(11, 1) <> Global.Resources.StringDecoder.GetString(1261222979) Then
            FirstLabel.Text = Global.Resources.StringDecoder3.GetString(1261222982)
        Else
            FirstLabel.Text = strMonsternemersArray(2, 1)
        End If

        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Prompts only when blnCurrentDataChanged is True; otherwise dModalReturnValue stays 0 and the
    ''' method only resets the data. If both comparisons on strFilespec hold, both prompts appear
    ''' and only the second answer counts.
    ''' </summary>
    Private Sub OnNewDataFileClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewDataFileMenuItem.Click

        Dim dModalReturnValue As Double

        If blnCurrentDataChanged = True Then

            If strFilespec = Global.Resources.StringDecoder.GetString(1261222976) Then
                dModalReturnValue = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder3.GetString(1261222949), Global.[Shared].StringDecoder.Decode(490695156), strDialogTitle)
            End If

            If strFilespec <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                dModalReturnValue = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.CharTable.Decrypt(1261222956) + strFilespec + Global.[Shared].StringDecoder3.DecodeString(490695135), Global.[Shared].StringDecoder2.DecodeString(490695103), strDialogTitle)
            End If

        End If

        ' On answer 6 a project is picked first when strFilespec matches the resource string. The
        ' data is then saved if blnSaveDataFile is True, and reset only when the save succeeded;
        ' otherwise the current data is kept.
        If dModalReturnValue = MsgBoxResult.Yes Then

            If strFilespec = Global.Resources.StringDecoder.GetString(1261222976) Then
                PickProject()
            End If

            If blnSaveDataFile Then
                If TrySaveData() Then
                    ResetToNewData()
                End If
            End If

        End If

        ' Answer 7 discards the changes by resetting. The same reset runs when nothing had
        ' changed.
        If dModalReturnValue = MsgBoxResult.No Or Not blnCurrentDataChanged Then
            ResetToNewData()
        End If

        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu
    End Sub

End Class
End Namespace

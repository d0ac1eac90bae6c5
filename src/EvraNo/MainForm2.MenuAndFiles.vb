Option Strict On
Option Explicit On

Imports System.IO
Imports System.Xml.Serialization
Imports [Shared]

Namespace EvraNo
Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form


#Region " Menu events "
    '=========================================================================
    ' Menu events
    '=========================================================================
    Private Sub OnOpenDataFileClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenDataFileMenuItem.Click

        ' iBtn stays at its default of zero when no prompt is shown, so the blnCurrentDataChanged
        ' checks further down decide the path in that case.
        Dim iBtn As Double
        ' A prompt appears only when there are unsaved changes. Which prompt depends on whether
        ' the file spec equals the value ResetToNewData assigns to it.
        If SharedState.blnCurrentDataChanged = True Then
            If SharedState.strFilespec = Resources.CharTable.Decrypt(1261222980) Then
                iBtn = DrillingHelpers.CloseMessagePanel(Me, Resources.StringDecoder.GetString(1261222968), [Shared].StringDecoder2.DecodeString(490695103), SharedState.strDialogTitle)
            End If
            ' This second prompt puts the current file spec inside its message text.
            If SharedState.strFilespec <> [Shared].StringDecoder3.DecodeString(490695052) Then
                iBtn = DrillingHelpers.CloseMessagePanel(Me, Resources.StringDecoder2.Decode(1261222966) & SharedState.strFilespec & [Shared].StringDecoder.Decode(490695159), [Shared].StringDecryptor.DecodeString(1261223017), SharedState.strDialogTitle)
            End If
        End If
        ' On Yes, a spec equal to ResetToNewData's value goes through PickProject, which sets
        ' blnSaveDataFile from the save dialog. Any other spec forces the flag on.
        If iBtn = MsgBoxResult.Yes Then
            If SharedState.strFilespec = Resources.CharTable.Decrypt(1261222980) Then
                PickProject()
            Else
                SharedState.blnSaveDataFile = True
            End If
            ' Saves only when a name was confirmed. After a successful save RefreshForm opens the
            ' file browser so another data file can be loaded.
            If SharedState.blnSaveDataFile = True Then
                If TrySaveData() Then
                    RefreshForm()
                End If
            End If
        End If
        ' Answering No, or having no changes at all, goes straight to RefreshForm without saving.
        If iBtn = MsgBoxResult.No Or Not SharedState.blnCurrentDataChanged Then
            RefreshForm()
        End If
        ' Cursor and menu are restored on every path through the handler.
        Cursor.Current = Cursors.Default
        Menu = _mainMenu

    End Sub

    Private Sub OnExitClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        Close()
        Menu = _mainMenu
    End Sub


    ''' <summary>
    ''' Saves without a confirmation prompt. When the spec matches the first compared value,
    ''' PickProject runs first. TrySaveData is called only if the spec then differs from the second
    ''' compared value.
    ''' </summary>
    Public Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click

        If SharedState.strFilespec = [Shared].StringDecoder.Decode(490695054) Then
            PickProject()
        End If
        If SharedState.strFilespec <> [Shared].StringDecryptor.DecodeString(1261222979) Then
            ' Wait cursor is shown only around the save and reset below on every path.
            Cursor.Current = Cursors.WaitCursor
            TrySaveData()
        End If
        Cursor.Current = Cursors.Default
        Menu = _mainMenu

    End Sub


    ''' <summary>
    ''' Always asks for a name through PickProject. It then saves only if that dialog set
    ''' blnSaveDataFile and the spec differs from the compared value.
    ''' </summary>
    Private Sub OnSaveAsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsMenuItem.Click
        PickProject()
        If SharedState.strFilespec <> [Shared].StringDecoder.Decode(490695054) And SharedState.blnSaveDataFile = True Then
            TrySaveData()
        End If
        Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub


    ''' <summary>
    ''' EmailForm opens only when ConfirmDiscardChanges returns True. The Using block disposes the
    ''' form after its modal dialog closes.
    ''' </summary>
    Private Sub OnSendByEmailClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVerzendenPerEmail.Click
        If ConfirmDiscardChanges() Then
            Using frm As New EmailForm
                frm.curProject = curProject
                frm.ShowDialog()
            End Using
        End If
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Returns True when the caller may go on. Cancel or No returns False. Yes saves, asking for a
    ''' name first if needed, then asks a second question. Every False result shows one warning
    ''' message before returning.
    ''' </summary>
    Private Function ConfirmDiscardChanges() As Boolean
        Dim iBtn As Double
        ' Starts as True, so the caller may continue whenever neither condition below triggers a
        ' prompt.
        Dim blnResult As Boolean = True

        If SharedState.strFilespec = Resources.StringDecoder3.GetString(1261222982) Or SharedState.blnCurrentDataChanged Then
            iBtn = DrillingHelpers.CloseMessagePanel(Me, Resources.CharTable.Decrypt(1261222959), [Shared].StringDecryptor.DecodeString(1261223017), SharedState.strDialogTitle)
            If iBtn = MsgBoxResult.Cancel Or iBtn = MsgBoxResult.No Then
                blnResult = False
            End If
            If iBtn = MsgBoxResult.Yes Then
                If SharedState.strFilespec = Resources.CharTable.Decrypt(1261222980) Then
                    PickProject()
                End If
                ' If the spec matches this value after PickProject, nothing is saved and the
                ' result is False.
                If SharedState.strFilespec = [Shared].StringDecoder3.DecodeString(490695052) Then
                    blnResult = False
                Else
                    Cursor.Current = Cursors.WaitCursor
                    ' A failed save returns False without asking the second question.
                    If TrySaveData() Then
                        Cursor.Current = Cursors.Default
                        ' Second question after a successful save. No or Cancel turns the result
                        ' to False, and Yes keeps it True.
                        Dim iBtnNext As Double = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder2.DecodeString(490695139), Resources.StringDecoder2.Decode(1261222961), SharedState.strDialogTitle)
                        If iBtnNext = MsgBoxResult.Cancel Or iBtnNext = MsgBoxResult.No Then
                            blnResult = False
                        End If
                        If iBtnNext = MsgBoxResult.Yes Then
                            blnResult = True
                        End If
                    Else
                        blnResult = False
                    End If
                End If
                Cursor.Current = Cursors.Default
            End If
        End If

        ' Every refusal ends in this single exclamation message, so callers show none of their
        ' own.
        If Not blnResult Then
            MsgBox(Resources.StringDecoder3.GetString(1261222948), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        End If
        Return blnResult
    End Function
#End Region


#Region "MIP events of form MainForm2"
    Private Sub OnCloseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseMenuItem.Click
        Close()
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' New project
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnNewProjectClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewProjectMenuItem.Click
        ' New ID is the highest existing ID plus one. For example, IDs 1, 4 and 2 give 5. With no
        ' Projects list the new ID is 1.
        Dim newProjectNr As Integer = 0
        'Highest project ID so far
        If SharedState.myB2B6Data.Projects IsNot Nothing Then
            For Each row As B2B6DataProject In SharedState.myB2B6Data.Projects
                If row.ID > newProjectNr Then
                    newProjectNr = row.ID
                End If
            Next
        End If
        newProjectNr = newProjectNr + 1

        'Add new project
        Dim item As New B2B6DataProject
        item.ID = newProjectNr
        ' Project number is a decoded prefix followed by the new ID, e.g. the prefix then "5".
        item.ProjectNumber = Resources.StringDecoder3.GetString(1261222951) & newProjectNr.ToString
        SharedState.myB2B6Data.AddProject(item, False)
        ClearForm()
        FileNameLabel.Text = SharedState.strFilename
        ' Selects the last index of Projects, then reads the combo text back as an integer ID to
        ' set curProject. CInt throws if that text is not numeric.
        SelectProjectIndex(SharedState.myB2B6Data.Projects.Count - 1)
        SelectProjectById(CInt(SelectionComboBox.Text))
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Edit projects
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnEditProjectsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditProjectMenuItem.Click

        ShowProjectEditor()
        Menu = _mainMenu
    End Sub


    ''' <summary>
    ''' Project summary
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnSummaryClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

        ' Wait cursor covers construction of the summary form. The value 2 for intSamenvattingType
        ' is passed on unchanged.
        Cursor.Current = Cursors.WaitCursor

        Using frmH As New ProjectInfoForm
            frmH.curProject = curProject
            frmH.intSamenvattingType = 2
            frmH.ShowDialog()
        End Using

        Menu = _mainMenu

    End Sub

#End Region

#Region "MBR procedures for form MainForm2"

    ''' <summary>
    ''' Scans every project and sets curProject to the one whose ID matches. With duplicate IDs the
    ''' last match wins. With no match, curProject keeps its previous value.
    ''' </summary>
    Private Sub SelectProjectById(ByVal prjNr As Integer)

        If SharedState.myB2B6Data.Projects IsNot Nothing Then
            For Each row As B2B6DataProject In SharedState.myB2B6Data.Projects
                If row.ID = prjNr Then
                    curProject = row
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Edits curProject modally, then FillFormFromProject reloads the screen so the edits are
    ''' shown.
    ''' </summary>
    Private Sub ShowProjectEditor()
        Using frm As New SmartFieldForm2
            frm.curProject = curProject
            frm.ShowDialog()
        End Using
        FillFormFromProject()
    End Sub

    ''' <summary>
    ''' Start with new, empty project data
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetToNewData()
        'Create a new datafile
        SharedState.strFilespec = Resources.CharTable.Decrypt(1261222980)
        ' Location, folder and file name are reset to decoded defaults. The filespec value set
        ' just above is the one OnOpenDataFileClick and ConfirmDiscardChanges compare against
        ' before calling PickProject.
        SharedState.strLocation = [Shared].StringDecoder3.DecodeString(490695052)
        SharedState.strFolder = [Shared].StringDecoder2.DecodeString(490695055)
        SharedState.strFilename = Resources.StringDecoder3.GetString(1261222982)

        ClearForm()

        ' Old data is dropped and replaced by a fresh B2B6Data before the default project is
        ' added.
        SharedState.myB2B6Data = Nothing
        curProject = Nothing
        SharedState.myB2B6Data = New B2B6Data

        curProject = New B2B6DataProject

        ' Warnings and free-field language are set up again for the new data set.
        SharedState.InitializeWarnings()
        SharedState.SetFreeFieldLanguage()

        'Default entry for new project
        curProject.ID = 1
        ' Default project gets ID 1 and a decoded number. It is added as the only project and
        ' selected at index 0.
        curProject.ProjectNumber = Resources.CharTable.Decrypt(1261222958)
        SharedState.myB2B6Data.AddProject(curProject, False)

        SelectProjectIndex(0)

        ' Clears recovery data, as RefreshForm also does after a successful load.
        DrillingHelpers.ClearRecoveryData()

    End Sub
#Region "mbr0315 File operations"
    ''' <summary>
    ''' Prompt for save of current data file and close it
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CloseCurrentData() As Boolean
        ' Returns True when the current data was closed. Yes saves, after PickProject if needed.
        ' No, or having no changes, drops the data unsaved. Cancel returns False. A cancelled
        ' PickProject after Yes also leaves the result False.
        Dim iBtn As Double
        Dim blnResult As Boolean

        If SharedState.blnCurrentDataChanged = True Then
            If SharedState.strFilespec = [Shared].StringDecryptor.DecodeString(1261222979) Then
                iBtn = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder2.DecodeString(490695138), Resources.StringDecoder2.Decode(1261222961), SharedState.strDialogTitle)
            End If
            If SharedState.strFilespec <> Resources.StringDecoder.GetString(1261222976) Then
                iBtn = DrillingHelpers.CloseMessagePanel(Me, Resources.StringDecoder3.GetString(1261222950) & SharedState.strFilespec & Resources.CharTable.Decrypt(1261222953), [Shared].StringDecoder3.DecodeString(490695134), SharedState.strDialogTitle)
            End If
        End If
        If iBtn = MsgBoxResult.Yes Then
            If SharedState.strFilespec = [Shared].StringDecryptor.DecodeString(1261222979) Then
                PickProject()
            Else
                SharedState.blnSaveDataFile = True
            End If
            If SharedState.blnSaveDataFile = True Then
                ' The spec is reset and the data dropped only when TrySaveData succeeded.
                If TrySaveData() Then
                    SharedState.strFilespec = Resources.StringDecoder2.Decode(1261222983)
                    SharedState.myB2B6Data = Nothing
                    ClearForm()
                    blnResult = True
                End If
            End If
        End If
        If iBtn = MsgBoxResult.No Or Not SharedState.blnCurrentDataChanged Then
            SharedState.strFilespec = [Shared].StringDecoder.Decode(490695054)
            SharedState.myB2B6Data = Nothing
            ClearForm()
            blnResult = True
        End If
        ' Cancel overrides any earlier result with False.
        If iBtn = MsgBoxResult.Cancel Then
            blnResult = False
        End If
        Return blnResult
    End Function

    ''' <summary>
    ''' Choose the project and file name to save under
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PickProject()
        ' Prefills FileSaveForm. The first project passing IsLowestIdProject supplies the name
        ' when the file name equals the first compared value. The current file name replaces it
        ' when it differs from the second. First throws InvalidOperationException if no project
        ' passes.
        Using frm As New FileSaveForm
            frm.ClearForm()
            Dim firstProject As B2B6DataProject
            Dim query As IEnumerable(Of B2B6DataProject) = SharedState.myB2B6Data.Projects.Where(AddressOf IsLowestIdProject).Select(AddressOf ProjectIdentity)
            firstProject = query.First()
            If SharedState.strFilename = [Shared].StringDecoder3.DecodeString(490695052) Then frm.NameTextBox.Text = firstProject.ProjectNumber
            If SharedState.strFilename <> Resources.StringDecoder.GetString(1261222976) Then frm.NameTextBox.Text = SharedState.strFilename
            frm.ShowDialog()
            ' OK sets blnSaveDataFile and shows the file name. Any other result clears the flag,
            ' so callers skip TrySaveData.
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                FileNameLabel.Text = SharedState.strFilename
                SharedState.blnSaveDataFile = True
            Else
                SharedState.blnSaveDataFile = False
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Filter for PickProject: True for the project with the lowest ID.
    ''' </summary>
    Private Function IsLowestIdProject(ByVal project As B2B6DataProject) As Boolean
        Return project.ID = SharedState.myB2B6Data.Projects.Min(Function(p As B2B6DataProject) p.ID)
    End Function

    ''' <summary>
    ''' Projection for PickProject: the project itself.
    ''' </summary>
    Private Function ProjectIdentity(ByVal project As B2B6DataProject) As B2B6DataProject
        Return project
    End Function

    ''' <summary>
    ''' Open a data file and show its projects
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshForm()
        ' Combo box is hidden during browsing and loading, and shown again at the end on every
        ' path.
        SelectionComboBox.Visible = False
        BrowseForDataFile()
        ' A cancelled browse appends a decoded suffix to the spec. This test compares the last
        ' four characters, e.g. Mid(spec, 9, 4) for a 12-character spec. The else branch strips
        ' four characters again.
        If SharedState.strFilespec <> [Shared].StringDecoder2.DecodeString(490695055) And Mid(SharedState.strFilespec, Len(SharedState.strFilespec) - 3, 4) <> [Shared].StringDecoder2.DecodeString(490695165) Then
            ' A loaded file without Projects gets a default project with ID 1. The first project
            ' is then selected, filled into the form, and extra labs are loaded. A failed load
            ' falls back to ResetToNewData.
            If LoadDataFile() Then
                If SharedState.myB2B6Data.Projects Is Nothing Then
                    curProject = New B2B6DataProject
                    curProject.ID = 1
                    SharedState.myB2B6Data.AddProject(curProject, False)
                End If
                SelectProjectIndex(0)
                SelectProjectById(CInt(SelectionComboBox.Text))
                FillFormFromProject()
                DrillingHelpers.LoadAdditionalLabs()
                DrillingHelpers.ClearRecoveryData()
            Else
                ResetToNewData()
            End If
            ' Status labels are refreshed after both a successful load and the reset fallback.
            RefreshStatusLabels()
        Else
            SharedState.strFilespec = Mid(SharedState.strFilespec, 1, Len(SharedState.strFilespec) - 4)
        End If
        SelectionComboBox.Visible = True
    End Sub

#Region "mbr0317 Handle open data file actions."
    ''' <summary>
    ''' Open data file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BrowseForDataFile()
        ' On OK, drops the current data and splits FileName into file name, location and folder by
        ' scanning characters. On cancel, appends the suffix RefreshForm looks for.
        Dim strCharacter As String

        Using dlgOpenFile1 As New OpenFileDialog
            dlgOpenFile1.Filter = [Shared].StringDecryptor.DecodeString(1261222948)

            If dlgOpenFile1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                SharedState.strFilespec = [Shared].StringDecoder2.DecodeString(490695055)
                SharedState.myB2B6Data = Nothing
                ClearForm()

                'Gets filename
                Dim loopCounter As Integer = Len(dlgOpenFile1.FileName)
                ' Walks back from the last character until the separator. For a 10-character path
                ' with its last separator at position 4, loopCounter ends at 3 and fileNameLength
                ' at 7. Mid(path, 5, 7) then returns positions 5 to 10.
                Dim fileNameLength As Integer = 0
                strCharacter = Resources.StringDecoder2.Decode(1261222983)
                Do Until strCharacter = Resources.StringDecoder2.Decode(1261222960) Or loopCounter <= 0
                    strCharacter = Mid(dlgOpenFile1.FileName, loopCounter, 1)
                    loopCounter = loopCounter - 1
                    fileNameLength = fileNameLength + 1
                Loop
                SharedState.strFilespec = dlgOpenFile1.FileName
                SharedState.strFilename = Mid(dlgOpenFile1.FileName, (loopCounter + 2), fileNameLength)

                'Gets location
                loopCounter = 2
                ' Reads forward from position 2 until the separator. If it is first found at
                ' position 6, loopCounter ends at 7 and Mid(spec, 2, 4) returns positions 2 to 5.
                strCharacter = [Shared].StringDecoder.Decode(490695054)
                Do Until strCharacter = Resources.StringDecoder2.Decode(1261222960)
                    strCharacter = Mid(SharedState.strFilespec, loopCounter, 1)
                    loopCounter = loopCounter + 1
                Loop
                SharedState.strLocation = Mid(SharedState.strFilespec, 2, loopCounter - 3)

                'Gets folder
                If Len(SharedState.strFilespec) - Len(SharedState.strLocation) - Len(SharedState.strFilename) - 3 > 0 Then
                    ' Folder lies between location and file name. With spec length 20, location 4
                    ' and file name 6, it starts at 7 with length 20-4-6-3 = 7, so positions 7 to
                    ' 13. With no room left, a decoded default is used.
                    SharedState.strFolder = Mid(SharedState.strFilespec, Len(SharedState.strLocation) + 3, Len(SharedState.strFilespec) - Len(SharedState.strLocation) - Len(SharedState.strFilename) - 3)
                Else
                    SharedState.strFolder = Resources.CharTable.Decrypt(1261222980)
                End If

                FileNameLabel.Text = SharedState.strFilename

            Else
                ' This suffix marks a cancelled browse for RefreshForm, which removes it again.
                SharedState.strFilespec &= [Shared].StringDecoder2.DecodeString(490695165)
            End If
        End Using
    End Sub


    ''' <summary>
    ''' Open the data file
    ''' </summary>
    ''' <remarks></remarks>
    Private Function LoadDataFile() As Boolean
        ' Starts as False, so a spec equal to the compared value returns False and RefreshForm
        ' resets to new data. A Nothing result also returns False. An exception shows a critical
        ' message and clears the file name and its label. Only a successful load runs
        ' CheckVersion.
        Dim blnResult As Boolean
        If SharedState.strFilespec <> [Shared].StringDecoder3.DecodeString(490695052) Then
            Try
                SharedState.myB2B6Data = B2B6Data.FileLoad(SharedState.strFilespec)
                If SharedState.myB2B6Data IsNot Nothing Then
                    blnResult = True
                    SharedState.CheckVersion()
                Else
                    blnResult = False
                    Dim infoFileNotSuccesfullOpened As Integer = CInt([Shared].StringDecoder2.DecodeString(490695164))
                End If
            Catch ex As Exception
                MsgBox([Shared].StringDecoder3.DecodeString(490695129), MsgBoxStyle.Critical, SharedState.strDialogTitle)
                SharedState.strFilename = [Shared].StringDecoder2.DecodeString(490695055)
                FileNameLabel.Text = [Shared].StringDecoder2.DecodeString(490695055)
                blnResult = False
            End Try
        End If
        Return blnResult
    End Function

#End Region


#End Region

#End Region
End Class
End Namespace

Imports System.IO
Imports [Shared]

Namespace EvraNo
''' <summary>
''' Acts as the start screen, and each menu handler opens one modal form inside a Using block and
''' then puts MainMenu1 back as the form's Menu. The work cycle runs its steps in a fixed order
''' before it shows MainForm2 modally. First it stops if a second running copy is detected. Then it
''' asks about auto-recovery and missing sampler data, passes the answers to MainForm2 through its
''' request flags, and warns about other running applications. Several handlers read and reset the
''' shared values in SharedState, chiefly strMonsternemersArray and blnCloseCallingForm. A
''' low-priority background thread drains the GPS serial port buffer once a second until the port
''' closes or a read fails; StopComportCleaningThread and the CloseGpsComportTimer tick stop it.
''' </summary>
Public Class MainForm

#Region "globally accessible variables"
    ' This variable will contain the thread that cleans the GPS comport buffer
    Dim thrReadGpsData As Threading.Thread
#End Region

    ''' <summary>
    ''' With automatic scaling turned off, layout depends on the designer's fixed 240 by 268 sizes.
    ''' The work cycle starts at once unless the command parameter is "EmAtt" or a recovery is
    ''' pending; in those cases the user starts it by tapping picStart.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Showing busy cursor to the user
        Cursor.Current = Cursors.WaitCursor

        'Telling the system that the resizing has to be handled by me for all supported resolutions
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.None

        ' Hide the keyboard when a control gets the focus or a menu pops up
        Me.AddScanInputHandlers()

        'Adapting the version number at the opening screen
        Me.lblVersie.Text = Global.[Shared].StringDecoder.Decode(490695096)

        'If the program has been opened from an email attachment, the main screen is not opened here
        If SharedState.strCommandParameters <> "EmAtt" Then

            'Open the main screen directly when no recovery is pending
            If Not DrillingHelpers.IsRecoveryPending() Then
                ' The start screen is shown first so it stays visible behind the modal work
                ' screen; cmdVerwerkingscyclus returns only after that dialog has closed.
                Me.Show()
                Call cmdVerwerkingscyclus(sender, e)
            End If

        End If

        'Showing normal cursor
        Cursor.Current = Cursors.Default
        ' Every handler in this form ends with this same assignment, so MainMenu1 is back in place
        ' after any dialog.
        Me.Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Only the answer to the last question asked reaches the Cancel test, because ReturnValue is
    ''' overwritten by each question. An earlier Cancel on the recovery question is lost if the
    ''' sampler question follows.
    ''' </summary>
    Private Sub cmdVerwerkingscyclus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picStart.Click

        'Showing busy cursor to the user
        Cursor.Current = Cursors.WaitCursor

        'Answer of the user to the last question
        Dim ReturnValue As Double

        'Check if the application is already running
        If IsApplicationAlreadyRunning() Then

            ' Application.Exit does not return early from this method, so the cursor and menu
            ' lines at the end still run.
            MsgBox("Warning : You do not have a valid installation of the software, the application will quit.", MsgBoxStyle.Critical, SharedState.strDialogTitle)

            'Showing normal cursor
            Cursor.Current = Cursors.Default

            'Closing the application
            Application.Exit()

        Else

            ' MainForm2 is created before the questions so that the answers can be set on its
            ' RecoveryRequestByUser and SetMonsternemersRequestByUser flags before ShowDialog.
            ' It is the default instance, so My.Forms.MainForm2 is the work screen on display.
            ' Using disposes it once the dialog returns.
            Using newMain As MainForm2 = My.Forms.MainForm2

                ' Check if a recovery file is present
                If DrillingHelpers.IsRecoveryPending() And File.Exists(SharedState.strBestandEnc) Then

                    ' The question is asked only when a recovery is pending and the file named by
                    ' strBestandEnc exists. Its last write time is shown in the device's default
                    ' date format.
                    Dim strFileDate As String = File.GetLastWriteTime(SharedState.strBestandEnc).ToString

                    'Showing normal cursor
                    Cursor.Current = Cursors.Default

                    'Asking the question
                    ReturnValue = DrillingHelpers.CloseMessagePanel(Me, "Auto recovery file from " & strFileDate & " is present, do you want to restore all data?", Global.Resources.StringDecoder2.Decode(1261223026), SharedState.strDialogTitle)

                    'User confirms
                    If ReturnValue = vbYes Then newMain.RecoveryRequestByUser = True

                    'Showing busy cursor to the user
                    Cursor.Current = Cursors.WaitCursor

                End If

                'Indicate which master data is present if any.
                If SharedState.strMonsternemersArray(1, 1) = "None" Then

                    'Showing normal cursor 
                    Cursor.Current = Cursors.Default

                    'Asking the question
                    ReturnValue = DrillingHelpers.CloseMessagePanel(Me, "No master data (monsternemers) are present. A new set will be created.", Global.[Shared].StringDecryptor.DecodeString(1261223017), SharedState.strDialogTitle)

                    'User confirms
                    If ReturnValue = vbYes Then newMain.SetMonsternemersRequestByUser = True
                End If

                'Warn the user about other running applications
                Call CheckOtherRunningApplications()

                ' MsgBoxResult.Cancel is 2. When neither question is asked, ReturnValue stays 0,
                ' so 0 <> 2 and the work screen opens; any answer but Cancel opens it too.
                If ReturnValue <> MsgBoxResult.Cancel Then

                    ' This call blocks until MainForm2 closes. The timer below is disabled even
                    ' when the dialog was skipped.
                    newMain.ShowDialog()

                End If

                'Disable GPS COMPORT watchdog Timer
                newMain.Timer1.Enabled = False

            End Using

        End If

        'Showing normal cursor
        Cursor.Current = Cursors.Default
        Me.Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' The receiver is reset on every close of the settings form, whatever the user chose, because
    ''' no dialog result is checked.
    ''' </summary>
    Private Sub cmdGPS(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGpsSettings.Click

        Using newMain As New GpsSettingsForm

            ' Open/show the GPS scherm 
            newMain.ShowDialog()

            ' Reset the GPS receiver after the connection settings may have changed
            DrillingHelpers.ResetReceiver()

        End Using

        ' Set the main menu
        Me.Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Opens the e-mail settings modally; nothing is read back from the form afterwards.
    ''' </summary>
    Private Sub cmdEmail(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEmailSettings.Click

        Using newMain As New SettingsForm
            newMain.ShowDialog()
        End Using
        ' Set the main menu
        Me.Menu = MainMenu1

    End Sub

    Private Sub cmdGbrSettings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiverseBoorstaatSettings.Click

        Using newMain As New MiscSettingsForm
            ' curProject is cleared before the form is shown, so the form opens with no project
            ' attached.
            newMain.curProject = Nothing

            newMain.ShowDialog()

        End Using
        ' Set the main menu
        Me.Menu = MainMenu1

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

        'Asking the question
        Dim ReturnValue As Double
        ' The question goes through the shared message panel. Only vbYes (6) ends the application,
        ' and any other answer leaves the start screen open with its menu restored.
        ReturnValue = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder2.Decode(1261223037), Global.Resources.StringDecoder3.GetString(1261223012), SharedState.strDialogTitle)

        'User confirms
        If ReturnValue = vbYes Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Application.Exit()
        End If

        Me.Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Wired to cmdAbout.Click despite its name, so this shows the About window modally.
    ''' </summary>
    Private Sub cmdBoorstaatSetting(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click

        Using newMain As New AboutForm

            'Open the about window
            newMain.ShowDialog()

        End Using

        ' Set the main menu
        Me.Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Wired to cmdGebruikersToevoegen. EntryForm is shown first, then MonsterNameForm unless
    ''' SharedState.blnCloseCallingForm is True once EntryForm has closed. The flag is reset to
    ''' False afterwards so that a leftover True cannot skip the selection screen next time.
    ''' </summary>
    Private Sub cmdTaalSetting(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGebruikersToevoegen.Click

        Using newMain As New EntryForm

            ' Open/show the entry screen
            newMain.ShowDialog()

        End Using

        'Open the selection screen unless the calling form has to be closed
        If SharedState.blnCloseCallingForm = False Then

            Using newMain As New MonsterNameForm
                newMain.ShowDialog()
            End Using
        End If

        'common submenu after an action 
        SharedState.blnCloseCallingForm = False
        Me.Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' The value "None" in strMonsternemersArray(1, 1) marks that there is no sampler data, so
    ''' EntryForm is shown instead of SmartFieldForm. Both paths reset blnCloseCallingForm.
    ''' </summary>
    Private Sub cmdUserToevoegen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGebruikersBewerken.Click

        If SharedState.strMonsternemersArray(1, 1) <> "None" Then

            Using newMain As New SmartFieldForm
                newMain.ShowDialog()
            End Using

        Else

            Using newMain As New EntryForm

                newMain.ShowDialog()

            End Using

        End If

        'common submenu after an action 
        SharedState.blnCloseCallingForm = False
        Me.Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' Shows MonsterNameForm when sampler data exists. Otherwise a new EntryForm is cleared with
    ''' ClearForm before it is shown.
    ''' </summary>
    Private Sub cmdUserAanpassen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGebruikersSelecteren.Click

        If SharedState.strMonsternemersArray(1, 1) <> "None" Then

            Using newMain As New MonsterNameForm
                newMain.ShowDialog()
            End Using

        Else

            Using newMain As New EntryForm
                newMain.ClearForm()
                newMain.ShowDialog()
            End Using

        End If

        'Common submenu after an action 
        SharedState.blnCloseCallingForm = False

        'other menu after  
        Me.Menu = MainMenu1

    End Sub

    ''' <summary>
    ''' The timer disables itself first, so it fires only once per enabling, after 300000 ms (five
    ''' minutes). The cleaning thread is stopped before the port is closed, so it is not reading
    ''' while the port goes down.
    ''' </summary>
    Private Sub CloseGpsComportTimerTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles CloseGpsComportTimer.Tick

        ' Stop watchdog timer
        Me.CloseGpsComportTimer.Enabled = False

        ' Stop reading thread
        StopComportCleaningThread()

        'Close the gps connection
        DrillingHelpers.ClosePort()

        ' Set new menu
        Me.Menu = MainMenu1


    End Sub
#Region "unsorted code haven't look tet what it is"
    ''' <summary>
    ''' Does nothing when SerialGpsPort is closed. When the port is open, a new thread is stored in
    ''' thrReadGpsData, which StopComportCleaningThread later aborts.
    ''' </summary>
    Public Sub StartThreadCleaningComportData()

        ' ------------------------------------------------------------------------------------------
        ' Start GPS Buffer Flushing Thread
        ' During OPEN COMPORT, IO_WRITE TO COMPORT and CLOSE COMPORT, several APP_Commands
        ' are located in the Serial Port Buffer, giving us bogus data. This thread will take
        ' care of the cleaning of that Serial Port Buffer.

        ' Flush the comport buffer if the comport is open
        If SerialGpsPort.IsOpen = True Then

            System.Diagnostics.Debug.WriteLine(Global.[Shared].StringDecoder.Decode(490695099))

            ' Re-initialize our GPS Reader Thread:
            ' -------------------------------------------------------

            thrReadGpsData = New Threading.Thread(AddressOf ReadGps)

            ' Run the refresh of the thread as background (i.e. keep the app running
            ' even if the thread is handling data reading)
            thrReadGpsData.IsBackground = True

            ' Set lowest priority of the data reading
            thrReadGpsData.Priority = Threading.ThreadPriority.Lowest

            ' Start thread
            thrReadGpsData.Start()

        End If

    End Sub

    ''' <summary>
    ''' Abort ends ReadGps wherever it is, most often inside Sleep. The field is cleared so a
    ''' repeated call only writes the debug line.
    ''' </summary>
    Public Sub StopComportCleaningThread()

        ' Kill GPS Buffer cleaning thread (should already be instantly killed after COMPORT.CLOSE
        ' but this is just a safeguard).

        Debug.WriteLine(Global.Resources.StringDecoder.GetString(1261223038))

        ' Shutdown our GPS Reader thread
        If Not thrReadGpsData Is Nothing Then

            thrReadGpsData.Abort()
            thrReadGpsData = Nothing

        End If

    End Sub

    ''' <summary>
    ''' On each pass the thread sleeps 1000 ms, then ReadExisting takes everything in the receive
    ''' buffer and discards it. The loop ends when the port is found closed, when a read throws, or
    ''' when the text read equals "EmAtt" exactly; in that last case the thread closes the port
    ''' itself.
    ''' </summary>
    Private Sub ReadGps()

        Debug.WriteLine(Global.Resources.CharTable.Decrypt(1261223009))

        ' ------------------------------------------------------------------------------------------
        ' GPS Buffer Cleaning thread
        ' During OPEN COMPORT, IO_WRITE TO COMPORT and CLOSE COMPORT, several APP_Commands
        ' are located in the Serial Port buffer, giving us bogus data. This thread will take
        ' care of the cleaning of that Serial Port Buffer.
        ' ------------------------------------------------------------------------------------------

        ' Loop counter
        Dim intLoopNumber As Integer

        ' Only clean the comport buffer if the comport is open
        Try

            ' An exception from IsOpen is swallowed and the loop is entered anyway; the IsOpen
            ' test inside the loop then decides whether to read.
            If SerialGpsPort.IsOpen = False Then
                Exit Sub
            End If

        Catch exc As Exception

        End Try

        ' Sleeptime in ms for the comport cleaner
        Const intSleepTime As Integer = 1000

        intLoopNumber = 0

        ' -------------------------------------------------------------------------------

        While True

            ' Update loop counter
            intLoopNumber += 1

            ' Wait before the next read
            Threading.Thread.Sleep(intSleepTime)

            ' Data present at serial port? => Check if we can read out some data
            If SerialGpsPort.IsOpen Then

                Try

                    ' ReadExisting returns only what is buffered at this moment, possibly an empty
                    ' string, and does not wait for more data.
                    Dim cmd As String = SerialGpsPort.ReadExisting()

                    ' Break cleaner-thread if the close command was detected
                    If (cmd = "EmAtt") Then

                        ' The port is closed from this background thread, so other code sees
                        ' IsOpen as False from now on.
                        SerialGpsPort.Close()

                        ' Break/abort out of reading process
                        Debug.WriteLine(Global.[Shared].StringDecryptor.DecodeString(1261223016))

                        Exit While
                    End If

                Catch exc As Exception

                    ' A failed read after the port was closed is expected, so the error line is
                    ' written only while the port is still open; both cases leave the loop.
                    If (SerialGpsPort.IsOpen) Then
                        ' An error has occured?
                        ' Comport connection desturection? Unable to read?
                        Debug.WriteLine(Global.[Shared].StringDecoder.Decode(490695098))
                    End If

                    '-> Exit thread

                    Debug.WriteLine(Global.Resources.StringDecoder3.GetString(1261223015))
                    Exit While

                End Try

            Else

                '-> Exit thread
                Debug.WriteLine(Global.[Shared].StringDecoder2.DecodeString(490695083))
                Exit While

            End If

            ' End then loop reading COMPORT data
        End While

        ' An Abort from StopComportCleaningThread skips this line, because the abort exception is
        ' raised again at the end of any catch block.
        Debug.WriteLine(Global.[Shared].StringDecoder3.DecodeString(490695087))

    End Sub

    ''' <summary>
    ''' Only direct children of pnlAchtergrond are checked, and in the designer these are two
    ''' picture boxes and a label, none of the listed types. In practice the two Popup handlers are
    ''' what run HideKeyboard.
    ''' </summary>
    Private Sub AddScanInputHandlers()

        ' Loop through the controls and add the correct eventhandlers
        Dim item As Control

        For Each item In Me.pnlAchtergrond.Controls
            If TypeOf item Is TextBox Or _
                TypeOf item Is ComboBox Or _
                TypeOf item Is CheckBox Or _
                TypeOf item Is ListBox Or _
                TypeOf item Is Button Then
                AddHandler item.GotFocus, AddressOf HideKeyboard
            End If
        Next

        AddHandler cmdExit.Popup, AddressOf HideKeyboard
        AddHandler cmdMenu.Popup, AddressOf HideKeyboard

    End Sub

    ''' <summary>
    ''' Does not touch the SIP itself. When this form's message panel is visible, focus moves to its
    ''' OK button and cmdExit and cmdMenu are disabled. That panel is named after the form plus
    ''' "Menu", for example "MainFormMenu". When the panel has been disposed, the menu items are
    ''' enabled again.
    ''' </summary>
    Private Sub HideKeyboard(ByVal sender As Object, ByVal e As EventArgs)

        'Checks if the message panel still exists
        If SharedState.MessagePanel.IsDisposed = False Then

            'The message panel of this form is shown
            If SharedState.MessagePanel.Name = Me.Name.ToString + "Menu" And SharedState.MessagePanel.Visible = True Then

                'Give the focus to the OK button of the message panel
                Call DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                Call DrillingHelpers.DisableMenuItems(cmdExit, cmdMenu)

                Exit Sub

            End If

        Else

            Call DrillingHelpers.EnableMenuItems(cmdExit, cmdMenu)
            Exit Sub

        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Counts top windows whose ToString equals one fixed string. A count of 1 returns False and 2
    ''' or more returns True, and a null window list counts as zero.
    ''' </summary>
    Private Function IsApplicationAlreadyRunning() As Boolean

        Dim blnAlreadyRunning As Boolean = False

        'Count the top windows of this application
        Dim arrWindows() As Window = WindowHelper.EnumerateTopWindows()
        Dim intCount As Integer = 0

        If arrWindows IsNot Nothing Then
            For Each wndTop As Window In arrWindows
                If wndTop.ToString = Global.[Shared].StringDecoder2.DecodeString(490695082) Then
                    intCount += 1
                End If
            Next
        End If

        If intCount >= 2 Then
            blnAlreadyRunning = True
        End If

        Return blnAlreadyRunning

    End Function

    ''' <summary>
    ''' Counts top windows matching none of the eight fixed strings and appends each name to
    ''' strApplications, adding a separator first whenever the text so far is not "None". Two such
    ''' windows give no warning, while three or more show the list. The cursor is set to default for
    ''' the box and back to wait afterwards, because the caller is still busy.
    ''' </summary>
    Private Sub CheckOtherRunningApplications()

        'Collect the top windows of other applications
        Dim arrWindows() As Window = WindowHelper.EnumerateTopWindows()
        Dim strApplications As String = Global.[Shared].StringDecoder3.DecodeString(490695052)
        Dim intCount As Integer = 0

        If arrWindows IsNot Nothing Then
            For Each wndTop As Window In arrWindows
                If wndTop.ToString <> Global.Resources.StringDecoder.GetString(1261223033) And _
                    wndTop.ToString <> Global.Resources.StringDecoder3.GetString(1261223009) And _
                    wndTop.ToString <> Global.Resources.StringDecoder3.GetString(1261223008) And _
                    wndTop.ToString <> Global.Resources.StringDecoder3.GetString(1261223011) And _
                    wndTop.ToString <> Global.Resources.StringDecoder3.GetString(1261223010) And _
                    wndTop.ToString <> Global.Resources.StringDecoder3.GetString(1261223021) And _
                    wndTop.ToString <> Global.Resources.StringDecoder3.GetString(1261223020) And _
                    wndTop.ToString <> Global.Resources.StringDecoder3.GetString(1261223023) Then

                    intCount += 1

                    If strApplications <> "None" Then
                        strApplications &= Global.Resources.StringDecoder3.GetString(1261223022)
                    End If
                    strApplications &= wndTop.ToString

                End If
            Next
        End If

        'Warn the user when too many applications are running
        If intCount >= 3 Then
            Cursor.Current = Cursors.Default
            MsgBox(Global.Resources.StringDecoder2.Decode(1261223036) & strApplications & Global.Resources.StringDecoder.GetString(1261223032), MsgBoxStyle.Information, SharedState.strDialogTitle)
            Cursor.Current = Cursors.WaitCursor
        End If

    End Sub
#End Region


End Class
End Namespace

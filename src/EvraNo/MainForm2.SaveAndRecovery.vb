Imports System.IO
Imports System.Threading
Imports [Shared]

Namespace EvraNo
    Partial Public Class MainForm2
        Inherits Form

        ''' <summary>
        ''' Returns True unless FileSave refuses the file or any step throws. The data file is
        ''' written first, so a failure in the registry or selection steps still leaves it saved but
        ''' reports False after a critical message.
        ''' </summary>
        Private Function TrySaveData() As Boolean
            'Slaat de data en de instellingen op
            Dim blnRetVal As Boolean = True

            Try
                'Opslaan app data
                blnRetVal = B2B6Data.FileSave(SharedState.myB2B6Data, SharedState.strFilespec)

                'Opslaan app settings
                If DrillingHelpers.ReadRegistryValue(Global.Resources.StringDecoder2.Decode(1261222963)) <> SharedState.strLocation Then DrillingHelpers.WriteRegistryValue(Global.Resources.StringDecoder2.Decode(1261222963), SharedState.strLocation)

                ' Each registry value is read and compared first, so it is written only when the
                ' setting has changed.
                If DrillingHelpers.ReadRegistryValue(Global.Resources.StringDecoder2.Decode(1261222962)) <> SharedState.strFolder Then DrillingHelpers.WriteRegistryValue(Global.Resources.StringDecoder2.Decode(1261222962), SharedState.strFolder)
                ' With exactly one project, Min over that single element is its ID, so the only
                ' project is selected; with zero or several projects the selection is left alone.
                If SharedState.myB2B6Data.Projects.Length = 1 Then SelectProjectById(SharedState.myB2B6Data.Projects.Min(Function(Project) Project.ID))

            Catch ex As System.Exception
                MsgBox(StringDecoder2.DecodeString(490695167), MsgBoxStyle.Critical, SharedState.strDialogTitle)
                blnRetVal = False
            End Try

            Return blnRetVal
        End Function

        Private Sub HandleRecoveryTrigger(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
            StartRecoveryThread()
        End Sub

        ''' <summary>
        ''' The timer is switched off whether or not a thread starts, and nothing in this method
        ''' turns it back on.
        ''' </summary>
        Private Sub StartRecoveryThread()
            Timer1.Enabled = False

            'indien de data niet opgeslagen dan versleutel en herschrijf de bestanden
            If SharedState.blnDataChangedforRecovery Then
                'Start nieuwe thread 
                _backgroundThread = New System.Threading.Thread(AddressOf RunRecoveryWork)
                ' A background thread does not keep the process alive, so closing the app can end
                ' a recovery pass midway; the lowest priority makes it yield to the UI thread.
                _backgroundThread.IsBackground = True
                _backgroundThread.Priority = ThreadPriority.Lowest
                _backgroundThread.Start()
            End If
        End Sub

        ''' <summary>
        ''' Runs on the worker thread in a fixed order. If a recovery file exists, it is copied
        ''' aside. A fresh plaintext file is written and the old recovery file is deleted. The
        ''' plaintext is then encrypted, or copied when encryption is off, into the recovery path.
        ''' Finally the plaintext and the side copy are deleted.
        ''' </summary>
        Private Sub RunRecoveryWork()
            'Genereert alle bestanden en indien mogelijk een encrypted bestand

            'Stap 1 Check if file exists
            Select Case True
                Case File.Exists(SharedState.strBestandEnc)
                    GoTo Step1
                Case Else
                    GoTo Step3
            End Select

' The side copy drops the last four characters of the path and adds a suffix, so "C:\r.abc"
' becomes "C:\r" plus that suffix. File.Copy throws if that copy already exists, and step 0
' deletes it at the end of each completed run.
Step1:
            'Stap 1.1  Kopieer het versleutelde bestand
            File.Copy(SharedState.strBestandEnc, Mid(SharedState.strBestandEnc, 1, Len(SharedState.strBestandEnc) - 4) & Global.Resources.StringDecoder2.Decode(1261222973))
            GoTo Step3

Step3:
            'Stap 3  Maak nieuw versleuteld bestand aan
            B2B6Data.FileRecoverySave(SharedState.myB2B6Data, SharedState.strBestandOrg)
            B2B6Data.FileSetAttibuteHidden(SharedState.strBestandOrg)
            ' The old recovery file must be gone before step 5, because File.Copy does not
            ' overwrite.
            B2B6Data.FileDelete(SharedState.strBestandEnc)

            Select Case SharedState.bnlEncryption
                Case True
                    GoTo Step2
                Case Else
                    GoTo Step5
            End Select

Step2:
            'Stap 2  Versleutel text bestand   
            _cryptoHelper.VersleutelBestand(SharedState.strBestandOrg, SharedState.strBestandEnc)
            GoTo Step0

Step5:
            'Stap 2  Kopieer text bestand   
            File.Copy(SharedState.strBestandOrg, SharedState.strBestandEnc)
            GoTo Step0

Step0:
            'Stap 0 Opschonen onnodige bestanden
            B2B6Data.FileSetAttibuteHidden(SharedState.strBestandEnc)
            B2B6Data.FileDelete(SharedState.strBestandOrg)
            B2B6Data.FileDelete(Mid(SharedState.strBestandEnc, 1, Len(SharedState.strBestandEnc) - 4) & StringDecoder2.DecodeString(490695166))

            ' Clearing the flag means a later trigger starts no thread until the data changes
            ' again.
            SharedState.blnDataChangedforRecovery = False
            Timer1.Enabled = False

            Debug.WriteLine(Global.Resources.StringDecoder.GetString(1261222971))
        End Sub

        ''' <summary>
        ''' Does nothing unless encryption is on. The recovery file is decrypted once; if that fails
        ''' and a side copy exists, the user is warned and the side copy replaces the recovery file.
        ''' A second decryption then decides between loading the data and resetting to new data.
        ''' Every path ends in ClearRecoveryData.
        ''' </summary>
        Private Sub OpenEncryptedData()
            'Verwerking data

            'Input
            Dim myFileDate As String

            If Not SharedState.bnlEncryption Then GoTo Stap0

            'Stap 1 Controle op het versleutelde bestand
            If Not File.Exists(SharedState.strBestandEnc) Then
                MsgBox(StringDecoder2.DecodeString(490695161), MsgBoxStyle.Critical, SharedState.strDialogTitle)
                GoTo Stap0
            End If

            ' The write time is taken before any swap to the side copy, so the final message shows
            ' the time of the file as it was first found.
            myFileDate = File.GetLastWriteTime(SharedState.strBestandEnc).ToString()
            If _cryptoHelper.OntsleutelBestand(SharedState.strBestandEnc, SharedState.strBestandDec) = False Then
                If File.Exists(Mid(SharedState.strBestandEnc, 1, Len(SharedState.strBestandEnc) - 4) & StringDecoder2.DecodeString(490695166)) Then
                    MsgBox(StringDecryptor.DecodeString(1261222951), MsgBoxStyle.Critical, SharedState.strDialogTitle)
                    B2B6Data.FileDelete(SharedState.strBestandEnc)
                    B2B6Data.FileRename(Mid(SharedState.strBestandEnc, 1, Len(SharedState.strBestandEnc) - 4) & Global.Resources.StringDecoder2.Decode(1261222973), SharedState.strBestandEnc)
                End If
            End If

            'Stap 2 Laden versleuteld bestand en in object steken
            If _cryptoHelper.OntsleutelBestand(SharedState.strBestandEnc, SharedState.strBestandDec) = False Then
                GoTo ErrorHandler
            Else
                B2B6Data.FileDelete(SharedState.strBestandDec)

                SharedState.myB2B6Data = B2B6Data.FileLoad(SharedState.strBestandEnc)
                SelectProjectIndex(0)
            End If

            'Stap 3 Vullen van gegevens
            SelectProjectById(CInt(SelectionComboBox.Text))
            FillFormFromProject()

            MsgBox(Global.Resources.StringDecoder.GetString(1261222970) & myFileDate & StringDecryptor.DecodeString(1261222950), MsgBoxStyle.Information, SharedState.strDialogTitle)

            ' After a successful load, the restored data exists only in memory until it is saved
            ' or written by the next recovery pass.
            B2B6Data.FileDelete(SharedState.strBestandEnc)
            GoTo Stap0

' Reached only when the second decryption fails; the form is then refilled from fresh data.
ErrorHandler:
            MsgBox(StringDecoder3.DecodeString(490695128), MsgBoxStyle.Critical, SharedState.strDialogTitle)
            DrillingHelpers.ClearRecoveryData()
            ResetToNewData()
            FillFormFromProject()

' Reached on every path, including when encryption is off or the file is missing.
Stap0:
            'Stap 0 Opruimen herstelgegevens
            DrillingHelpers.ClearRecoveryData()
        End Sub

        ''' <summary>
        ''' Right cycles the tabs 0→1→2→0 and Left cycles them 0→2→1→0. Tab 0 is left only while
        ''' ActionButton has focus, and returning to tab 0 focuses it. For example, Left on tab 1
        ''' goes to tab 0 with the button focused, so the next Left goes to tab 2. The ElseIf chains
        ''' move at most one tab per key press.
        ''' </summary>
        Private Sub OnKeyNavigate(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            Dim nav As Navigate

            'Wisselen van tabblad
            If e.KeyCode = Keys.Right Then
                If MainTabControl.SelectedIndex = 0 And ActionButton.Focused Then
                    MainTabControl.SelectedIndex = 1
                ElseIf MainTabControl.SelectedIndex = 1 Then
                    MainTabControl.SelectedIndex = 2
                ElseIf MainTabControl.SelectedIndex = 2 Then
                    MainTabControl.SelectedIndex = 0
                    ActionButton.Focus()
                End If
            End If

            If e.KeyCode = Keys.Left Then
                If MainTabControl.SelectedIndex = 0 And ActionButton.Focused Then
                    MainTabControl.SelectedIndex = 2
                ElseIf MainTabControl.SelectedIndex = 1 Then
                    MainTabControl.SelectedIndex = 0
                    ActionButton.Focus()
                ElseIf MainTabControl.SelectedIndex = 2 Then
                    MainTabControl.SelectedIndex = 1
                End If
            End If

            'Navigatie binnen het tabblad
            If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
                nav = New Navigate()
                Select Case e.KeyCode

                    Case Keys.Up
                        e.Handled = nav.Up(HeaderPanel)

                    Case Keys.Down
                        e.Handled = nav.Down(HeaderPanel)

                    Case Keys.Right
                        e.Handled = nav.Right(HeaderPanel)

                    Case Keys.Left
                        e.Handled = nav.Left(HeaderPanel)

                End Select
            End If

        End Sub

#Region "FOCUS verwerking"
        ''' <summary>
        ''' Only direct children of the three panels are hooked, not controls nested inside child
        ''' containers. AddHandler does not check for earlier subscriptions, so calling this twice
        ''' makes each event run the handler twice.
        ''' </summary>
        Private Sub HookFocusEvents()
            Dim ctlChild As Control

            For Each ctlChild In HeaderPanel.Controls
                If (TypeOf ctlChild Is TextBox Or TypeOf ctlChild Is ComboBox Or TypeOf ctlChild Is CheckBox Or TypeOf ctlChild Is ListBox Or TypeOf ctlChild Is Button) Then
                    AddHandler ctlChild.GotFocus, AddressOf OnControlFocusChanged
                End If
            Next

            For Each ctlChild In FooterPanel.Controls
                If (TypeOf ctlChild Is TextBox Or TypeOf ctlChild Is ComboBox Or TypeOf ctlChild Is CheckBox Or TypeOf ctlChild Is ListBox Or TypeOf ctlChild Is Button) Then
                    AddHandler ctlChild.GotFocus, AddressOf OnControlFocusChanged
                End If
            Next

            For Each ctlChild In Panel1.Controls
                If (TypeOf ctlChild Is TextBox Or TypeOf ctlChild Is ComboBox Or TypeOf ctlChild Is CheckBox Or TypeOf ctlChild Is ListBox Or TypeOf ctlChild Is Button) Then
                    AddHandler ctlChild.GotFocus, AddressOf OnControlFocusChanged
                End If
            Next

            AddHandler MainTabControl.GotFocus, AddressOf OnControlFocusChanged

            'Menu
            AddHandler FileMenuItem.Popup, AddressOf OnControlFocusChanged
            ' Opening a menu runs the same check, so menus can be disabled while a message is
            ' showing.
            AddHandler ProjectDataMenuItem.Popup, AddressOf OnControlFocusChanged

        End Sub

        ''' <summary>
        ''' A disposed message panel re-enables both menus. A visible panel whose name is this
        ''' form's name plus a suffix pulls focus back to its OK button and disables the menus. A
        ''' panel that is hidden but not disposed changes nothing.
        ''' </summary>
        Private Sub OnControlFocusChanged(ByVal sender As Object, ByVal e As EventArgs)
            If SharedState.MessagePanel.IsDisposed Then
                DrillingHelpers.EnableMenuItems(FileMenuItem, ProjectDataMenuItem)
                Exit Sub
            Else
                If (SharedState.MessagePanel.Name = Me.Name & Global.Resources.StringDecoder.GetString(1261223422) And SharedState.MessagePanel.Visible = True) Then
                    DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                    DrillingHelpers.DisableMenuItems(FileMenuItem, ProjectDataMenuItem)
                End If
            End If

        End Sub

#End Region

    End Class
End Namespace

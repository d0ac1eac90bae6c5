' Tests the e-mail settings screen, the e-mail screen that sends the saved data file, and the
' address book. The screens are driven through TestHost, and the tests check what ends up in the
' registry and at a local SMTP listener. SetEmailSettings and SetAddressBook write the registry
' values the screens read, so they run before any screen is opened. SmtpSink holds one SMTP
' conversation at a time on a background thread and records envelope lines and message bodies,
' which the tests read after the send returns. The TestHost.Answer handlers are registered before
' the click that opens the dialogs they answer.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32
Imports [Shared]
Imports EvraNo

''' <summary>
''' E-mail: the settings (SettingsForm), sending the data file (EmailForm, through the stand-in for
''' the mail library) to a small SMTP server of this file on 127.0.0.1, and the address book.
''' </summary>
Public Class EmailTests

    ''' <summary>A small SMTP server on 127.0.0.1 that accepts every message and keeps what it got.</summary>
    Private NotInheritable Class SmtpSink
        Implements IDisposable

        ''' <summary>
        ''' Port 0 lets the system choose a free loopback port, so parallel runs or leftover
        ''' listeners cannot collide.
        ''' </summary>
        Private ReadOnly _listener As New TcpListener(IPAddress.Loopback, 0)
        ''' <summary>
        ''' Set once in the constructor. Tests store it as EMailAccountConfig, which the settings
        ''' screen shows as the SMTP port.
        ''' </summary>
        Public ReadOnly Port As Integer
        ''' <summary>
        ''' Raw MAIL FROM and RCPT TO lines, in their original case and in arrival order. A test
        ''' compares this list exactly, so the order is part of what is checked.
        ''' </summary>
        Public ReadOnly Envelope As New List(Of String)
        Public ReadOnly Messages As New List(Of String)

        Public Sub New()
            ' LocalEndpoint carries the chosen port only once the listener has started.
            _listener.Start()
            Port = CType(_listener.LocalEndpoint, IPEndPoint).Port
            ' As a background thread it cannot keep the test process alive while it is blocked in
            ' AcceptTcpClient.
            Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
            t.Start()
        End Sub

        ''' <summary>
        ''' Serves clients one after another and never ends on its own. It stops only when an
        ''' exception leaves the loop, such as AcceptTcpClient failing once Dispose stops the
        ''' listener. The empty Catch swallows that and any conversation error, so a broken session
        ''' shows up only as missing records.
        ''' </summary>
        Private Sub Serve()
            Try
                Do
                    ' Disposing the client closes the connection before the next accept, which
                    ' also closes the reader and writer built on its stream.
                    Using client As TcpClient = _listener.AcceptTcpClient()
                        Converse(client.GetStream())
                    End Using
                Loop
            Catch ex As Exception
            End Try
        End Sub

        Private Sub Converse(ByVal stream As NetworkStream)
            Dim reader As New StreamReader(stream, Text.Encoding.ASCII)
            ' SMTP replies must end in CRLF. AutoFlush sends each reply at once; otherwise the
            ' client would wait for a reply still sitting in the buffer while this side blocks in
            ' ReadLine.
            Dim writer As New StreamWriter(stream, Text.Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
            ' The 220 greeting must come first, because the client waits for it before its first
            ' command.
            writer.WriteLine("220 localhost SMTP")
            Do
                Dim line As String = reader.ReadLine()
                If line Is Nothing Then Exit Do
                ' Only the upper-cased copy is used for matching; the stored line keeps the
                ' client's casing.
                Dim cmd As String = line.ToUpperInvariant()
                ' StartsWith, because the address follows the verb, as in "MAIL FROM:<...>".
                If cmd.StartsWith("MAIL FROM") OrElse cmd.StartsWith("RCPT TO") Then
                    SyncLock Envelope
                        Envelope.Add(line)
                    End SyncLock
                    writer.WriteLine("250 OK")
                ElseIf cmd = "DATA" Then
                    writer.WriteLine("354 End with <CRLF>.<CRLF>")
                    Dim data As New Text.StringBuilder
                    Do
                        Dim dataLine As String = reader.ReadLine()
                        ' A lone dot ends the body, as does a closed connection, which keeps what
                        ' arrived so far. Lines starting with a doubled dot are kept as sent.
                        If dataLine Is Nothing OrElse dataLine = "." Then Exit Do
                        ' AppendLine uses the platform line ending, not CRLF, so tests look for
                        ' single lines in the body with Contains.
                        data.AppendLine(dataLine)
                    Loop
                    ' Messages is filled on this server thread and read by the test thread.
                    SyncLock Messages
                        Messages.Add(data.ToString())
                    End SyncLock
                    writer.WriteLine("250 OK queued")
                ElseIf cmd = "QUIT" Then
                    writer.WriteLine("221 Bye")
                    ' After QUIT the conversation ends, Serve disposes the client, and the
                    ' listener waits for the next connection.
                    Exit Do
                Else
                    ' Every other command, such as EHLO, HELO, RSET or NOOP, gets a bare 250. A
                    ' one-line answer to EHLO advertises no extensions.
                    writer.WriteLine("250 OK")
                End If
            Loop
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the listener makes a blocked AcceptTcpClient throw, which ends Serve. The
            ' Using blocks in the tests call this even when an assertion fails.
            _listener.Stop()
        End Sub
    End Class

    Private Const EmailKey As String = "Software\OpenNETCF\Desktop\Email"

    ''' <summary>
    ''' skip names one value to leave out, so the send tests can check the message for each missing
    ''' setting.
    ''' </summary>
    Private Shared Sub SetEmailSettings(ByVal port As Integer, Optional ByVal skip As String = "")
        ' The whole tree is removed first, so values a previous test changed, such as the
        ' authentication flags, cannot leak in. False means no error when the key is absent.
        Registry.LocalMachine.DeleteSubKeyTree(EmailKey, False)
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(EmailKey)
            ' The assertions show how the screens read these values: POP3Server is shown as the
            ' e-mail address, EMailAccountConfig as the SMTP port, POP3ServerPort as the user
            ' name, and POP3ServerPassword holds DrillingHelpers.EncryptText output.
            Dim values As New Dictionary(Of String, String) From {
                {"MyName", "Veldwerker"}, {"POP3Server", "veld@example.org"}, {"SMTPServer", "127.0.0.1"},
                {"EMailAccountConfig", CStr(port)}, {"SMTPServerAuthentication", "False"},
                {"SMTPServerRequiresAuthentication", "False"}, {"POP3ServerPort", ""}, {"POP3ServerPassword", ""}}
            For Each kv In values
                If kv.Key <> skip Then k.SetValue(kv.Key, kv.Value)
            Next
        End Using
    End Sub

    ''' <summary>The key DrillingHelpers.ReadRegistryValue reads the address book from.</summary>
    Private Shared Function AddressBookReadKey() As RegistryKey
        ' CreateSubKey opens the key, creating it if needed; the caller must dispose the returned
        ' key.
        Return Registry.LocalMachine.CreateSubKey(Global.Resources.StringDecoder.GetString(1261223563) & "\" & [Shared].StringDecoder3.DecodeString(490695513))
    End Function

    ''' <summary>The key DrillingHelpers.WriteRegistryValue writes the address book to.</summary>
    Private Shared Function AddressBookWriteKey() As RegistryKey
        Return Registry.LocalMachine.CreateSubKey(Global.Resources.StringDecoder2.Decode(1261223888) & "\" & [Shared].StringDecoder2.DecodeString(490695344))
    End Function

    ''' <summary>
    ''' The book is written to both keys because the screen reads from one and writes to the other.
    ''' Each key gets 25 slots, EmailDB1 to EmailDB25; addresses beyond 25 are ignored, and unused
    ''' slots are set empty.
    ''' </summary>
    Private Shared Sub SetAddressBook(ParamArray addresses() As String)
        For Each open As Func(Of RegistryKey) In New Func(Of RegistryKey)() {AddressOf AddressBookReadKey, AddressOf AddressBookWriteKey}
            Using k As RegistryKey = open()
                For i As Integer = 1 To 25
                    ' Each entry is address, "?", then a date whose day is the slot number. With
                    ' two addresses, EmailDB1 and EmailDB2 hold them and EmailDB3 through
                    ' EmailDB25 are empty.
                    k.SetValue("EmailDB" & i, If(i <= addresses.Length, addresses(i - 1) & "?" & New Date(2024, 1, i).ToString(), ""))
                Next
                ' Clearing EmailTo and EmailCc ensures no earlier choice is preselected in the
                ' lists.
                k.SetValue("EmailTo", "")
                k.SetValue("EmailCc", "")
            End Using
        Next
    End Sub


    ''' <summary>The e-mail screen as MainForm2's File menu opens it, here shown without waiting.</summary>
    Private Shared Function ShowEmailForm() As EmailForm
        Dim ef As New EmailForm
        ' The project is given before Show, so the screen has it while loading.
        ef.curProject = New B2B6DataProject With {.ProjectNumber = "P-4"}
        ef.Show()
        ' Show returns at once; Pump lets the pending window messages of loading and layout run
        ' before the caller inspects the form.
        TestHost.Pump(50)
        Return ef
    End Function

    ' ---- Job 1: the e-mail settings ----

    <Fact>
    Public Sub Settings_ShowWhatIsStored_AnAddressTheHiddenPatternRefusesIsNotSaved()
        MainTests.RunBehindChecks(Sub()
                            ' 2525 is only stored and shown; nothing listens on it, because this
                            ' test sends nothing.
                            SetEmailSettings(2525)
                            Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(EmailKey)
                                ' The authentication flags are switched on after seeding, so both
                                ' check boxes and the login fields should come up enabled.
                                k.SetValue("SMTPServerAuthentication", "True")
                                k.SetValue("SMTPServerRequiresAuthentication", "True")
                                k.SetValue("POP3ServerPort", "veldwerker")
                                k.SetValue("POP3ServerPassword", DrillingHelpers.EncryptText("geheim"))
                            End Using
                            Dim shown As String = Nothing
                            Dim loginUsable As Boolean
                            TestHost.Answer(Sub(frm)
                                                Dim sf = CType(frm, SettingsForm)
                                                shown = String.Join("|", sf.YourNameTextBox.Text, sf.EmailAddressTextBox.Text, sf.SmtpServerTextBox.Text, sf.SmtpPortTextBox.Text, sf.SslCheckBox.Checked, sf.OutgoingAuthCheckBox.Checked, sf.UserNameTextBox.Text)
                                                ' Both fields are tested; either one disabled makes
                                                ' the result False.
                                                loginUsable = sf.UserNameTextBox.Enabled And sf.PasswordTextBox.Enabled
                                                ' BeginInvoke defers the edit and close until this
                                                ' handler has returned and the form's message loop
                                                ' runs again.
                                                sf.BeginInvoke(New Action(Sub()
                                                                              sf.SmtpServerTextBox.Text = "smtp.example.org"
                                                                              ' Closing checks the fields and saves them.
                                                                              sf.Close()
                                                                              ' The close is refused, and Cancel then leaves
                                                                              ' without saving, which is why the stored SMTP
                                                                              ' server is still the seeded one below.
                                                                              sf.CancelMenuItem.PerformClick()
                                                                          End Sub))
                                            End Sub)
                            ' Answers the message box raised by the refused close.
                            TestHost.Answer(DialogResult.OK)
                            ' The main form's button opens the settings screen, which fires the
                            ' first handler.
                            My.Forms.MainForm.cmdEmailSettings.PerformClick()
                            ' The expected text follows the Join order in the handler; Boolean
                            ' values join as True or False.
                            Assert.Equal("Veldwerker|veld@example.org|127.0.0.1|2525|True|True|veldwerker", shown)
                            Assert.True(loginUsable)
                            ' The e-mail address pattern is a hidden text that refuses every address.
                            Assert.EndsWith(": Het e-mailadres is ongeldig.", TestHost.Dialogs.Last())
                            Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(EmailKey)
                                Assert.Equal("127.0.0.1", k.GetValue("SMTPServer"))
                            End Using

                            ' The e-mail screen's configuration item opens the same settings.
                            Dim ef = ShowEmailForm()
                            Dim name As String = Nothing
                            TestHost.Answer(Sub(frm)
                                                Dim sf = CType(frm, SettingsForm)
                                                name = sf.YourNameTextBox.Text
                                                sf.CancelMenuItem.PerformClick()
                                            End Sub)
                            ' The e-mail screen's menu item opens the same settings screen, and
                            ' its sender label shows the stored name.
                            ef.EmailSettingsMenuItem.PerformClick()
                            Assert.Equal("Veldwerker", name)
                            Assert.Equal("Veldwerker", ef.FromNameLabel.Text)
                        End Sub)
    End Sub

    ''' <summary>
    ''' The settings screen after the groundwater readings' smell box has left the shared SIP flag
    ''' set: the keyboard it opens stays open.
    ''' </summary>
    <Fact>
    Public Sub Settings_KeyboardStaysOpenAfterTheSmellBox()
        MainTests.RunBehindChecks(Sub()
                            SetEmailSettings(2525)
                            TestHost.TapTheSmellBox()
                            ' Edit tracking on, as every screen opened earlier leaves it.
                            SharedState.blnTextBoxChanged = True
                            Dim keyboard As Boolean
                            TestHost.Answer(Sub(frm)
                                                Dim sf = CType(frm, SettingsForm)
                                                ' Enabling the form's own keyboard panel should
                                                ' reach the main form's SIP, read while the screen
                                                ' is still open.
                                                sf.LocalSipPanel.Enabled = True
                                                keyboard = My.Forms.MainForm.SIP.Enabled
                                                sf.CancelMenuItem.PerformClick()
                                            End Sub)
                            My.Forms.MainForm.cmdEmailSettings.PerformClick()
                            Assert.True(keyboard)
                        End Sub)
    End Sub

    ' ---- Job 2: sending the data file ----

    ''' <summary>
    ''' The e-mail screen after the smell box has left the shared SIP flag set: the keyboard it
    ''' opens stays open.
    ''' </summary>
    <Fact>
    Public Sub Send_KeyboardStaysOpenAfterTheSmellBox()
        MainTests.RunBehindChecks(Sub()
                            SetEmailSettings(2525)
                            TestHost.TapTheSmellBox()
                            ' Edit tracking on, as every screen opened earlier leaves it.
                            SharedState.blnTextBoxChanged = True
                            Dim ef = ShowEmailForm()
                            ' Same check as for the settings screen, on the e-mail screen opened
                            ' directly.
                            ef.LocalSipPanel.Enabled = True
                            Assert.True(My.Forms.MainForm.SIP.Enabled)
                        End Sub)
    End Sub

    <Fact>
    Public Sub Send_DeliversTheDataFileToToAndCc_AndKeepsTheChoice()
        MainTests.RunBehindChecks(Sub()
                            ' The sink is disposed at the end of the test, stopping its listener
                            ' even when an assertion fails.
                            Using smtp As New SmtpSink
                                SetEmailSettings(smtp.Port)
                                SetAddressBook("opdrachtgever@example.org", "lab@example.org")
                                Dim f As MainForm2 = My.Forms.MainForm2
                                f.Show()
                                ' The private ResetToNewData is called through reflection to give
                                ' MainForm2 a fresh curProject before its number is set.
                                f.GetType().GetMethod("ResetToNewData", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
                                f.curProject.ProjectNumber = "P-4"
                                ' The data has been saved under this name.
                                SharedState.strFilespec = Path.Combine(TestHost.Folder, "job4.txt")
                                SharedState.strFilename = "job4.txt"
                                File.WriteAllText(SharedState.strFilespec, "field data")
                                Dim ef As EmailForm = Nothing
                                Dim progress As String = Nothing
                                ' The first handler receives the e-mail screen. Selection and send
                                ' are deferred with BeginInvoke until the screen has loaded its
                                ' address lists.
                                TestHost.Answer(Sub(frm)
                                                    ef = CType(frm, EmailForm)
                                                    ef.BeginInvoke(New Action(Sub()
                                                                                  ef.ToComboBox.SelectedItem = "opdrachtgever@example.org"
                                                                                  ef.CcComboBox.SelectedItem = "lab@example.org"
                                                                                  ef.SendMenuItem.PerformClick()
                                                                              End Sub))
                                                End Sub)
                                ' The second handler answers the dialog raised when sending ends.
                                ' It reads the status bar and progress bar at that moment through
                                ' the ef captured by the first handler.
                                TestHost.Answer(Sub(frm)
                                                    progress = ef.StatusBar.Text & " " & ef.SendProgressBar.Value
                                                    frm.DialogResult = DialogResult.OK
                                                End Sub)
                                ' MainForm2's button opens the e-mail screen, as the File menu
                                ' does.
                                f.cmdVerzendenPerEmail.PerformClick()

                                ' One MAIL FROM with the stored address, then the To recipient,
                                ' then the Cc recipient, in that order.
                                Assert.Equal(New String() {"MAIL FROM:<veld@example.org>", "RCPT TO:<opdrachtgever@example.org>", "RCPT TO:<lab@example.org>"}, smtp.Envelope)
                                Dim message = Assert.Single(smtp.Messages)
                                Assert.Contains("From: ""Veldwerker"" <veld@example.org>", message)
                                Assert.Contains("Subject: job4.txt", message)
                                Assert.Contains("P-4", message)
                                Assert.Contains("filename=job4.txt", message)
                                ' The file's content arrives as base64 in the message.
                                Assert.Contains(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("field data")), message)
                                Assert.Equal(My.Resources.Translations.completed & " 100", progress)
                                ' After a successful send the screen closes itself.
                                Assert.True(ef.IsDisposed)
                                ' The chosen To and Cc are kept in the key the screen writes to.
                                Using k As RegistryKey = AddressBookWriteKey()
                                    Assert.Equal("opdrachtgever@example.org", k.GetValue("EmailTo"))
                                    Assert.Equal("lab@example.org", k.GetValue("EmailCc"))
                                End Using
                            End Using
                        End Sub)
    End Sub

    ''' <summary>
    ''' Each row leaves one registry value out. "To" names no stored value, so all settings are
    ''' written and only the To address is left unchosen.
    ''' </summary>
    <Theory>
    <InlineData("MyName", "Uw naam is nog niet ingevuld")>
    <InlineData("POP3Server", "U email adres is nog niet ingevuld")>
    <InlineData("SMTPServer", "De SMTP server is nog niet ingevuld")>
    <InlineData("POP3ServerPort", "De SMTP gebruikersnaam is nog niet ingevuld")>
    <InlineData("To", "U bent verplicht om een 'Aan' geldig E-mail adres in te vullen.")>
    Public Sub Send_ReportsAMissingSettingOrAddress(ByVal missing As String, ByVal message As String)
        MainTests.RunBehindChecks(Sub()
                            Using smtp As New SmtpSink
                                SetEmailSettings(smtp.Port, missing)
                                ' The user-name check applies only when the server requires
                                ' authentication, so that flag is switched on for this row.
                                If missing = "POP3ServerPort" Then
                                    Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(EmailKey)
                                        k.SetValue("SMTPServerRequiresAuthentication", "True")
                                    End Using
                                End If
                                SetAddressBook("opdrachtgever@example.org")
                                SharedState.strFilespec = Path.Combine(TestHost.Folder, "job.txt")
                                File.WriteAllText(SharedState.strFilespec, "field data")
                                Dim ef = ShowEmailForm()
                                If missing <> "To" Then ef.ToComboBox.SelectedItem = "opdrachtgever@example.org"
                                TestHost.Answer(DialogResult.OK)
                                ef.SendMenuItem.PerformClick()
                                ' Exactly one dialog is shown, its message following a prefix and
                                ' ": ".
                                Assert.EndsWith(": " & message, Assert.Single(TestHost.Dialogs))
                                Assert.Empty(smtp.Envelope)
                                ' A refused send writes nothing to the server and keeps the screen
                                ' open.
                                Assert.False(ef.IsDisposed)
                            End Using
                        End Sub)
    End Sub

    ' ---- Job 3 and the address book ----

    <Fact>
    Public Sub RemoveAddress_DropsItFromBothListsAndTheStoredBook()
        MainTests.RunBehindChecks(Sub()
                            ' Port 25 is never contacted, because nothing is sent.
                            SetEmailSettings(25)
                            SetAddressBook("a@example.org", "b@example.org", "c@example.org")
                            Dim ef = ShowEmailForm()
                            ef.ToComboBox.SelectedItem = "b@example.org"
                            ef.ToComboBox.Focus()
                            ' The pump lets focus move to the To list before the remove item runs.
                            TestHost.Pump(20)
                            ef.RemoveAddressMenuItem.PerformClick()
                            ' Both lists start with an empty entry. The To list ends with the
                            ' new-address entry and the Cc list with the blank resource entry.
                            Assert.Equal(New String() {"", "a@example.org", "c@example.org", My.Resources.Translations.strTxtC_Text_A}, ef.ToComboBox.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                            Assert.Equal(New String() {"", "a@example.org", "c@example.org", My.Resources.Translations.blank}, ef.CcComboBox.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                            ' The stored book is read only after the screen has closed.
                            ef.Close()
                            Using k As RegistryKey = AddressBookWriteKey()
                                ' The remaining entries move up one slot, and the freed third slot
                                ' is set empty.
                                Assert.StartsWith("a@example.org?", CStr(k.GetValue("EmailDB1")))
                                Assert.StartsWith("c@example.org?", CStr(k.GetValue("EmailDB2")))
                                Assert.Equal("", k.GetValue("EmailDB3"))
                            End Using
                        End Sub)
    End Sub

    <Fact>
    Public Sub NewAddressEntry_SwapsInTheTextBoxForTyping()
        MainTests.RunBehindChecks(Sub()
                            SetEmailSettings(25)
                            SetAddressBook("a@example.org")
                            Dim ef = ShowEmailForm()
                            ' The To list ends with the entry for a new address. (Typing into the box
                            ' stops there: its change handler strips line breaks into a text that starts
                            ' with a hidden placeholder, which changes the text again without end.)
                            ef.ToComboBox.SelectedItem = My.Resources.Translations.strTxtC_Text_A
                            ' Picking the new-address entry hides the list and shows an empty text
                            ' box in its place.
                            Assert.True(ef.ToTextBox.Visible)
                            Assert.False(ef.ToComboBox.Visible)
                            Assert.Equal("", ef.ToTextBox.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub NewAddressEntry_PutsTheFocusInTheShownTextBox()
        MainTests.RunBehindChecks(Sub()
                            SetEmailSettings(25)
                            SetAddressBook("a@example.org")
                            Dim ef = ShowEmailForm()
                            ' The last index is the new-address entry, as the list contents in the
                            ' removal test show.
                            ef.ToComboBox.SelectedIndex = ef.ToComboBox.Items.Count - 1
                            TestHost.Pump(20)
                            Assert.True(ef.ToTextBox.Focused)
                            ef.CcComboBox.SelectedIndex = ef.CcComboBox.Items.Count - 1
                            TestHost.Pump(20)
                            ' The Cc list behaves the same way, giving focus to its own text box.
                            Assert.True(ef.CcTextBox.Visible)
                            Assert.True(ef.CcTextBox.Focused)
                        End Sub)
    End Sub

    <Fact>
    Public Sub NewAddressEntry_LeftEmpty_SendsNothing()
        MainTests.RunBehindChecks(Sub()
                            Using smtp As New SmtpSink
                                SetEmailSettings(smtp.Port)
                                SetAddressBook("a@example.org")
                                SharedState.strFilespec = Path.Combine(TestHost.Folder, "job.txt")
                                SharedState.strFilename = "job.txt"
                                File.WriteAllText(SharedState.strFilespec, "field data")
                                Dim ef = ShowEmailForm()
                                ef.ToComboBox.SelectedItem = My.Resources.Translations.strTxtC_Text_A
                                TestHost.Pump(20)
                                ' Send leaves the text box empty; the entry's own text is no address.
                                TestHost.Answer(DialogResult.OK)
                                ' The text box is still empty, so the send stops with the missing
                                ' To message and nothing reaches the sink.
                                ef.SendMenuItem.PerformClick()
                                Assert.EndsWith(": U bent verplicht om een 'Aan' geldig E-mail adres in te vullen.", Assert.Single(TestHost.Dialogs))
                                Assert.Empty(smtp.Envelope)
                            End Using
                        End Sub)
    End Sub

End Class

Imports EASendMail
Imports [Shared]

Namespace EvraNo
''' <summary>
''' Lets the user address, edit and send the current report by SMTP, and keeps a table of recent
''' addresses between sessions. strEmailDB holds up to 25 rows, each an address and the time it was
''' last used; it is loaded from the registry values EmailDB1 to EmailDB25 on load and written back
''' only when closing is confirmed. Each combo box lists those addresses plus a final entry that
''' swaps the combo for a hidden text box; when that text box loses focus, a new valid address is
''' stored in a free or the oldest row, the table is sorted and both lists are rebuilt. Sending
''' checks the settings and fields, stamps the used addresses, sends with the report attached and
''' reports progress through SmtpClient events. SharedState.blnComboBoxChanged is cleared while the
''' lists are filled by code, so the selection handlers ignore those changes.
''' </summary>
Public Class EmailForm

  ''' <summary>
  ''' Must be set before the form is shown, because Do_OtherInits reads ProjectNumber,
  ''' SponsorCompany and LocationName from it during Load to build the default message body.
  ''' </summary>
  Public curProject As B2B6DataProject
  ''' <summary>
  ''' Becomes True only after SendMail returns without an exception; IsCloseConfirmed skips the
  ''' discard prompt once it is True.
  ''' </summary>
  Private blnEmailSend As Boolean = False
  ''' <summary>
  ''' Rows 1 to 25 are used: column 0 is the address and column 1 is Date.Now.ToString() from its
  ''' last use. A row whose address is empty or Nothing counts as free.
  ''' </summary>
  Dim strEmailDB(25, 1) As String

  Private Sub EmailForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Cursor.Current = Cursors.WaitCursor
    ' Cleared first so that filling the lists and setting SelectedItem in the next calls does not
    ' run the SelectedIndexChanged handlers, which would swap controls and move focus. It is set
    ' back to True at the end of Load.
    SharedState.blnComboBoxChanged = False
    Hookup_TextBox_to_CheckEmailAddress()
    ' The items must exist before Do_OtherInits sets SelectedItem from the stored EmailTo and
    ' EmailCc values.
    Add_EmailDatabaseContentsToComboBoxes()
    Do_OtherInits()
    BackgroundPanel.Focus()
    Cursor.Current = Cursors.Default
    SharedState.blnComboBoxChanged = True
    Menu = MainMenu1
  End Sub

  Private Sub EmailForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    ' Moving focus off a To or Cc text box runs its LostFocus handler first, so a typed address is
    ' added to strEmailDB before Write_strEmailDB saves the table.
    LeaveAddressTextBoxes()
    If IsCloseConfirmed() Then
      Write_strEmailDB()
      Cursor.Current = Cursors.Default
    Else
      ' Closing is cancelled, so the form stays open with the input panel collapsed.
      DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
      e.Cancel = True
    End If
    Menu = MainMenu1
  End Sub

  Private Sub cmdEmailSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailSettingsMenuItem.Click
    ' The settings dialog changes the registry values that Do_OtherInits reads next. Re-reading
    ' them also resets the To and Cc selection, the subject and the body to their defaults.
    Using frmNew As New SettingsForm
      frmNew.ShowDialog()
    End Using
    Do_OtherInits()
    DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    Menu = MainMenu1
  End Sub

  Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendMenuItem.Click
    ' The steps run in order: validate, stamp the To and Cc rows with the current time so they
    ' count as recently used, and send. The form closes only after a successful send; Closing then
    ' sees blnEmailSend set, skips the prompt and saves the table with the new timestamps.
    ' A menu choice leaves focus where it is, so an address still in the To or Cc text box is
    ' first put into its combo box, as Closing does, before the combo texts are read.
    LeaveAddressTextBoxes()
    If ControleerVerplichteVelden() Then
      StrEmailDB_UpdateDate(ToComboBox.Text)
      StrEmailDB_UpdateDate(CcComboBox.Text)
      If LogRapportVerzendenEmailSmtp() Then
        Close()
      End If
    End If
    Menu = MainMenu1
  End Sub

  Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuItem.Click
    MsgBox(My.Resources.Translations.Deze_functie_is_momenteel_niet_beschikbaar, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, _
           SharedState.strDialogTitle)
  End Sub

  Private Sub cmdVerwijderDitEmailAdres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles RemoveAddressMenuItem.Click
    Dim strWisEmailAdresTo As String
    Dim strWisEmailAdresCc As String

    ' The action applies to whichever address combo box has focus when the menu item is chosen; if
    ' neither has focus, only a warning is shown.
    If Not ToComboBox.Focused And Not CcComboBox.Focused Then
      MsgBox(My.Resources.Translations.geen_email_adres_geselecteerd_in_Aan__of_in_Cc__veld, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
      SubjectTextBox.Focus()
      DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    Else
      If ToComboBox.Focused Then
        strWisEmailAdresTo = ToComboBox.Text
        ' The selection is cleared before the item is removed, so the combo no longer shows the
        ' deleted address.
        ToComboBox.SelectedItem = ""
        ToComboBox.Items.Remove(strWisEmailAdresTo)
        ' Both lists hold the same addresses, so the address is also removed from the other list,
        ' and that list's selection is cleared when it shows the same address. StrEmailDBWisAdr
        ' then drops it from the stored table.
        If CcComboBox.Text = strWisEmailAdresTo Then
          CcComboBox.SelectedItem = ""
        End If
        CcComboBox.Items.Remove(strWisEmailAdresTo)
        StrEmailDBWisAdr(strWisEmailAdresTo)
      End If
      If CcComboBox.Focused Then
        strWisEmailAdresCc = CcComboBox.Text
        CcComboBox.SelectedItem = ""
        CcComboBox.Items.Remove(strWisEmailAdresCc)
        If ToComboBox.Text = strWisEmailAdresCc Then
          ToComboBox.SelectedItem = ""
        End If
        ToComboBox.Items.Remove(strWisEmailAdresCc)
        StrEmailDBWisAdr(strWisEmailAdresCc)
      End If
    End If
  End Sub

  Private Sub Add_EmailDatabaseContentsToComboBoxes()
    Dim ii As Integer
    Dim strArray() As String

    ' Each non-empty registry value must have the form address?timestamp, because strArray(1) is
    ' read without a check. The character filter in ValidCharacterHandlingEmail leaves out '?'
    ' (code 63), so addresses typed through it cannot add a second separator.
    For ii = 1 To 25
      If DrillingHelpers.ReadRegistryValue("EmailDB" & CStr(ii)) <> "" Then
        strArray = DrillingHelpers.ReadRegistryValue("EmailDB" & CStr(ii)).Split("?"c)
        strEmailDB(ii, 0) = strArray(0)
        strEmailDB(ii, 1) = strArray(1)
      End If
    Next ii

    ' List layout: an empty first item, then the stored addresses in row order, then a final
    ' resource-text entry. Choosing that final entry makes the SelectedIndexChanged handler swap
    ' in the free-text box.
    ToComboBox.Items.Add("")
    For ii = 1 To 25
      If strEmailDB(ii, 0) <> "" Then
        ToComboBox.Items.Add(strEmailDB(ii, 0))
      End If
    Next ii
    ' This text must match the one cboToComboBoxProcessTextField compares against, or choosing it
    ' will not open the To text box.
    ToComboBox.Items.Add(My.Resources.Translations.strTxtC_Text_A)

    CcComboBox.Items.Add("")
    For ii = 1 To 25
      If strEmailDB(ii, 0) <> "" Then
        CcComboBox.Items.Add(strEmailDB(ii, 0))
      End If
    Next ii
    ' The Cc list ends with a different resource text than the To list;
    ' cboCcComboBoxProcessTextField compares against this one.
    CcComboBox.Items.Add(My.Resources.Translations.blank)
  End Sub

  Private Sub Do_OtherInits()
    '
    FromNameLabel.Text = ReadEmailSetting("MyName")
    FromEmailLabel.Text = ReadEmailSetting("POP3Server")
    '
    ToComboBox.SelectedItem = DrillingHelpers.ReadRegistryValue("EmailTo")
    CcComboBox.SelectedItem = DrillingHelpers.ReadRegistryValue("EmailCc")
    '
    AttachmentsLabel.Text = SharedState.strFilename
    ' Both the attachment label and the default subject show SharedState.strFilename, the name
    ' only, while the attached file itself comes from SharedState.strFilespec.
    SubjectTextBox.Text = SharedState.strFilename
    BodyTextBox.Text = My.Resources.Translations.Me_txtBodyText_Text & curProject.ProjectNumber & _
                       My.Resources.Translations.strTxtC_Text_B & _
                       curProject.SponsorCompany & My.Resources.Translations.strTxtC_Text_C & _
                       curProject.LocationName & My.Resources.Translations.strTxtC_Text_D & _
                       SharedState.strMonsternemersArray(1, 1) & My.Resources.Translations.Comma & _
                       FromNameLabel.Text & My.Resources.Translations.strTxtD_Text
  End Sub

  Private Sub Write_strEmailDB()
    Dim ii As Integer

    ' The current To and Cc texts are saved so that Do_OtherInits selects them again on the next
    ' open.
    DrillingHelpers.WriteRegistryValue("EmailTo", ToComboBox.Text)
    DrillingHelpers.WriteRegistryValue("EmailCc", CcComboBox.Text)
    For ii = 1 To 25
      ' Free rows are written as empty strings, so a registry slot that held an address now
      ' removed or moved is cleared rather than left stale.
      If strEmailDB(ii, 0) = "" Then
        DrillingHelpers.WriteRegistryValue("EmailDB" & CStr(ii), "")
      Else
        DrillingHelpers.WriteRegistryValue("EmailDB" & CStr(ii), strEmailDB(ii, 0) & "?" & strEmailDB(ii, 1))
      End If
    Next ii
  End Sub

  ''' <summary>
  ''' The checks run in a fixed order and stop at the first failure, so the user sees one message at
  ''' a time. The sender name, sender address and server must be set. User and password are required
  ''' only when SMTPServerRequiresAuthentication parses as True, and the password is checked after
  ''' decryption. To must be non-empty, while Cc may be empty.
  ''' </summary>
  Private Function ControleerVerplichteVelden() As Boolean
    Dim bCommandResult As Boolean = True
    Dim answer As Double

    If ReadEmailSetting("MyName") = "" Then
      MsgBox("Uw naam is nog niet ingevuld", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
      bCommandResult = False
    End If
    If bCommandResult Then
      If ReadEmailSetting("POP3Server") = "" Then
        MsgBox("U email adres is nog niet ingevuld", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        bCommandResult = False
      End If
    End If
    If bCommandResult Then
      If ReadEmailSetting("SMTPServer") = "" Then
        MsgBox("De SMTP server is nog niet ingevuld", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        bCommandResult = False
      End If
    End If
    If bCommandResult Then
      If DrillingHelpers.ParseBooleanSafe(ReadEmailSetting("SMTPServerRequiresAuthentication")) And _
         ReadEmailSetting("POP3ServerPort") = "" Then
        MsgBox("De SMTP gebruikersnaam is nog niet ingevuld", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        bCommandResult = False
      End If
    End If
    If bCommandResult Then
      If DrillingHelpers.ParseBooleanSafe(ReadEmailSetting("SMTPServerRequiresAuthentication")) And _
         DrillingHelpers.DecryptText(ReadEmailSetting("POP3ServerPassword")) = "" Then
        MsgBox("Het SMTP wachtwoord is nog niet ingevuld", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        bCommandResult = False
      End If
    End If
    If bCommandResult Then
      If ToComboBox.Text = "" Then
        MsgBox("U bent verplicht om een 'Aan' geldig E-mail adres in te vullen.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        ToComboBox.Focus()
        bCommandResult = False
      End If
    End If
    If bCommandResult Then
      ' An empty subject is allowed only after confirmation. A reply of 2 or 7 (MsgBoxResult
      ' Cancel or No) keeps the form open with focus on the subject; any other reply lets the send
      ' go ahead.
      If SubjectTextBox.Text = "" Then
        answer = DrillingHelpers.CloseMessagePanel(Me, My.Resources.Translations.Email_weer_ingevuld, _
                                                   My.Resources.Translations.Aanverzoek_klaar_te_verzenden, SharedState.strDialogTitle)
        If answer = MsgBoxResult.Cancel Or answer = MsgBoxResult.No Then
          SubjectTextBox.Focus()
          bCommandResult = False
        End If
      End If
    End If
    Return bCommandResult
  End Function

  ''' <summary>
  ''' Reads one e-mail setting from the key SettingsForm saves them under, by the value name
  ''' SettingsForm gives it. A value not yet saved reads as "".
  ''' </summary>
  Private Function ReadEmailSetting(ByVal strName As String) As String
    Dim objSubKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\OpenNETCF\Desktop", True).CreateSubKey("Email")
    ReadEmailSetting = CStr(objSubKey.GetValue(strName, ""))
    objSubKey.Close()
  End Function

  Private Function IsCloseConfirmed() As Boolean
    Dim bCommandResult As Boolean = True
    Dim answer As Double

    ' The prompt appears only when nothing has been sent and a To address is present. After a
    ' successful send, or with an empty To field, closing goes ahead at once.
    If Not blnEmailSend And Not (ToComboBox.Text = "") Then
      answer = DrillingHelpers.CloseMessagePanel(Me, My.Resources.Translations.Deze_email, _
                                                 My.Resources.Translations.Uw_email_ingevuld, SharedState.strDialogTitle)
      ' 2 and 7 are MsgBoxResult Cancel and No, which keep the form open; 6 (Yes) allows closing.
      ' Any other value keeps the default of True.
      If answer = MsgBoxResult.Cancel Or answer = MsgBoxResult.No Then
        BackgroundPanel.Focus()
        bCommandResult = False
      End If
      If answer = MsgBoxResult.Yes Then
        bCommandResult = True
      End If
    End If
    Return bCommandResult
  End Function

  ''' <summary>
  ''' The message and the server settings are built from the form and the registry, progress
  ''' handlers are attached, and SendMail runs synchronously on the UI thread. Each exception type
  ''' becomes a message in strError that is shown after the Try block, and the function returns True
  ''' only when SendMail completes.
  ''' </summary>
  Private Function LogRapportVerzendenEmailSmtp() As Boolean
    Dim bCommandResult As Boolean = False
    ' The flag is reset before sending, so a failed attempt leaves it False and closing will still
    ' ask for confirmation.
    blnEmailSend = False
    Dim oMail As SmtpMail = New SmtpMail(My.Resources.Translations.TryIt)
    Dim oSmtp As SmtpClient = New SmtpClient
    Dim strError As String = ""
    Dim FileAttachmentsArray As ArrayList
    Dim oServer As SmtpServer
    Dim i As Integer
    Try
      Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

      ' Reset the context of the SmtpMail Component
      oMail.Reset()

      ' The sender is built from the two From labels joined with delimiters held in resources, so
      ' it follows the stored settings rather than user input.
      oMail.From = New MailAddress(FromNameLabel.Text & My.Resources.Translations.LeftParenthesis & FromEmailLabel.Text & My.Resources.Translations.RightParenthesisLeftAngle)
      oMail.To = New AddressCollection(ToComboBox.Text)
      oMail.Cc = New AddressCollection(CcComboBox.Text)
      oMail.Subject = SubjectTextBox.Text
      oMail.TextBody = BodyTextBox.Text
      '
      ' Add an attachment into the mail
      '
      FileAttachmentsArray = New ArrayList
      ' A single attachment, the full path of the report. The loop adds every entry, so more files
      ' can be attached by adding paths to the list.
      FileAttachmentsArray.Add(SharedState.strFilespec)
      For i = 0 To FileAttachmentsArray.Count - 1
        oMail.AddAttachment(CStr(FileAttachmentsArray(i)))
      Next

      ' Your smtp server address
      oServer = New SmtpServer(ReadEmailSetting("SMTPServer"))
      ' The connection defaults to plain. The port is set only when EMailAccountConfig is non-empty,
      ' and SSL replaces this connection type only when SMTPServerAuthentication parses as True.
      oServer.ConnectType = SmtpConnectType.ConnectNormal

      ' The port is changed only when the value is non-empty, so the library's default port
      ' applies when it is not set.
      If ReadEmailSetting("EMailAccountConfig") <> "" Then oServer.Port = DrillingHelpers.ParseIntegerSafe(ReadEmailSetting("EMailAccountConfig"))
      If DrillingHelpers.ParseBooleanSafe(ReadEmailSetting("SMTPServerRequiresAuthentication")) Then
        oServer.User = ReadEmailSetting("POP3ServerPort")
        oServer.Password = DrillingHelpers.DecryptText(ReadEmailSetting("POP3ServerPassword"))
      End If

      If DrillingHelpers.ParseBooleanSafe(ReadEmailSetting("SMTPServerAuthentication")) Then oServer.ConnectType = SmtpConnectType.ConnectSSLAuto

      ' Hook the events of the SmtpClient class
      AddHandler oSmtp.OnIdle, AddressOf OnIdle
      AddHandler oSmtp.OnAuthorized, AddressOf OnAuthorized
      AddHandler oSmtp.OnConnected, AddressOf OnConnected
      AddHandler oSmtp.OnSecuring, AddressOf OnSecuring
      AddHandler oSmtp.OnSendingDataStream, AddressOf OnSendingDataStream

      '
      StatusBar.Text = My.Resources.Translations.start
      ' The progress bar is reset before every attempt, because OnSendingDataStream only moves it
      ' forward from the reported byte counts.
      SendProgressBar.Value = 0
      ' This call blocks until the send completes or fails. The form keeps repainting only because
      ' OnIdle and OnSendingDataStream call Application.DoEvents.
      oSmtp.SendMail(oServer, oMail)
      Cursor.Current = System.Windows.Forms.Cursors.Default    'Terug naar de pijl

      MsgBox(My.Resources.Translations.Email_Succesvol_verzonden_naar & AttachmentsLabel.Text & My.Resources.Translations.Comma & ToComboBox.Text & _
             If(CcComboBox.Text <> "", My.Resources.Translations.en & CcComboBox.Text, ""))
      '
      StatusBar.Text = My.Resources.Translations.gereed
      bCommandResult = True
      ' Set only on this success path; it makes the Close in cmdSend_Click skip the discard
      ' prompt.
      blnEmailSend = True
    Catch ep As SmtpTerminatedException
      strError = ep.Message
      MsgBox(My.Resources.Translations.Check_internet_connectie_mbt_EASendMail_versie_5_plus & strError)

      ' Catch Smtp Server Exception
    Catch eo As SmtpServerException
      strError = String.Format(My.Resources.Translations.m_2_op_smtp_exception, eo.ErrorMessage)
      ' An error text longer than 100 characters is replaced by a short refusal message, but only
      ' when the configured server name contains the server name held in resources. Every other
      ' server error gets the resource message with the error text and the server name.
      If Len(strError) > 100 And ReadEmailSetting("SMTPServer").Contains(My.Resources.Translations.Smtp_Server_Ziggo) Then
        strError = String.Format("De SMTP server " & ReadEmailSetting("SMTPServer") & " weigert de verbinding.")
      Else
        strError = String.Format(My.Resources.Translations.verbinding_geweigerd, eo.ErrorMessage & vbCrLf & ReadEmailSetting("SMTPServer"))
      End If

      ' Catch connection socket exception
    Catch eonc As System.Net.Sockets.SocketException
      strError = String.Format(My.Resources.Translations.onderwater_werk & ReadEmailSetting("SMTPServer") & _
                               My.Resources.Translations.overbelading_op_netwerk_operation, eonc.ErrorCode, eonc.Message)

    Catch ev As System.ComponentModel.Win32Exception
      strError = String.Format(My.Resources.Translations.Check_internet_verbinding_1, ev.ErrorCode, ev.Message)

      ' Catch other exceptions
    Catch exp As Exception
      strError = String.Format(My.Resources.Translations.Cannot_send_email_1, exp.Message)
    End Try
    ' The code below runs on both success and failure: the cursor is restored, any error is shown
    ' and left on the status bar, and the input panel is collapsed.
    Cursor.Current = System.Windows.Forms.Cursors.Default
    If strError.Length > 0 Then
      MessageBox.Show(strError, SharedState.strDialogTitle)
      StatusBar.Text = strError
    End If
    DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    Return bCommandResult
  End Function

  ''' <summary>
  ''' Only the first row whose address matches exactly is stamped. An empty string, or an address
  ''' not in the table, leaves the table unchanged. The stamp uses Date.Now.ToString() in the
  ''' current culture, which the oldest-row search later reads back with CDate.
  ''' </summary>
  Private Sub StrEmailDB_UpdateDate(ByVal strTxtTo As String)
    Dim pp As Integer

    If strTxtTo <> "" Then
      For pp = 1 To 25
        If strEmailDB(pp, 0) = strTxtTo Then
          strEmailDB(pp, 1) = Date.Now.ToString()
          Exit For
        End If
      Next pp
    End If
  End Sub

  ''' <summary>
  ''' Every row holding the address is cleared, including duplicates. The rows are then copied into
  ''' a new 26-by-2 work array that replaces strEmailDB.
  ''' </summary>
  Private Sub StrEmailDBWisAdr(ByVal strTxtTo As String)
    Dim dd As Integer
    Dim uu As Integer
    Dim strEmailDBWork(25, 1) As String

    For dd = 1 To 25
      If strEmailDB(dd, 0) = strTxtTo Then
        strEmailDB(dd, 0) = ""
        strEmailDB(dd, 1) = ""
      End If
    Next dd

    'Schuif de gevulde entries naar voren.
    uu = 0
    ' The target index uu goes up by one for each row and back down for an empty row, so it only
    ' advances past filled rows, which are the only rows copied.
    For dd = 1 To 25
      uu = uu + 1
      If strEmailDB(dd, 0) = "" Then
        uu = uu - 1
      Else
        strEmailDBWork(uu, 0) = strEmailDB(dd, 0)
        strEmailDBWork(uu, 1) = strEmailDB(dd, 1)
      End If
    Next dd
    ' Row 25 of the work array is always left empty before it replaces the table.
    strEmailDBWork(25, 0) = Nothing
    strEmailDBWork(25, 1) = Nothing
    strEmailDB = strEmailDBWork
  End Sub

  ' Raised when send progress changed.
  ' @param sender Parent object
  ' @param cancel Cancel the sending operation
  Public Sub OnIdle(ByVal sender As Object, ByRef cancel As Boolean)
    If Not cancel Then
      ' we call DoEvents of Application class in OnIdle event to avoid blocking the form
      ' while the mail is being sent.
      Application.DoEvents()
    End If
  End Sub

  ' Raised when smtp component connected to smtp server
  ' @param sender Parent object
  ' @param cancel Cancel the sending operation
  Public Sub OnConnected(ByVal sender As Object, ByRef cancel As Boolean)
    StatusBar.Text = My.Resources.Translations.verbinding
  End Sub

  ' Raised when the mail data is being send
  ' @param sender Parent object
  ' @param intSent Bytes has been sent to Smtp server
  ' @param intTotal Total bytes will be sent to Smtp Server
  ' @param cancel Cancel the sending operation
  Public Sub OnSendingDataStream(ByVal sender As Object, ByVal intSent As Integer, ByVal intTotal As Integer, ByRef cancel As Boolean)
    StatusBar.Text = My.Resources.Translations.sending
    ' intSent is widened to Long before multiplying by 100 so large byte counts cannot overflow
    ' Integer. For example, 30,000 of 120,000 bytes gives 3,000,000 / 120,000 = 25, and CInt
    ' rounds the Double result.
    Dim ii As Integer = CInt(CLng(intSent) * 100 / intTotal)
    SendProgressBar.Value = ii

    ' When all bytes are sent, the status changes from the sending text to the completed text.
    If (intSent = intTotal) Then
      StatusBar.Text = My.Resources.Translations.completed
    End If
    ' Lets the form repaint the progress bar while SendMail is still blocking the UI thread.
    Application.DoEvents()
  End Sub

  ' Raised when smtp component command success authorized
  ' @param sender Parent object
  ' @param cancel Cancel the sending operation
  Public Sub OnAuthorized(ByVal sender As Object, ByRef cancel As Boolean)
    StatusBar.Text = My.Resources.Translations.login
  End Sub

  ' Raised when smtp component is securing connection
  ' @param sender Parent object
  ' @param cancel Cancel the sending operation
  Public Sub OnSecuring(ByVal sender As Object, ByRef cancel As Boolean)
    StatusBar.Text = My.Resources.Translations.begin_Tls_session
  End Sub

  Private Sub pnlAchtergrond_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundPanel.Click
    ' Tapping empty space on the panel hides the input panel.
    DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
  End Sub

  Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles BodyTextBox.GotFocus, ToTextBox.GotFocus, CcTextBox.GotFocus, SubjectTextBox.GotFocus
    ' ToTextBox and CcTextBox are visible only while an address is being typed; when focus leaves
    ' ToTextBox, this and txtTo_LostFocus both run.
    DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
  End Sub

  Private Sub TextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles BodyTextBox.LostFocus, ToTextBox.LostFocus, CcTextBox.LostFocus, SubjectTextBox.LostFocus
    DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
  End Sub

  Private Sub LocalSip_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocalSipPanel.EnabledChanged
    ' With the shared flag set, the flag is cleared before Enabled is changed, so the
    ' EnabledChanged raised by that change takes the plain branch below instead of running this
    ' branch again. The flag is restored afterwards.
    If SharedState.blnLocalSIPChanged Then
      If LocalSipPanel.Enabled Then
        SharedState.blnLocalSIPChanged = False
        LocalSipPanel.Enabled = False
        DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
        SharedState.blnLocalSIPChanged = True
      ElseIf Not LocalSipPanel.Enabled Then
        SharedState.blnLocalSIPChanged = False
        LocalSipPanel.Enabled = False
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
        SharedState.blnLocalSIPChanged = True
      End If
    Else
      If LocalSipPanel.Enabled Then
        DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
      Else
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
      End If
    End If
  End Sub

  Private Sub EmailForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    Dim tControl As Control
    Dim oNav As Navigate

    ' KeyPreview is set on the form, so arrow keys and Enter arrive here before the focused
    ' control. They are passed to Navigate on the panel, and its result decides whether the key
    ' counts as handled.
    If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
      oNav = New Navigate
      If e.KeyCode = Keys.Up Then
        e.Handled = oNav.Up(BackgroundPanel)
      End If
      If e.KeyCode = Keys.Down Then
        e.Handled = oNav.Down(BackgroundPanel)
      End If
      If e.KeyCode = Keys.Right Then
        e.Handled = oNav.Right(BackgroundPanel)
      End If
      If e.KeyCode = Keys.Left Then
        e.Handled = oNav.Left(BackgroundPanel)
      End If
      ' Enter acts like moving right, except on a combo box, where it is left to the combo itself.
      ' A focused check box is toggled first, because If(Checked, 0, 1) turned into a Boolean
      ' inverts it.
      If e.KeyCode = Keys.Enter And Not TypeOf DrillingHelpers.FindFocusedChild(BackgroundPanel) Is ComboBox Then
        tControl = DrillingHelpers.FindFocusedChild(BackgroundPanel)
        If TypeOf tControl Is CheckBox Then
          DirectCast(tControl, CheckBox).Checked = CBool(If(DirectCast(tControl, CheckBox).Checked, 0, 1))
        End If
        e.Handled = oNav.Right(BackgroundPanel)
      End If
    End If
  End Sub

  Private Sub cboToComboBoxProcessTextField(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles ToComboBox.SelectedIndexChanged
    '
    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    ' Handling is skipped while the lists are filled or selected by code, which Load and the
    ' LostFocus handlers do with the flag cleared.
    If SharedState.blnComboBoxChanged Then
      ' Choosing the final list entry swaps in an empty ToTextBox at the combo's position and tab
      ' order, and moves the combo to tab index 1000 out of the way.
      If ToComboBox.Text = My.Resources.Translations.strTxtC_Text_A Then
        ToTextBox.Text = ""
        ToComboBox.Visible = False
        ToTextBox.TabIndex = ToComboBox.TabIndex
        ToComboBox.TabIndex = 1000
        ToTextBox.Visible = True
      End If

      ' Picking an address from the list counts as using it, so its row gets a fresh timestamp.
      StrEmailDB_UpdateDate(ToComboBox.Text)

      If ToComboBox.Text = "" Then
        ToTextBox.Text = ""
      End If

      ' Focus goes to the panel and then back to a control so the focus change takes effect after
      ' the swap.
      BackgroundPanel.Focus()

      If ToComboBox.Text = My.Resources.Translations.strTxtC_Text_A Then
        ToTextBox.Focus()
      Else
        ToComboBox.Focus()
      End If
    End If

    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default    'Terug naar de pijl
    Menu = MainMenu1
  End Sub

  Private Sub cboCcComboBoxProcessTextField(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles CcComboBox.SelectedIndexChanged
    'Als tekstveld gewijzigd moet worden:
    '   tekstveld leeg maken en zichtbaar maken in plaats van de combobox.
    '
    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    If SharedState.blnComboBoxChanged Then
      ' Same swap for Cc, triggered by the Cc list's own final entry; CcTextBox takes the combo's
      ' tab index.
      If CcComboBox.Text = My.Resources.Translations.blank Then
        CcTextBox.Text = ""
        CcComboBox.Visible = False
        CcTextBox.TabIndex = CcComboBox.TabIndex
        CcComboBox.TabIndex = 1000
        CcTextBox.Visible = True
      End If

      StrEmailDB_UpdateDate(CcComboBox.Text)

      If CcComboBox.Text = "" Then
        CcTextBox.Text = ""
      End If

      BackgroundPanel.Focus()

      If CcComboBox.Text = My.Resources.Translations.blank Then
        CcTextBox.Focus()
      Else
        CcComboBox.Focus()
      End If
    End If

    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default    'Terug naar de pijl
    Menu = MainMenu1
  End Sub

  Private Sub txtTo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles ToTextBox.LostFocus
    ' The flag is cleared because Items.Clear, Items.Add and SelectedItem below raise
    ' SelectedIndexChanged, and that handler must not swap controls in the middle of this one. The
    ' flag is set back at the end.
    SharedState.blnComboBoxChanged = False
    DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)

    Dim blnRecordFound As Boolean = False
    Dim cboItem As Object
    Dim ii As Integer
    Dim strLaatstgebruikt As String
    Dim Dateii As Date
    Dim Datejj As Date
    Dim iioldest As Integer
    Dim jj As Integer

    For Each cboItem In ToComboBox.Items
      If cboItem.ToString() = ToTextBox.Text Then
        blnRecordFound = True
      End If
    Next
    ' The combo is shown again even when the typed text is rejected or already listed; in those
    ' cases only the text box is cleared.
    ToTextBox.Visible = False
    ToComboBox.Visible = True
    ' And binds tighter than AndAlso, so blnIsValidEmailAddress, and the warning box it may show,
    ' runs only for a new, non-empty address.
    If Not blnRecordFound And ToTextBox.Text <> "" AndAlso blnIsValidEmailAddress(ToTextBox.Text) Then
      'Now the addition to EmailDB takes place.
      'EmailDB is limited to 25 entries.
      'First find a blank record. If found, overwrite.
      'If not found, find the oldest record and overwrite.
      '
      ii = 0
      ' The first free row is taken if there is one. Otherwise every row's timestamp is parsed
      ' with CDate and the earliest one is replaced; because the test is <=, a tie goes to the
      ' later row. For example, with all 25 rows full and row 7 holding the earliest time, row 7
      ' is overwritten.
      For jj = 1 To 25
        If strEmailDB(jj, 0) = "" Then
          ii = jj
          Exit For
        End If
      Next
      If ii = 0 Then
        Dateii = CDate(strEmailDB(1, 1))
        iioldest = 1
        For jj = 1 To 25
          Datejj = CDate(strEmailDB(jj, 1))
          If Datejj <= Dateii Then
            Dateii = Datejj : iioldest = jj
          End If
        Next
        ii = iioldest
      End If
      strEmailDB(ii, 0) = ToTextBox.Text
      strEmailDB(ii, 1) = Date.Now.ToString()

      'Sorting time.
      Dim arrTemp() As String = New String() {}
      ' Each filled row is written as address?timestamp, so Array.Sort orders the entries by
      ' address. After ReDim clears the table, the sorted rows are written back from row 1, which
      ' moves all free rows to the end.
      For jj = 1 To UBound(strEmailDB)
        If strEmailDB(jj, 0) <> "" Then
          If UBound(strEmailDB) = -1 Then
            ReDim arrTemp(0)
          Else
            ReDim Preserve arrTemp(UBound(arrTemp) + 1)
          End If
          arrTemp(UBound(arrTemp)) = strEmailDB(jj, 0) & "?" & strEmailDB(jj, 1)
        End If
      Next jj                            'This fills arrTemp() with content from EmailDB
      Array.Sort(arrTemp)                        'Actual sorting is done
      '
      ReDim strEmailDB(25, 1)                          'redim strEmailDB to 25 entries
      Dim strArray() As String
      For ii = 0 To UBound(arrTemp)
        strArray = DrillingHelpers.SplitByDelimiter(arrTemp(ii), "?")
        strEmailDB(ii + 1, 0) = strArray(0)
        strEmailDB(ii + 1, 1) = strArray(1)
      Next ii
      '
      StrEmailDB_UpdateDate(ToTextBox.Text)

      '
      strLaatstgebruikt = CcComboBox.Text
      ToComboBox.Items.Clear()
      CcComboBox.Items.Clear()
      '
      ToComboBox.Items.Add("")
      CcComboBox.Items.Add("")
      ' The rebuilt lists keep the load-time layout: an empty item, the sorted addresses, then a
      ' final resource-text entry for each list.
      For ii = 0 To UBound(arrTemp)
        If strEmailDB(ii + 1, 0) <> "" Then
          ToComboBox.Items.Add(strEmailDB(ii + 1, 0))
          CcComboBox.Items.Add(strEmailDB(ii + 1, 0))
        End If
      Next ii
      ToComboBox.Items.Add(My.Resources.Translations.strTxtC_Text_A)
      CcComboBox.Items.Add(My.Resources.Translations.blank)
      ' The new address becomes the To selection. This raises SelectedIndexChanged, which is
      ' ignored while the flag is cleared.
      ToComboBox.SelectedItem = ToTextBox.Text
      CcComboBox.SelectedItem = strLaatstgebruikt
    End If
    '
    ToComboBox.TabIndex = ToTextBox.TabIndex
    ToTextBox.TabIndex = 1001
    ToTextBox.Text = ""
    If ToComboBox.Text = My.Resources.Translations.strTxtC_Text_A Then
      ToComboBox.Text = ""
    End If
    ToComboBox.Focus()
    SharedState.blnComboBoxChanged = True
  End Sub

  Private Sub txtCc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CcTextBox.LostFocus
    SharedState.blnComboBoxChanged = False
    DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    '
    Dim blnRecordFound As Boolean = False
    Dim cboItem As Object
    Dim ii As Integer
    Dim strLaatstgebruikt As String
    Dim Dateii As Date
    Dim Datejj As Date
    Dim iioldest As Integer
    Dim jj As Integer
    Dim strArray() As String

    ' The To list holds the same stored addresses as the Cc list, so searching it is enough to
    ' find an address already present.
    For Each cboItem In ToComboBox.Items
      If cboItem.ToString() = CcTextBox.Text Then
        blnRecordFound = True
      End If
    Next
    CcTextBox.Visible = False
    CcComboBox.Visible = True
    ' Mirrors the To handler: new valid addresses take a free or the oldest row, the table is
    ' sorted and both lists are rebuilt. Here the To selection is the one saved and restored.
    If Not blnRecordFound And CcTextBox.Text <> "" AndAlso blnIsValidEmailAddress(CcTextBox.Text) Then
      'Now the addition to EmailDB takes place.
      'EmailDB is limited to 25 entries.
      'First find a blank record. If found, overwrite.
      'If not found, find the oldest record and overwrite.
      '
      ii = 0
      For jj = 1 To 25
        If strEmailDB(jj, 0) = "" Then
          ii = jj
          Exit For
        End If
      Next
      If ii = 0 Then
        Dateii = CDate(strEmailDB(1, 1))
        iioldest = 1
        For jj = 1 To 25
          Datejj = CDate(strEmailDB(jj, 1))
          If Datejj <= Dateii Then
            Dateii = Datejj : iioldest = jj
          End If
        Next
        ii = iioldest
      End If
      strEmailDB(ii, 0) = CcTextBox.Text
      strEmailDB(ii, 1) = Date.Now.ToString()

      'Sorting time.
      Dim arrTemp() As String = New String() {}
      For jj = 1 To UBound(strEmailDB)
        If strEmailDB(jj, 0) <> "" Then
          If UBound(strEmailDB) = -1 Then
            ReDim arrTemp(0)
          Else
            ReDim Preserve arrTemp(UBound(arrTemp) + 1)
          End If
          arrTemp(UBound(arrTemp)) = strEmailDB(jj, 0) & "?" & strEmailDB(jj, 1)
        End If
      Next jj                            'This fills arrTemp() with content from EmailDB
      Array.Sort(arrTemp)                        'Actual sorting is done
      '
      ReDim strEmailDB(25, 1)                          'redim strEmailDB to 25 entries

      For ii = 0 To UBound(arrTemp)
        strArray = DrillingHelpers.SplitByDelimiter(arrTemp(ii), "?")
        strEmailDB(ii + 1, 0) = strArray(0)
        strEmailDB(ii + 1, 1) = strArray(1)
      Next ii
      '
      StrEmailDB_UpdateDate(CcTextBox.Text)

      '
      strLaatstgebruikt = ToComboBox.Text
      ToComboBox.Items.Clear()
      CcComboBox.Items.Clear()
      '
      ToComboBox.Items.Add("")
      CcComboBox.Items.Add("")
      For ii = 0 To UBound(arrTemp)
        If strEmailDB(ii + 1, 0) <> "" Then
          ToComboBox.Items.Add(strEmailDB(ii + 1, 0))
          CcComboBox.Items.Add(strEmailDB(ii + 1, 0))
        End If
      Next ii
      ToComboBox.Items.Add(My.Resources.Translations.strTxtC_Text_A)
      CcComboBox.Items.Add(My.Resources.Translations.blank)

      ToComboBox.SelectedItem = strLaatstgebruikt
      ' The new address becomes the Cc selection while the flag is still cleared.
      CcComboBox.SelectedItem = CcTextBox.Text
    End If
    '
    CcComboBox.TabIndex = CcTextBox.TabIndex
    CcTextBox.TabIndex = 1001
    CcTextBox.Text = ""
    If CcComboBox.Text = My.Resources.Translations.Me_strA_Text Then
      CcComboBox.Text = ""
    End If
    CcComboBox.Focus()
    SharedState.blnComboBoxChanged = True
  End Sub

  Private Sub LeaveAddressTextBoxes()
    ' Moving focus to the subject raises LostFocus on the address text box, which runs its handler
    ' and commits the typed address before the form closes.
    If ToTextBox.Focused Or CcTextBox.Focused Then
      SubjectTextBox.Focus()
    End If
  End Sub

  Private Sub Hookup_TextBox_to_CheckEmailAddress()
    ' Both address text boxes share one filter; it is attached in code during Load instead of
    ' through Handles.
    AddHandler ToTextBox.TextChanged, AddressOf txtTo_TextChanged
    AddHandler CcTextBox.TextChanged, AddressOf txtTo_TextChanged
  End Sub

  Private Sub txtTo_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
    ValidCharacterHandlingEmail(DirectCast(sender, TextBox))
  End Sub

  ''' <summary>
  ''' Line breaks are removed on every change, including changes made by code. The character filter
  ''' runs only when SharedState.blnTextBoxChanged is set and the box has focus, which limits it to
  ''' typing. It keeps letters, digits, space and the listed ASCII punctuation, and leaves out other
  ''' codes such as '?'; for example, "a?b@c" becomes "ab@c".
  ''' </summary>
  Public Sub ValidCharacterHandlingEmail(ByVal txtBox As Control)
    Dim strB As String
    Dim strForE As String
    Dim chrE As Char
    Dim iStartE As Integer

    '
    'Bypass if not a textbox, or if the change is not made by the user
    '
    If txtBox IsNot Nothing Then
      txtBox.Text = DrillingHelpers.StripLineBreaks(txtBox.Text)
      If txtBox IsNot Nothing And SharedState.blnTextBoxChanged Then
        If txtBox.Focused Then
          strForE = ""
          strB = txtBox.Text
          For iStartE = 0 To strB.Length - 1
            chrE = strB(iStartE)
            If Asc(chrE) >= 65 And Asc(chrE) <= 90 Or Asc(chrE) >= 97 And Asc(chrE) <= 122 Or _
               Asc(chrE) >= 48 And Asc(chrE) <= 57 Or Asc(chrE) = 33 Or _
               Asc(chrE) >= 35 And Asc(chrE) <= 39 Or Asc(chrE) = 42 Or Asc(chrE) = 43 Or _
               Asc(chrE) = 45 Or Asc(chrE) = 47 Or _
               Asc(chrE) = 61 Or _
               Asc(chrE) >= 94 And Asc(chrE) <= 96 Or _
               Asc(chrE) >= 123 And Asc(chrE) <= 126 Or _
               Asc(chrE) = 46 Or _
               Asc(chrE) = 32 Or _
               Asc(chrE) = 34 Or _
               Asc(chrE) = 40 Or _
               Asc(chrE) = 41 Or _
               Asc(chrE) = 44 Or _
               Asc(chrE) = 58 Or _
               Asc(chrE) = 59 Or _
               Asc(chrE) = 60 Or _
               Asc(chrE) = 62 Or _
               Asc(chrE) = 64 Or _
               Asc(chrE) >= 91 And Asc(chrE) <= 93 Then
              strForE = strForE & chrE
            End If
          Next iStartE
          ' Setting Text raises TextChanged again, but the filtered text passes the filter
          ' unchanged, so the second pass changes nothing.
          txtBox.Text = strForE
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' The pattern check is DrillingHelpers.IsValidPattern; on failure a warning is shown before
  ''' returning False. Both the To and the Cc text boxes use this check.
  ''' </summary>
  Private Function blnIsValidEmailAddress(ByVal email As String) As Boolean
    Dim blnCommandResult As Boolean

    blnCommandResult = True
    If Not DrillingHelpers.IsValidPattern(email) Then
      blnCommandResult = False
      MsgBox("Het 'Aan' email address bevat ongeldige of niet geaccepteerde tekens of heeft een foute structuur", _
             MsgBoxStyle.Critical, SharedState.strDialogTitle)
    End If
    Return blnCommandResult
  End Function

End Class
End Namespace

Imports Microsoft.Win32
Imports [Shared]

Namespace EvraNo
''' <summary>
''' Code half of the partial form whose controls are built by InitializeComponent; Load fills the
''' controls from the registry, and Closing validates them and writes them back unless the Cancel
''' menu item started the close.
''' </summary>
Public Class SettingsForm

    Public strYourname As String
    ''' <summary>
    ''' Set only by the Cancel menu item; while True, Closing skips both validation and saving, so
    ''' the form closes with nothing written.
    ''' </summary>
    Dim blnCancel As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, since every handler below reaches controls it creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub EMailconfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        ' Hooked before the registry values are loaded, so filling SmtpPortTextBox in
        ' getEmailUserName already raises fuTextChanged.
        fuTextChangedEventHandler()

        ' Masks the decrypted password that getEmailUserName puts into the box.
        PasswordTextBox.PasswordChar = "●"c

        txtEMailOptions()
        ' Setting OutgoingAuthCheckBox.Checked in here raises CheckedChanged, which enables the
        ' user name and password controls that InitializeComponent leaves disabled.
        getEmailUserName()

        ' Leaves focus on the panel, so no text box's GotFocus handler runs as the form opens.
        BackgroundPanel.Focus()

        Cursor.Current = Cursors.Default
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Runs for every close, including the one started by the Cancel menu item.
    ''' </summary>
    Private Sub EMailconfig_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If blnCancel = False Then
            ' validateField shows its own message and focuses the offending box, so on failure
            ' only the close needs stopping here.
            If validateField() Then
                Cursor.Current = Cursors.WaitCursor

                setEmailUserName()

                Cursor.Current = Cursors.Default
            Else
                ' Keeps the form open so the user can correct the field; nothing is saved.
                e.Cancel = True
            End If
        End If
        Me.Menu = mnuMain
    End Sub


    ''' <summary>
    ''' blnCancel must be set before Close, because Closing reads it while Close runs.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelMenuItem.Click
        ' Form sluiten
        blnCancel = True
        Me.Close()
        Me.Menu = mnuMain
    End Sub

    ''' <summary>
    ''' Keeps the two login labels and boxes enabled exactly when the authentication box is checked;
    ''' validateField requires them only in that same state. It follows CheckedChanged, which every
    ''' runtime raises when Checked is set from code (Mono raises no CheckStateChanged then).
    ''' </summary>
    Private Sub chkOutgoingServerAuthenitcationRequired_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutgoingAuthCheckBox.CheckedChanged
        UserNameLabel.Enabled = OutgoingAuthCheckBox.Checked
        UserNameTextBox.Enabled = OutgoingAuthCheckBox.Checked

        PasswordLabel.Enabled = OutgoingAuthCheckBox.Checked
        PasswordTextBox.Enabled = OutgoingAuthCheckBox.Checked
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpMenuItem.Click
        MsgBox("For all your questions and provided by LANNEVAN Smart Field." + vbCrLf + "1/02/2008" + vbCrLf + "v.1.00", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, SharedState.strDialogTitle)
    End Sub

    Private Sub txtEMailOptions()
    End Sub

    ''' <summary>
    ''' Each field is read under On Error Resume Next, so a missing value, whose GetValue gives
    ''' Nothing and makes ToString fail, leaves that box at its current text and the next field is
    ''' still read.
    ''' </summary>
    Private Sub getEmailUserName()

        ' These opens run before On Error Resume Next, so an exception from them leaves the method
        ' and reaches Load.
        Dim objClearSubKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\LANNEVAN-Smart-Field", True).CreateSubKey("General")
        Dim objSubKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\OpenNETCF\Desktop", True).CreateSubKey("Email")

        On Error Resume Next

        YourNameTextBox.Text = objSubKey.GetValue("MyName").ToString
        ' A stored name of "tmp" is swapped for what DrillingHelpers.ReadRegistryValue returns for
        ' "IMEI".
        If YourNameTextBox.Text = "tmp" Then YourNameTextBox.Text = DrillingHelpers.ReadRegistryValue("IMEI")


        EmailAddressTextBox.Text = objSubKey.GetValue("POP3Server").ToString
        SmtpServerTextBox.Text = objSubKey.GetValue("SMTPServer").ToString
        ' The port text is kept under the value named EMailAccountConfig; setEmailUserName writes
        ' that same name, and the two must stay in step.
        SmtpPortTextBox.Text = objSubKey.GetValue("EMailAccountConfig").ToString
        ' Read back from the "True" or "False" text that Boolean.ToString produced in
        ' setEmailUserName.
        SslCheckBox.Checked = DrillingHelpers.ParseBooleanSafe(objSubKey.GetValue("SMTPServerAuthentication").ToString)
        OutgoingAuthCheckBox.Checked = DrillingHelpers.ParseBooleanSafe(CStr(objSubKey.GetValue("SMTPServerRequiresAuthentication")))

        ' The user name is kept under the value named POP3ServerPort, matching the write in
        ' setEmailUserName.
        UserNameTextBox.Text = objSubKey.GetValue("POP3ServerPort").ToString
        ' DecryptText here and EncryptText in setEmailUserName are used as a pair and must be kept
        ' in step.
        PasswordTextBox.Text = DrillingHelpers.DecryptText(objSubKey.GetValue("POP3ServerPassword").ToString)

        objClearSubKey.Close()
        objSubKey.Close()
    End Sub

    ''' <summary>
    ''' Writes each control's value as a string under On Error Resume Next, so a failed SetValue
    ''' skips that value and the rest are still written.
    ''' </summary>
    Private Sub setEmailUserName()

        Cursor.Current = Cursors.WaitCursor


        Dim objClearSubKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\LANNEVAN-Smart-Field", True).CreateSubKey("Employee")
        Dim objSubKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\OpenNETCF\Desktop", True).CreateSubKey("Email")

        On Error Resume Next

        objSubKey.SetValue("MyName", YourNameTextBox.Text)

        objSubKey.SetValue("POP3Server", EmailAddressTextBox.Text)
        objSubKey.SetValue("SMTPServer", SmtpServerTextBox.Text)
        objSubKey.SetValue("EMailAccountConfig", SmtpPortTextBox.Text)

        ' Booleans are stored as Boolean.ToString text, "True" or "False", which getEmailUserName
        ' parses back.
        objSubKey.SetValue("SMTPServerAuthentication", SslCheckBox.Checked.ToString)
        objSubKey.SetValue("SMTPServerRequiresAuthentication", OutgoingAuthCheckBox.Checked.ToString)

        objSubKey.SetValue("POP3ServerPort", UserNameTextBox.Text)
        ' User name and password are written even when authentication is unchecked, so their text
        ' is kept for a later re-check.
        objSubKey.SetValue("POP3ServerPassword", DrillingHelpers.EncryptText(PasswordTextBox.Text))

        objClearSubKey.Close()
        objSubKey.Close()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks fields in screen order and stops at the first failure, since each later check runs
    ''' only while blnResult is still True; the user sees one message and focus lands on that box.
    ''' Example: a name filled in and an empty EmailAddressTextBox gives its message, focuses that
    ''' box and returns False, so Closing cancels the close.
    ''' </summary>
    Private Function validateField() As Boolean
        Dim blnResult As Boolean

        blnResult = True

        If YourNameTextBox.Text = "" Then
            MsgBox("Vergeet uw naam niet aan te passen", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            YourNameTextBox.Focus()
            blnResult = False
        End If

        If blnResult Then
            If EmailAddressTextBox.Text = "" Then
                MsgBox("E-mailadres is verplicht in te vullen.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                EmailAddressTextBox.Focus()
                blnResult = False
            End If
        End If

        If blnResult Then
            ' Reached only for non-empty text, because the empty case has already set blnResult to
            ' False.
            If Not DrillingHelpers.IsValidPattern(EmailAddressTextBox.Text) Then
                MsgBox("Het e-mailadres is ongeldig.", MsgBoxStyle.Critical, SharedState.strDialogTitle)
                EmailAddressTextBox.Focus()
                blnResult = False
            End If
        End If

        If blnResult Then
            If SmtpServerTextBox.Text = "" Then
                MsgBox("SMTP & IMAP is verplicht in te vullen.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                SmtpServerTextBox.Focus()
                blnResult = False
            End If
        End If

        If blnResult Then
            ' User name and password are required only when the outgoing authentication box is
            ' checked, matching when their boxes are enabled.
            If OutgoingAuthCheckBox.Checked Then
                If UserNameTextBox.Text = "" Then
                    MsgBox("UserName is verplicht in te vullen.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    UserNameTextBox.Focus()
                    blnResult = False
                End If
            End If
        End If

        If blnResult Then
            If OutgoingAuthCheckBox.Checked Then
                If PasswordTextBox.Text = "" Then
                    MsgBox("Password is verplicht in te vullen.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    PasswordTextBox.Focus()
                    blnResult = False
                End If
            End If
        End If


        Return blnResult
    End Function

    ''' <summary>
    ''' Tapping the bare panel calls CollapseSipPanel, the same call made when these text boxes lose
    ''' focus.
    ''' </summary>
    Private Sub EnableFormWithComboBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub DisableForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles YourNameTextBox.LostFocus, PasswordTextBox.LostFocus, UserNameTextBox.LostFocus, SmtpServerTextBox.LostFocus, EmailAddressTextBox.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    ''' <summary>
    ''' Any of these text boxes gaining focus calls EnableSipLayout for the panel.
    ''' </summary>
    Private Sub EnableForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles YourNameTextBox.GotFocus, PasswordTextBox.GotFocus, UserNameTextBox.GotFocus, SmtpServerTextBox.GotFocus, EmailAddressTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
    End Sub

    ''' <summary>
    ''' Reacts to LocalSipPanel being enabled or disabled by switching the panel layout through
    ''' DrillingHelpers.
    ''' </summary>
    Private Sub LocalSip_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocalSipPanel.EnabledChanged
        Dim input As Boolean
        input = SharedState.blnLocalSIPChanged

        ' With the shared flag set, the flag is cleared around each assignment to
        ' LocalSipPanel.Enabled, so an EnabledChanged raised by that assignment takes the Else
        ' branch instead of this one; the flag is then set again.
        If input = True Then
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

    ''' <summary>
    ''' KeyPreview is set on the form, so these keys reach here before the focused control.
    ''' </summary>
    Private Sub MyOperation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter) Then

            Dim Navigate As New Navigate
            Dim tmp As System.Windows.Forms.Control

            'checks whether the direction key has been pressed if so moves the focus
            If e.KeyCode = Keys.Up Then 'up arrow
                e.Handled = Navigate.Up(BackgroundPanel)
            End If

            If e.KeyCode = Keys.Down Then 'down arrow
                e.Handled = Navigate.Down(BackgroundPanel)
            End If

            If e.KeyCode = Keys.Right Then 'right arrow
                e.Handled = Navigate.Right(BackgroundPanel) 'move focus to the right
            End If

            If e.KeyCode = Keys.Left Then 'left arrow
                e.Handled = Navigate.Left(BackgroundPanel) 'move focus to left
            End If

            ' Enter on a combo box is left to the combo box; on anything else, a focused check box
            ' is toggled first and then Navigate.Right is called as for the right arrow. Example:
            ' Enter on an unchecked SslCheckBox checks it, then focus is moved right.
            If e.KeyCode = Keys.Enter And Not TypeOf DrillingHelpers.FindFocusedChild(BackgroundPanel) Is System.Windows.Forms.ComboBox Then
                tmp = DrillingHelpers.FindFocusedChild(BackgroundPanel)
                If TypeOf tmp Is System.Windows.Forms.CheckBox Then
                    CType(tmp, System.Windows.Forms.CheckBox).Checked = Not CType(tmp, System.Windows.Forms.CheckBox).Checked
                End If

                e.Handled = Navigate.Right(BackgroundPanel) 'move focus to the right
            End If
        End If
    End Sub

    ''' <summary>
    ''' Attached in code rather than with Handles; Load calls this once per form instance, so the
    ''' handler is added once.
    ''' </summary>
    Private Sub fuTextChangedEventHandler()

        AddHandler SmtpPortTextBox.TextChanged, AddressOf fuTextChanged

    End Sub

    Private Sub fuTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Acts only while SharedState.blnTextBoxChanged is True, and passes the control
        ' FindFocusedChild finds in the panel rather than sender.
        If SharedState.blnTextBoxChanged Then
            DrillingHelpers.NormalizeTextInput(DrillingHelpers.FindFocusedChild(BackgroundPanel))
        End If

    End Sub

End Class
End Namespace

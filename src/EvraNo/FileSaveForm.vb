Imports System.IO
Imports [Shared]
Namespace EvraNo
Public Class FileSaveForm

    Private strRoot As String
    Private strFolderPath As String

#Region "Form load events"

    ''' <summary>
    ''' Order matters here: focus handlers are attached first, then the location list is filled and
    ''' its first entry selected before the folder list is built from it. ControlBoxLoad then
    ''' overwrites both combo texts with the shared values or the registry. The name box is
    ''' prefilled unless the shared name is a single double-quote character.
    ''' </summary>
    Private Sub FileSaveForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call FieldHighLight()

        Call cboLocationLoad()

        Call cboFolderLoad()

        Call ControlBoxLoad()

        If strFilename <> Chr(34) Then

            NameTextBox.Text = strFilename

        End If

        NameTextBox.Focus()

        ' Puts the caret after the last character with nothing selected, so typing appends to a
        ' prefilled name instead of replacing it.
        NameTextBox.Select(NameTextBox.Text.Length, 0)

        Me.Menu = MainMenu1

    End Sub

#End Region ' Form load events

#Region "Button Events"

    'Sub that clears the data values on the form
    Public Sub ClearForm()

        ' Each call adds another "< Select type >" entry to TypeComboBox without clearing it
        ' first, so repeated calls leave duplicates; SelectedIndex 0 always shows the first one.
        NameTextBox.Text = ""
        FolderComboBox.Items.Clear()
        FolderComboBox.Text = "< Select folder >"
        LocationComboBox.Items.Clear()
        LocationComboBox.Text = "< Select location >"

        TypeComboBox.Items.Add("< Select type >")
        TypeComboBox.SelectedIndex = 0

    End Sub

    'Cancel button event
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        ' DialogResult is set before Close so the caller reading the result sees Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        Me.Menu = MainMenu1

    End Sub

    'Ok button event
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click

        Dim intAnswer As Double
        Dim FileDateTimeBackup As String
        Dim FileNameBackup As String
        Dim FolderBackup As String
        Dim LocationBackup As String

        If FieldValidatecboType() Then

            ' The four shared values are copied before being overwritten, so that declining an
            ' overwrite puts back exactly the previous choice.
            FileDateTimeBackup = strFilespec
            LocationBackup = strLocation
            FolderBackup = strFolder
            FileNameBackup = strFilename

            'Fill in global variables
            strLocation = LocationComboBox.Text
            strFolder = FolderComboBox.Text
            strFilename = NameTextBox.Text

            ' Ensures a ".txt" ending. "notes" (length 5): Mid(s, 2, 4) gives "otes", so the
            ' result is "notes.txt". "log.txt" is kept as is. Any name of four characters or fewer
            ' always gets the suffix, so ".txt" becomes ".txt.txt".
            If Len(strFilename) > 4 Then

                If Mid(strFilename, Len(strFilename) - 3, 4) <> ".txt" Then

                    strFilename = strFilename + ".txt"

                End If

            Else

                strFilename = strFilename + ".txt"

            End If

            ' For the folder list's "< No folder >" the folder is left out of the path. Otherwise
            ' location "Card", folder "Data" and name "x.txt" give "\Card\Data\x.txt".
            If FolderComboBox.Text = "< No folder >" Then

                strFilespec = "\" + strLocation + "\" + strFilename

            Else

                strFilespec = "\" + strLocation + "\" + strFolder + "\" + strFilename

            End If

            If File.Exists(strFilespec) Then

                intAnswer = CloseMessagePanel(Me, "The file " + strFilename + " already exists. Overwrite?", _
                                         "YesNo", strDialogTitle)

                ' A result of 6 accepts the overwrite. Results of 7 and 2 both restore the backups
                ' and keep the dialog open. Any other value also keeps the dialog open but leaves
                ' the new shared values in place.
                If intAnswer = 6 Then

                    blnSaveDataFile = True

                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()

                ElseIf intAnswer = 7 Then

                    strFilespec = FileDateTimeBackup
                    strLocation = LocationBackup
                    strFolder = FolderBackup
                    strFilename = FileNameBackup

                ElseIf intAnswer = 2 Then

                    strFilespec = FileDateTimeBackup
                    strLocation = LocationBackup
                    strFolder = FolderBackup
                    strFilename = FileNameBackup

                End If

            Else

                blnSaveDataFile = True

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            End If

        End If

        Me.Menu = MainMenu1

    End Sub

#End Region ' Button Events

#Region "Combobox changed event handlers"

    ''' <summary>
    ''' The folder list is reloaded only while the shared flag is True. cboFolderLoad clears the
    ''' flag around its own selection change.
    ''' </summary>
    Private Sub cboLocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LocationComboBox.SelectedIndexChanged

        If blnComboBoxChanged Then

            cboFolderLoad()

        End If

        Me.Menu = MainMenu1

    End Sub

#End Region ' Combobox changed event handlers

#Region "Combobox loading"

    ''' <summary>
    ''' An empty shared location falls back to the registry value "LastLocation". The folder falls
    ''' back to "LastFolder" only when the shared folder equals "&lt; Select location &gt;"; any
    ''' other value, including empty, is shown as is. Both selections are cleared first, as Mono
    ''' keeps index 0 under a text not in the list and picking the first entry then raises no
    ''' change; the location's is cleared without reloading the folders.
    ''' </summary>
    Private Sub ControlBoxLoad()

        blnComboBoxChanged = False
        LocationComboBox.SelectedIndex = -1
        blnComboBoxChanged = True
        If strLocation = "" Then

            LocationComboBox.Text = ReadRegistryValue("LastLocation")

        Else

            LocationComboBox.Text = strLocation

        End If

        FolderComboBox.SelectedIndex = -1
        If strFolder = "< Select location >" Then

            FolderComboBox.Text = ReadRegistryValue("LastFolder")

        Else

            FolderComboBox.Text = strFolder

        End If

    End Sub

    ''' <summary>
    ''' Builds the folder list from the subdirectories of the chosen location, with "&lt; No folder
    ''' &gt;" first, then sorted names, and selects the first entry.
    ''' </summary>
    Private Sub cboFolderLoad()

        Dim Folders As String()
        Dim intCounter As Integer
        Dim Directories As String()
        Dim strDirectory As String

        FolderComboBox.DataSource = Nothing
        FolderComboBox.Text = Chr(34)

        strRoot = LocationComboBox.Text

        Directories = Directory.GetDirectories("\" + strRoot)

        For Each strDirectory In Directories

            strFolderPath = strDirectory
            ' Strips the "\root\" prefix, which is Len(strRoot)+2 characters. With root "Card",
            ' "\Card\Data" yields Mid from position 7, giving "Data".
            FolderComboBox.Items.Add(Mid(strDirectory, Len(strRoot) + 3, Len(strFolderPath)))

        Next

        ' ReDim to Count gives Count+1 slots. Slot 0 stays Nothing while the names are read into
        ' slots 1 to Count by selecting each item in turn and taking its Text.
        ReDim Folders(FolderComboBox.Items.Count)

        intCounter = 0

        Do While intCounter <> FolderComboBox.Items.Count

            FolderComboBox.SelectedIndex = intCounter
            Folders(intCounter + 1) = FolderComboBox.Text

            intCounter += 1

        Loop

        ' Array.Sort places the Nothing entry first, so slot 0 is still free to receive the
        ' placeholder text afterwards.
        Array.Sort(Folders)

        Folders(0) = "< No folder >"

        FolderComboBox.Items.Clear()
        ' Binding the array replaces the item list, so the loose items are cleared first.
        FolderComboBox.DataSource = Folders

        blnComboBoxChanged = False
        FolderComboBox.SelectedIndex = 0
        blnComboBoxChanged = True

    End Sub

    ''' <summary>
    ''' Lists "My Documents" first, then only top-level directories that have the Temporary
    ''' attribute, each shown without its leading backslash.
    ''' </summary>
    Private Sub cboLocationLoad()

        LocationComboBox.Items.Add("My Documents")

        Dim strDirectory As String
        Dim Directories As String() = Directory.GetDirectories("\")

        For Each strDirectory In Directories

            ' The entry is rebuilt from its name, because off the device the listing joins the
            ' root and the name with a second separator that DirectoryInfo refuses.
            If ((New DirectoryInfo("\" + Path.GetFileName(strDirectory))).Attributes And FileAttributes.Temporary) <> 0 Then

                LocationComboBox.Items.Add(Mid(strDirectory, 2, Len(strDirectory)))

            End If

        Next

        ' Selecting index 0 raises SelectedIndexChanged, which reloads the folders whenever the
        ' shared flag is True.
        LocationComboBox.SelectedIndex = 0

    End Sub

#End Region ' Combobox loading

#Region "Field validations"

    ''' <summary>
    ''' The checks run in order and stop at the first group that fails. Each failing check shows a
    ''' message and moves focus. The result is True only if every check passes.
    ''' </summary>
    Private Function FieldValidatecboType() As Boolean

        Dim blnRequiredFieldsValidated As Boolean

        blnRequiredFieldsValidated = True

        If blnRequiredFieldsValidated Then

            If LocationComboBox.Text = "< Select location >" Then

                MsgBox("Please select a location!", MsgBoxStyle.Exclamation, strDialogTitle)

                blnRequiredFieldsValidated = False

                LocationComboBox.Focus()

            End If

        End If

        If blnRequiredFieldsValidated Then

            If FolderComboBox.Text = "< Select folder >" Then

                MsgBox("Please select a folder!", MsgBoxStyle.Exclamation, strDialogTitle)

                blnRequiredFieldsValidated = False

                LocationComboBox.Focus()

            End If

        End If

        If blnRequiredFieldsValidated Then

            If NameTextBox.Text = "" Then

                MsgBox("Please specify a filename!", MsgBoxStyle.Exclamation, strDialogTitle)

                blnRequiredFieldsValidated = False

                NameTextBox.Focus()

            End If

        End If

        If blnRequiredFieldsValidated Then

            ' The loop does not exit early, so a name such as "a-b#" shows one message for each
            ' forbidden character it contains.
            For Each Character As Char In NameTextBox.Text

                If Character = ":" Or Character = "\" Or Character = "/" Or _
                    Character = "~" Or Character = "-" Or Character = Chr(34) Or _
                    Character = "/" Or Character = "#" Or Character = "*" Then

                    MsgBox("Invalid filename: " + NameTextBox.Text + "!", _
                             MsgBoxStyle.Exclamation, strDialogTitle)

                    blnRequiredFieldsValidated = False

                    NameTextBox.Focus()
                    NameTextBox.SelectAll()

                End If

            Next

        End If

        Return blnRequiredFieldsValidated

    End Function

#End Region ' Field validations

#Region "Form events"

    Private Sub BackgroundPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundPanel.Click

        CollapseSipPanel(Me, Me.BackgroundPanel)

    End Sub

    ''' <summary>
    ''' Runs when the name box gains focus and passes the form and panel to EnableSipLayout; Omhoog
    ''' below reverses this on focus loss.
    ''' </summary>
    Private Sub Naarbeneden(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.GotFocus

        EnableSipLayout(Me, Me.BackgroundPanel)

    End Sub

    Private Sub Omhoog(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.LostFocus

        'Fix SIP Position
        CollapseSipPanel(Me, Me.BackgroundPanel)

    End Sub

    Sub crtl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' KeyPreview is on, so the form receives keys before the focused control. Only the four
        ' arrow keys are routed to Navigate, and e.Handled takes its result so keys it declines
        ' still reach the control.
        If Not e.Handled AndAlso (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down) Then

            Dim NavCtrl As New Navigate

            If e.KeyCode = Keys.Down Then

                e.Handled = NavCtrl.Down(Me.BackgroundPanel)

            ElseIf e.KeyCode = Keys.Up Then

                e.Handled = NavCtrl.Up(Me.BackgroundPanel)

            ElseIf e.KeyCode = Keys.Right Then

                e.Handled = NavCtrl.Right(Me.BackgroundPanel)

            ElseIf e.KeyCode = Keys.Left Then

                e.Handled = NavCtrl.Left(Me.BackgroundPanel)

            End If

        End If

    End Sub

    Private Sub FieldHighLight()

        Dim ctrl As Control

        ' Only controls placed directly on BackgroundPanel are scanned; controls nested inside
        ' other containers get no handler.
        For Each ctrl In BackgroundPanel.Controls

            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Or TypeOf ctrl Is CheckBox Or _
                TypeOf ctrl Is ListBox Or TypeOf ctrl Is Button Then

                AddHandler ctrl.GotFocus, AddressOf FieldGotFocus

            End If

        Next

    End Sub

    Private Sub FieldGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not MessagePanel.IsDisposed Then

            ' With the form named "frm202", the panel must be named "frm202pnlMessage" and be
            ' visible before focus is moved to its OK button. The IsDisposed check comes first, so
            ' a closed panel is never touched.
            If MessagePanel.Name = Me.Name + "pnlMessage" And MessagePanel.Visible Then

                FocusOkButton(MessagePanel)

            End If

        End If

    End Sub

#End Region ' Form events

End Class
End Namespace

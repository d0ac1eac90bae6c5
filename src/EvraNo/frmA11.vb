Imports [Shared]

Namespace EvraNo
Public Class frmA11

    Public curProject As New B2B6DataProject
    Public curAsbestInspection As New B2B6DataProjectSC540AsbestosInspection
    Public intcurAsbestinspectionID As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Form_Load"

    ''' <summary>
    ''' Load order matters: the fields are cleared before the list is built, the lock is applied,
    ''' the change handlers are attached and only then is the record copied in, so
    ''' NormalizeTextInput also runs on the loaded values.
    ''' </summary>
    Private Sub frmA11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        ' The shared flag stays False while the fields are filled programmatically and is set back
        ' to True at the end of the load.
        SharedState.blnTextBoxChanged = False

        Call LoadcboGebouwfunctie()

        ' With the lock set, the input controls are disabled but the record is still shown below.
        If curAsbestInspection.HandheldEditLock = "Ja" Then
            'Locked on the handheld, no editing
            DrillingHelpers.DisableInputControls(Me.pnlAchtergrond)
        End If

        Call LoadComboBoxA11()

        'Texbox change events
        Call AutoCheckTextBoxChange()
        ' The parameter is passed, but the routine reads the intcurAsbestinspectionID field
        ' directly.
        Call VullengegevensFormulier(intcurAsbestinspectionID)

        SharedState.blnTextBoxChanged = True

        Cursor.Current = Cursors.Default

        Me.Menu = MainMenu1
    End Sub

#End Region

#Region "Form_Closing"

    ''' <summary>
    ''' Closing both validates and saves. A failed validation keeps the form open, so the inspector
    ''' cannot leave with an invalid year.
    ''' </summary>
    Private Sub frmA11_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' This must run first: moving focus off the free-text box fires its LostFocus handler,
        ' which copies typed text into the combo before it is validated and saved.
        CloseEmptyTextBox()

        If FormValidationA11() = True Then
            Cursor.Current = Cursors.WaitCursor

            SaveActiveRecord()
            ' Runs only on close, after saving, so empty fields are stored as Nothing; the menu
            ' save does not do this.
            BlancoVeldenAanmaken()

            Cursor.Current = Cursors.Default
        Else
            'Validation failed so we cancel
            e.Cancel = True
        End If

        Me.Menu = MainMenu1
    End Sub

#End Region

#Region "CheckBox"

    ''' <summary>
    ''' Together with the Nee handler this keeps exactly one box checked after any user change. For
    ''' example, unchecking Ja checks Nee, whose handler then sets Ja to False, which is already
    ''' False, so no further event fires. Both boxes are unchecked only when the record has no
    ''' Ja/Nee value at load.
    ''' </summary>
    Private Sub chkInGebruikJa_Event(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInGebruikJa.CheckStateChanged
        If chkInGebruikJa.Checked = True Then
            chkInGebruikNee.Checked = False
        Else
            chkInGebruikNee.Checked = True
        End If

        Me.Menu = MainMenu1
    End Sub

    Private Sub chkInGebruikNee_Event(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInGebruikNee.CheckStateChanged
        If chkInGebruikNee.Checked = True Then
            chkInGebruikJa.Checked = False
        Else
            chkInGebruikJa.Checked = True
        End If

        Me.Menu = MainMenu1
    End Sub

#End Region

#Region "MenuItem"

    ''' <summary>
    ''' Saves into the in-memory record first and then asks MainForm2 to write the project. It does
    ''' not convert empty fields to Nothing, unlike closing.
    ''' </summary>
    Private Sub cmdBestandOpslaan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBestandOpslaan.Click
        If FormValidationA11() = True Then
            SaveActiveRecord()
            ''formopslaan
            Call My.Forms.MainForm2.cmdSave_Click(sender, e)
        End If

        Me.Menu = MainMenu1
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Despite its name, it only moves focus off txtGebouwFunctie so that its LostFocus handler
    ''' commits the typed text.
    ''' </summary>
    Private Sub CloseEmptyTextBox()
        If txtGebouwFunctie.Focused = True Then
            txtBouwjaar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clears the combo items and every input so that LoadComboBoxA11 starts from an empty list and
    ''' no stale values survive a reload.
    ''' </summary>
    Private Sub LoadcboGebouwfunctie()
        cboGebouwfunctie.Items.Clear()
        cboGebouwfunctie.Text = ""
        chkInGebruikJa.Checked = False
        chkInGebruikNee.Checked = False
        txtBouwjaar.Text = ""
        txtVerbouwingsjaar.Text = ""
        txtAantalBouwlagen.Text = ""
        txtAantalRuimtes.Text = ""
        lblIngevoerdeRuimtes.Text = ""
    End Sub

    Private Sub LoadComboBoxA11()
        ' Index 0 must stay the empty entry: choosing it opens the free-text box, and
        ' KillcboGebouwFunctie resets to index 0 when nothing is chosen.
        cboGebouwfunctie.Items.Add("")
        cboGebouwfunctie.Items.Add("Kantoor")
        cboGebouwfunctie.Items.Add("Kantoor overig")
        cboGebouwfunctie.Items.Add("Scholen")
        cboGebouwfunctie.Items.Add("Stallen")
    End Sub

    ''' <summary>
    ''' Copies the record into the controls. Setting the check boxes here fires their handlers,
    ''' which the code relies on to end with at most one checked.
    ''' </summary>
    Private Sub VullengegevensFormulier(ByVal intAsbestID As Integer)
        'Fill data
        lblInspectionID.Text = intcurAsbestinspectionID.ToString

        ' A stored function that is not yet in the list is inserted at index 2 first, so that
        ' setting Text below can match it. For example, a stored "Winkel" becomes the third entry,
        ' after "" and "Kantoor".
        lblNaam.Text = curAsbestInspection.InspectionName

        'Fill from data
        If Not DrillingHelpers.ComboContainsItem(cboGebouwfunctie, curAsbestInspection.BuildingFunction, False) Then
            'New item function
            cboGebouwfunctie.Items.Insert(2, curAsbestInspection.BuildingFunction)
        End If

        cboGebouwfunctie.Text = curAsbestInspection.BuildingFunction

        ' Any stored value other than "Ja" or "Nee" leaves both boxes unchecked.
        chkInGebruikJa.Checked = (curAsbestInspection.InUse = "Ja")
        chkInGebruikNee.Checked = (curAsbestInspection.InUse = "Nee")

        txtBouwjaar.Text = curAsbestInspection.ConstructionYear

        txtVerbouwingsjaar.Text = curAsbestInspection.RenovationYear

        txtAantalBouwlagen.Text = curAsbestInspection.NumberOfStories

        txtAantalRuimtes.Text = curAsbestInspection.NumberOfSpaces

        lblIngevoerdeRuimtes.Text = DrillingHelpers.CountSpaces(curAsbestInspection)

    End Sub

    ''' <summary>
    ''' Each field is written back and marked changed only when it differs, so an untouched form
    ''' does not flag the project as modified. VB string comparison treats Nothing as equal to "",
    ''' so fields blanked to Nothing do not count as changed on the next save.
    ''' </summary>
    Private Sub SaveActiveRecord()
        Dim strchkInGebruik As String

        'Gebouwfunctie
        If curAsbestInspection.BuildingFunction <> cboGebouwfunctie.Text Then
            'Gebouwfunctie wegschrijven 
            curAsbestInspection.BuildingFunction = cboGebouwfunctie.Text
            Call DrillingHelpers.MarkDataChanged()
        End If

        'InGebruik
        strchkInGebruik = ""

        ' Neither box checked gives ""; Nee is tested last, so it would win if both were checked.
        If chkInGebruikJa.Checked = True Then
            strchkInGebruik = "Ja"
        End If

        If chkInGebruikNee.Checked = True Then
            strchkInGebruik = "Nee"
        End If

        If curAsbestInspection.InUse <> strchkInGebruik Then
            'InGebruik wegschrijven           
            curAsbestInspection.InUse = strchkInGebruik
            Call DrillingHelpers.MarkDataChanged()
        End If

        'Bouwjaar
        If curAsbestInspection.ConstructionYear <> txtBouwjaar.Text Then
            'Bouwjaar wegschrijven
            curAsbestInspection.ConstructionYear = txtBouwjaar.Text
            Call DrillingHelpers.MarkDataChanged()
        End If

        'Verbouwingsjaar
        If curAsbestInspection.RenovationYear <> txtVerbouwingsjaar.Text Then
            'Verbouwingsjaar wegschrijven
            curAsbestInspection.RenovationYear = txtVerbouwingsjaar.Text
            Call DrillingHelpers.MarkDataChanged()
        End If

        'AantalBouwlagen
        If curAsbestInspection.NumberOfStories <> txtAantalBouwlagen.Text Then
            'Aantalbouwlagen wegschrijven
            curAsbestInspection.NumberOfStories = txtAantalBouwlagen.Text
            Call DrillingHelpers.MarkDataChanged()
        End If

        'AantalRuimtes
        If curAsbestInspection.NumberOfSpaces <> txtAantalRuimtes.Text Then
            'Aantalruimtes wegschrijven
            curAsbestInspection.NumberOfSpaces = txtAantalRuimtes.Text
            Call DrillingHelpers.MarkDataChanged()
        End If

    End Sub

    ''' <summary>
    ''' Turns empty strings into Nothing on the record after a save, so an empty field is stored as
    ''' absent rather than as an empty value.
    ''' </summary>
    Private Sub BlancoVeldenAanmaken()

        If curAsbestInspection.BuildingFunction = "" Then
            curAsbestInspection.BuildingFunction = Nothing
        End If

        If curAsbestInspection.InUse = "" Then
            curAsbestInspection.InUse = Nothing
        End If

        If curAsbestInspection.ConstructionYear = "" Then
            curAsbestInspection.ConstructionYear = Nothing
        End If

        If curAsbestInspection.RenovationYear = "" Then
            curAsbestInspection.RenovationYear = Nothing
        End If

        If curAsbestInspection.NumberOfStories = "" Then
            curAsbestInspection.NumberOfStories = Nothing
        End If

        If curAsbestInspection.NumberOfSpaces = "" Then
            curAsbestInspection.NumberOfSpaces = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Attached in code rather than with Handles so that they are only wired once the form has
    ''' loaded, just before the record is copied in.
    ''' </summary>
    Private Sub AutoCheckTextBoxChange()
        'Texbox change events
        AddHandler txtBouwjaar.TextChanged, AddressOf AddTextBoxEventChanged
        AddHandler txtVerbouwingsjaar.TextChanged, AddressOf AddTextBoxEventChanged
        AddHandler txtAantalBouwlagen.TextChanged, AddressOf AddTextBoxEventChanged
        AddHandler txtAantalRuimtes.TextChanged, AddressOf AddTextBoxEventChanged
    End Sub

#Region "Validation"

    Private Sub AddTextBoxEventChanged(ByVal sender As Object, ByVal e As EventArgs)
        DrillingHelpers.NormalizeTextInput(CType(sender, TextBox))
    End Sub

    ''' <summary>
    ''' The checks run in sequence and each runs only if every earlier one passed, so only the first
    ''' problem is reported and gets focus.
    ''' </summary>
    Private Function FormValidationA11() As Boolean
        Dim blnCanSave As Boolean
        blnCanSave = True

        If blnCanSave = True Then
            ' A Ja/Nee answer without a building function is rejected.
            If cboGebouwfunctie.Text = "" And (chkInGebruikJa.Checked Or chkInGebruikNee.Checked) Then
                MsgBox("Het veld Gebouwfunctie heeft een incorrecte waarde.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                blnCanSave = False
                'jump focus to corrupt box
                cboGebouwfunctie.Focus()
            End If
        End If

        If blnCanSave = True Then
            If txtBouwjaar.Text <> "" And cboGebouwfunctie.Text = "" Then
                MsgBox("Vul een gebouwfunctie in.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                blnCanSave = False
                'jump focus to corrupt box
                cboGebouwfunctie.Focus()
            End If
        End If

        If blnCanSave = True Then
            ' The construction year needs 3 or 4 characters and a value from 100 up to the current
            ' year. For example, "85" fails here on length, and "1850" passes both checks.
            If txtBouwjaar.Text <> "" And (Len(txtBouwjaar.Text) < 3 Or Len(txtBouwjaar.Text) > 4) Then
                MsgBox("Het bouwjaar moet uit 3 of 4 cijfers bestaan.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                blnCanSave = False
                'jump focus to corrupt box
                txtBouwjaar.Focus()
            End If
        End If

        If blnCanSave = True Then
            If txtBouwjaar.Text <> "" Then
                If DrillingHelpers.ParseIntegerSafe(txtBouwjaar.Text) < 100 Or DrillingHelpers.ParseIntegerSafe(txtBouwjaar.Text) > DateTime.Now.Year Then
                    MsgBox("Incorrect bouwjaar, de bovengrens is " & DateTime.Now.Year & ".", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    blnCanSave = False
                    'jump focus to corrupt box
                    txtBouwjaar.Focus()
                End If
            End If
        End If

        If blnCanSave = True Then
            ' The renovation year must have exactly 4 characters and a value from 1000 up to the
            ' current year.
            If txtVerbouwingsjaar.Text <> "" And Len(txtVerbouwingsjaar.Text) <> 4 Then
                MsgBox("Het verbouwingsjaar moet uit 4 cijfers bestaan.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                blnCanSave = False
                'jump focus to corrupt box
                txtVerbouwingsjaar.Focus()
            End If
        End If

        If blnCanSave = True Then
            If txtVerbouwingsjaar.Text = "" Then
            ElseIf DrillingHelpers.ParseIntegerSafe(txtVerbouwingsjaar.Text) < 1000 Or DrillingHelpers.ParseIntegerSafe(txtVerbouwingsjaar.Text) > DateTime.Now.Year Then
                MsgBox("Incorrect verbouwingsjaar, de bovengrens is " & DateTime.Now.Year & ".", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                blnCanSave = False
                'jump focus to corrupt box
                txtVerbouwingsjaar.Focus()
            End If
        End If

        If blnCanSave = True Then
            'Check Verbouwingsjaar is groter dan Bouwjaar
            If txtBouwjaar.Text <> "" And txtVerbouwingsjaar.Text <> "" Then
                ' The empty Then branch means the test passes when renovation is at least the
                ' construction year, so equal years are accepted. For example, construction 1850
                ' with renovation 1849 fails.
                If DrillingHelpers.ParseIntegerSafe(txtVerbouwingsjaar.Text) >= DrillingHelpers.ParseIntegerSafe(txtBouwjaar.Text) Then
                Else
                    MsgBox("Het verbouwingsjaar moet groter zijn dan het bouwjaar.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    blnCanSave = False
                    'jump focus to corrupt box
                    txtVerbouwingsjaar.Focus()
                End If
            End If
        End If

        Return blnCanSave

    End Function

#End Region

#End Region

    ''' <summary>
    ''' Choosing the empty entry while the shared flag is True swaps the combo for the hidden text
    ''' box in the same spot. The text box takes over its tab position, and the combo is parked at
    ''' tab index 1001.
    ''' </summary>
    Private Sub cboGebouwfunctie_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGebouwfunctie.SelectedIndexChanged

        If SharedState.blnComboBoxChanged = True Then

            'See or we type or select
            If cboGebouwfunctie.Text = "" Then
                'Make text box Visible
                cboGebouwfunctie.Visible = False
                txtGebouwFunctie.Visible = True
                txtGebouwFunctie.TabIndex = cboGebouwfunctie.TabIndex
                cboGebouwfunctie.TabIndex = 1001
                txtGebouwFunctie.Focus()

                'Resize the form
                DrillingHelpers.EnableSipLayout(Me, Me.pnlAchtergrond)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Ends free-text entry and reverses the swap. The flag is cleared first because setting
    ''' SelectedIndex to 0 selects the empty entry, which would otherwise reopen the text box.
    ''' </summary>
    Private Sub KillcboGebouwFunctie(ByVal sender As Object, ByVal e As EventArgs) Handles txtGebouwFunctie.LostFocus
        SharedState.blnComboBoxChanged = False

        'UnDo resize the form
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)

        If txtGebouwFunctie.Text <> "" Then
            ' Typed text is inserted at index 1, just after the empty entry, and selected. A
            ' repeated entry adds a duplicate item.
            Me.cboGebouwfunctie.Items.Insert(1, txtGebouwFunctie.Text)
            Me.cboGebouwfunctie.Text = txtGebouwFunctie.Text
        End If

        If cboGebouwfunctie.Text = "" Then
            cboGebouwfunctie.SelectedIndex = 0
        End If

        txtGebouwFunctie.Text = ""
        txtGebouwFunctie.Visible = False
        cboGebouwfunctie.Visible = True
        cboGebouwfunctie.TabIndex = txtGebouwFunctie.TabIndex
        txtGebouwFunctie.TabIndex = 1001

        ' The swap is active again only after the combo is visible and its tab order is restored.
        SharedState.blnComboBoxChanged = True

    End Sub

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
''' <summary>
''' Lets staff fill in one sampler entry made of a name box, a company box and 27 position
''' checkboxes, and the designer hides chkPos14 to chkPos27. Load resets every input. Closing runs
''' CheckForm, and only if it passes does CreateArray call DrillingHelpers.ShiftRowsDown, write the
''' entry into row 1 of SharedState.strMonsternemersArray and save it. The cancel item sets
''' SharedState.blnCloseCallingForm, which makes Closing skip both the check and the save. The two
''' submenu items pick a form to open modally from what row 1 holds, then close this one, so the
''' same closing path runs. Arrow keys go to Navigate over pnlAchtergrond, and the text boxes open
''' or collapse the soft input panel as focus moves.
''' </summary>
Public Class EntryForm
    ''' <summary>
    ''' The value row 1 of the sampler table holds in its name column while no sampler is stored,
    ''' the same "None" that MainForm and Program.Setup use.
    ''' </summary>
    Private strCodeIDNA As String = "None"
    ''' <summary>
    ''' The text a box keeps until the user fills it in; CheckForm refuses it.
    ''' </summary>
    Private strInvullenMonsternemer As String = "Invullen"
    Private strOnbekendeNaam As String = "Vul de naam van de monsternemer in"
    Private strOnbekendeBedrijf As String = "Vul het bedrijf van de monsternemer in"
    ''' <summary>
    ''' One letter per position in the parameter string: "J" for a ticked box, "N" for an unticked
    ''' one, the same letters SmartFieldForm reads and writes.
    ''' </summary>
    Private strMonsternemer As String = "N"
    Private strMonsternemerPos1 As String = "J"
    Private strMonsternemerPos2 As String = "J"
    Private strMonsternemerPos3 As String = "J"
    Private strMonsternemerPos4 As String = "J"
    Private strMonsternemerPos5 As String = "J"
    Private strMonsternemerPos6 As String = "J"
    Private strMonsternemerPos7 As String = "J"
    Private strMonsternemerPos8 As String = "J"
    Private strMonsternemerPos9 As String = "J"
    Private strMonsternemerPos10 As String = "J"
    Private strMonsternemerPos11 As String = "J"
    Private strMonsternemerPos12 As String = "J"
    Private strMonsternemerPos13 As String = "J"
    Private strMonsternemerPos14 As String = "J"
    Private strMonsternemerPos15 As String = "J"
    Private strMonsternemerPos16 As String = "J"
    Private strMonsternemerPos17 As String = "J"
    Private strMonsternemerPos18 As String = "J"
    Private strMonsternemerPos19 As String = "J"
    Private strMonsternemerPos20 As String = "J"
    Private strMonsternemerPos21 As String = "J"
    Private strMonsternemerPos22 As String = "J"
    Private strMonsternemerPos23 As String = "J"
    Private strMonsternemerPos24 As String = "J"
    Private strMonsternemerPos25 As String = "J"
    Private strMonsternemerPos26 As String = "J"
    Private strMonsternemerPos27 As String = "J"

    ''' <summary>
    ''' The value column 1 of the given sampler row holds while no sampler is stored in it: row 1
    ''' starts as strCodeIDNA, the other rows start empty.
    ''' </summary>
    Private Function CellValue(ByVal intRow As Integer) As String
        If intRow = 1 Then
            Return strCodeIDNA
        End If
        Return Nothing
    End Function

    Private Sub EntryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'clear form and initialize form 
        ClearForm()
        txtNaam.Focus()
        ' Closing assigns the same menu again at its end, so a close that is cancelled still
        ' leaves MainMenu1 on the form.
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' There are two paths. When SharedState.blnCloseCallingForm is set, the form closes with no
    ''' check and no save. Otherwise a failed CheckForm sets e.Cancel and the form stays open, while
    ''' a passing check saves through CreateArray before closing.
    ''' </summary>
    Private Sub EntryForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If SharedState.blnCloseCallingForm Then
            Me.Close()
        Else
            ' CheckForm shows its own message box, so a failure needs no further message here.
            If Not CheckForm() Then
                e.Cancel = True
            Else
                ' The wait cursor covers the row shift and the save in CreateArray. The default
                ' cursor is restored below on both the cancelled and the saved path.
                Cursor.Current = Cursors.WaitCursor
                CreateArray()
                Me.Close()
            End If
            Cursor.Current = Cursors.Default
        End If
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' This is public so a caller can reset a new EntryForm before ShowDialog, as
    ''' cmdVerssioneerMonsternemerOK_Click does. Load calls it as well. txtBedrijf starts as
    ''' strInvullenMonsternemer, the value CheckForm rejects. txtNaam starts as strCodeIDNA, the
    ''' value the menu handler compares row 1 against.
    ''' </summary>
    Public Sub ClearForm()
        txtNaam.Text = strCodeIDNA
        txtBedrijf.Text = strInvullenMonsternemer
        ' All 27 boxes are unticked here, including the ones the designer hides, because
        ' CreateArray reads every one of them when it builds the stored string.
        chkPos1.Checked = False
        chkPos2.Checked = False
        chkPos3.Checked = False
        chkPos4.Checked = False
        chkPos5.Checked = False
        chkPos6.Checked = False
        chkPos7.Checked = False
        chkPos8.Checked = False
        chkPos9.Checked = False
        chkPos10.Checked = False
        chkPos11.Checked = False
        chkPos12.Checked = False
        chkPos13.Checked = False
        chkPos14.Checked = False
        chkPos15.Checked = False
        chkPos16.Checked = False
        chkPos17.Checked = False
        chkPos18.Checked = False
        chkPos19.Checked = False
        chkPos20.Checked = False
        chkPos21.Checked = False
        chkPos22.Checked = False
        chkPos23.Checked = False
        chkPos24.Checked = False
        chkPos25.Checked = False
        chkPos26.Checked = False
        chkPos27.Checked = False

        'focus
        txtNaam.Focus()
    End Sub

    ''' <summary>
    ''' Returns True only when txtNaam differs from strCodeIDNA and txtBedrijf from
    ''' strInvullenMonsternemer, the texts ClearForm puts in them. The company test runs only after
    ''' the name test has passed, so at most one warning appears per close attempt. Example: if
    ''' txtNaam still equals strCodeIDNA, the strOnbekendeNaam warning is shown under
    ''' SharedState.strDialogTitle, False is returned and txtBedrijf is never examined.
    ''' </summary>
    Private Function CheckForm() As Boolean
        Dim blnOkay As Boolean
        blnOkay = True
        If blnOkay Then
            If txtNaam.Text = strCodeIDNA Then
                MsgBox(strOnbekendeNaam, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                If txtNaam.Text = strCodeIDNA Then
                    'set focus
                    txtNaam.Focus()
                End If
                blnOkay = False
            End If
        End If
        If blnOkay Then
            If txtBedrijf.Text = strInvullenMonsternemer Then
                MsgBox(strOnbekendeBedrijf, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                If txtBedrijf.Text = strInvullenMonsternemer Then
                    'set focus
                    txtBedrijf.Focus()
                End If
                blnOkay = False
            End If
        End If
        Return blnOkay
    End Function

    Private Sub CreateArray()
        ' ShiftRowsDown(9) runs before any write to row 1. Columns 1, 2 and 3 of row 1 then
        ' receive the name, the company and the position string, and SaveMonsterDataToRegistry
        ' runs last, after the whole row is built.
        DrillingHelpers.ShiftRowsDown(9)
        SharedState.strMonsternemersArray(1, 1) = txtNaam.Text
        SharedState.strMonsternemersArray(1, 2) = txtBedrijf.Text
        'monsternemers
        If chkPos1.Checked = True Then
            ' Box 1 assigns rather than appends, so column 3 is rebuilt from scratch on every save
            ' and its earlier content is discarded.
            SharedState.strMonsternemersArray(1, 3) = strMonsternemerPos1
        Else
            SharedState.strMonsternemersArray(1, 3) = strMonsternemer
        End If
        ' Each later box appends one segment: its own strMonsternemerPosN when ticked, or the
        ' shared strMonsternemer filler when not. Example: with only chkPos2 ticked, the result is
        ' strMonsternemer, then strMonsternemerPos2, then strMonsternemer once for each of boxes 3
        ' to 27.
        If chkPos2.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos2
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos3.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos3
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos4.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos4
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos5.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos5
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos6.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos6
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos7.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos7
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos8.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos8
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos9.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos9
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos10.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos10
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos11.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos11
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos12.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos12
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos13.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos13
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos14.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos14
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos15.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos15
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos16.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos16
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos17.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos17
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos18.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos18
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos19.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos19
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos20.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos20
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos21.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos21
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos22.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos22
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos23.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos23
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos24.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos24
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos25.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos25
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        If chkPos26.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos26
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        ' The order of these blocks fixes the order of the segments. Inserting a box in the middle
        ' would shift every later position in the stored string.
        If chkPos27.Checked = True Then
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemerPos27
        Else
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemersArray(1, 3) & strMonsternemer
        End If
        ' The save runs only after all 27 segments are in column 3, so it writes a complete row 1.
        DrillingHelpers.SaveMonsterDataToRegistry()
    End Sub

    ''' <summary>
    ''' Tapping the background collapses the soft input panel, the same as when a text box loses
    ''' focus.
    ''' </summary>
    Private Sub pnlAchtergrond_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlAchtergrond.Click
        DrillingHelpers.CollapseSipPanel(Me, pnlAchtergrond)
    End Sub

    ''' <summary>
    ''' Both text boxes pass this form and pnlAchtergrond to DrillingHelpers, enabling the SIP
    ''' layout on focus and collapsing it when focus is lost.
    ''' </summary>
    Private Sub txtNaam_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaam.GotFocus
        DrillingHelpers.EnableSipLayout(Me, pnlAchtergrond)
    End Sub

    Private Sub txtNaam_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaam.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, pnlAchtergrond)
    End Sub

    Private Sub txtBedrijf_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBedrijf.GotFocus
        DrillingHelpers.EnableSipLayout(Me, pnlAchtergrond)
    End Sub

    Private Sub txtBedrijf_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBedrijf.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, pnlAchtergrond)
    End Sub

    ''' <summary>
    ''' The designer sets KeyPreview, so the form sees arrow keys before the focused control does.
    ''' Each press creates a new Navigate, only one of the four tests below can match, and its
    ''' result decides e.Handled.
    ''' </summary>
    Private Sub EntryForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim selectFrom As Navigate
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            selectFrom = New Navigate
            If e.KeyCode = Keys.Up Then
                e.Handled = selectFrom.Up(pnlAchtergrond)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = selectFrom.Down(pnlAchtergrond)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = selectFrom.Right(pnlAchtergrond)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = selectFrom.Left(pnlAchtergrond)
            End If
        End If
    End Sub

    Private Sub cmdVoegToeMonsternemerOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBewerkenMonsternemers.Click
        ' Opens SmartFieldForm when row 1 column 1 differs from CellValue(1), and a new EntryForm
        ' otherwise. Either dialog is disposed by Using once it returns.
        If SharedState.strMonsternemersArray(1, 1) <> CellValue(1) Then
            Using frmInstrument As New SmartFieldForm
                frmInstrument.ShowDialog()
            End Using
        Else
            Using frmInstrument As New EntryForm
                frmInstrument.ShowDialog()
            End Using
        End If
        ' Close runs this form's Closing handler, so the CheckForm warning and the save also apply
        ' after the dialog, unless SharedState.blnCloseCallingForm is set.
        Me.Close()
    End Sub

    Private Sub cmdVerssioneerMonsternemerOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelecterenMonsternemers.Click
        ' Same pattern, but tested against strCodeIDNA: any other row 1 name opens
        ' MonsterNameForm, and otherwise a new EntryForm is shown.
        If SharedState.strMonsternemersArray(1, 1) <> strCodeIDNA Then
            Using frmInstrument As New MonsterNameForm
                frmInstrument.ShowDialog()
            End Using
        Else
            Using frmInstrument As New EntryForm
                ' The new EntryForm is cleared before it is shown, and its Load clears it again
                ' when the dialog opens.
                frmInstrument.ClearForm()
                frmInstrument.ShowDialog()
            End Using
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The flag must be set before Close so the Closing handler skips CheckForm and
        ' CreateArray. Nothing in this form clears it, so it stays set in SharedState for any code
        ' that reads it later.
        SharedState.blnCloseCallingForm = True
        Me.Close()
    End Sub
End Class
End Namespace

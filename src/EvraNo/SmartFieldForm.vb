Imports [Shared]

Namespace EvraNo
Public Class SmartFieldForm
    ''' <summary>
    ''' Load shows the first stored sample taker. It passes slot number 1 to each fill helper, so
    ''' the name list, the company box and the checkboxes all start from the same row of
    ''' SharedState.strMonsternemersArray.
    ''' </summary>
    Private Sub frm02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        NameComboBox.Focus()
        ' fill_cboMonsternemers only acts when its argument is 1; any other value leaves the combo
        ' box untouched.
        fill_cboMonsternemers(1)
        fill_txtBedrijf(1)
        ' This runs after the combo text has been set, so the checkboxes match the name that
        ' fill_cboMonsternemers put in the box.
        fill_chkTeAnalyserenParameters(1)
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' This runs on every close of the form, including the Me.Close calls at the end of the menu
    ''' handlers. It is therefore the one place where edits on this form are written back to the
    ''' shared array and saved.
    ''' </summary>
    Private Sub frm02_Closing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closing

        Cursor.Current = Cursors.WaitCursor

        ' Both the name and the company must be non-empty. If either is empty, only the message is
        ' shown; nothing is copied into the array and nothing is saved.
        If NameComboBox.Text = "" Or CompanyTextBox.Text = "" Then
            MsgBox("Naam en bedrijf moeten ingevuld worden")
        Else
            ' The order matters. The form's values must be copied into the shared array before the
            ' save, otherwise the saved data would still hold the old company and parameter code.
            fill_arrMonsternemers()
            DrillingHelpers.SaveMonsterDataToRegistry()
        End If

        Cursor.Current = Cursors.Default
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' The handler looks up the chosen name in the shared array and reloads the company and
    ''' checkboxes from that slot. When fill_cboMonsternemers sets the text itself,
    ''' SharedState.blnComboBoxChanged is False, and the whole lookup is skipped.
    ''' </summary>
    Private Sub NameComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameComboBox.SelectedIndexChanged
        ' The local starts at 0, so the scan begins at slot 0 even though the combo list is built
        ' from slots 1 to 10.
        Dim intNummerMonsternemer As Integer
        If SharedState.blnComboBoxChanged = True Then
            Do
                ' The first slot whose name equals the combo text wins. With duplicate names, the
                ' company and parameters of the earlier slot are shown. The loop has no count
                ' limit; it ends only at a matching slot.
                If SharedState.strMonsternemersArray(intNummerMonsternemer, 1) = NameComboBox.Text Then
                    fill_txtBedrijf(intNummerMonsternemer)
                    fill_chkTeAnalyserenParameters(intNummerMonsternemer)
                    Exit Do
                End If
                intNummerMonsternemer = intNummerMonsternemer + 1
            Loop
        End If
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' The Using block disposes the entry form once its modal dialog returns. Me.Close then raises
    ''' the Closing handler, which checks and saves whatever is on this form at that moment.
    ''' </summary>
    Private Sub AddMonsterDataMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMonsterDataMenuItem.Click
        Using frmEntry = New Global.EvraNo.EntryForm
            frmEntry.ShowDialog()
        End Using
        Me.Close()
        Me.Menu = MainMenu1
    End Sub

    Private Sub SelectMonsterDataMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectMonsterDataMenuItem.Click
        ' An empty name in slot 1 is taken to mean that no sample takers are stored. Nothing
        ' compares equal to "" in VB, so an unset slot counts as empty too. In that case the entry
        ' form is shown instead of the selection form.
        If Not SharedState.strMonsternemersArray(1, 1) = "" Then
            Using frmMonsterName = New Global.EvraNo.MonsterNameForm
                frmMonsterName.ShowDialog()
            End Using
        Else
            Using frmEntry = New Global.EvraNo.EntryForm
                ' ClearForm is called before ShowDialog so that the entry dialog opens through its
                ' clearing step.
                frmEntry.ClearForm()
                frmEntry.ShowDialog()
            End Using
        End If
        ' As with adding, closing here goes through the Closing handler, so the current name and
        ' company must be filled in for the save to happen.
        Me.Close()
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' The handler removes the sample taker named in the combo box from slots 1 to 10, moves later
    ''' entries up by one slot and saves. It then reloads the form from slot 1, whichever entry that
    ''' now holds.
    ''' </summary>
    Private Sub DeleteMonsterMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMonsterMenuItem.Click
        Dim intNummerMonsternemer, intNummerMonsternemerOudeArray, intNummerMonsternemerHulpvariable As Integer
        intNummerMonsternemer = 0
        ' The name is searched in slots 1 to 10 only. If no slot matches, the index stays 0 and
        ' nothing is deleted.
        For intNummerMonsternemerOudeArray = 1 To 10
            If SharedState.strMonsternemersArray(intNummerMonsternemerOudeArray, 1) = NameComboBox.Text Then
                intNummerMonsternemer = intNummerMonsternemerOudeArray
                Exit For
            End If
        Next
        If intNummerMonsternemer = 0 Then Exit Sub
        ' All three columns of the found slot are cleared: name, company and parameter code. They
        ' are cleared before the shift, so the slot is empty even when no later entry moves into
        ' it.
        SharedState.strMonsternemersArray(intNummerMonsternemer, 1) = Nothing
        SharedState.strMonsternemersArray(intNummerMonsternemer, 2) = Nothing
        SharedState.strMonsternemersArray(intNummerMonsternemer, 3) = Nothing
        ' Each slot below 10 takes over the next slot's three columns while that next slot holds a
        ' name. Once an empty name is met, each remaining slot is cleared instead. Example: slots
        ' 1 to 4 hold A, B, C, D and B is deleted. At i=2 slot 2 gets C, at i=3 slot 3 gets D, and
        ' at i=4 slot 5 is empty, so slot 4 is cleared. Slots 5 to 9 are cleared too, leaving A,
        ' C, D.
        For intNummerMonsternemerHulpvariable = intNummerMonsternemer To 10
            If intNummerMonsternemerHulpvariable < 10 Then
                ' The check is IsNot Nothing rather than = "". An empty-string name in the next
                ' slot is therefore still copied forward; only a Nothing name stops the shift.
                If SharedState.strMonsternemersArray(intNummerMonsternemerHulpvariable + 1, 1) IsNot Nothing Then
                    SharedState.strMonsternemersArray(intNummerMonsternemerHulpvariable, 1) = SharedState.strMonsternemersArray(intNummerMonsternemerHulpvariable + 1, 1)
                    SharedState.strMonsternemersArray(intNummerMonsternemerHulpvariable, 2) = SharedState.strMonsternemersArray(intNummerMonsternemerHulpvariable + 1, 2)
                    SharedState.strMonsternemersArray(intNummerMonsternemerHulpvariable, 3) = SharedState.strMonsternemersArray(intNummerMonsternemerHulpvariable + 1, 3)
                Else
                    SharedState.strMonsternemersArray(intNummerMonsternemerHulpvariable, 1) = Nothing
                    SharedState.strMonsternemersArray(intNummerMonsternemerHulpvariable, 2) = Nothing
                    SharedState.strMonsternemersArray(intNummerMonsternemerHulpvariable, 3) = Nothing
                End If
            End If
            ' Slot 10 has no next slot to copy from. When the shift reaches it, it is cleared if
            ' still occupied, so a full list ends with slot 10 free after one deletion.
            If intNummerMonsternemerHulpvariable = 10 Then
                If SharedState.strMonsternemersArray(10, 1) IsNot Nothing Then
                    SharedState.strMonsternemersArray(10, 1) = Nothing
                    SharedState.strMonsternemersArray(10, 2) = Nothing
                    SharedState.strMonsternemersArray(10, 3) = Nothing
                End If
            End If
        Next
        ' The compacted array is saved right away; the user does not have to close the form. The
        ' three fills then show slot 1, which may be a different sample taker from the one shown
        ' before.
        DrillingHelpers.SaveMonsterDataToRegistry()
        fill_cboMonsternemers(1)
        fill_txtBedrijf(1)
        fill_chkTeAnalyserenParameters(1)
        Me.Menu = MainMenu1
    End Sub

    ''' <summary>
    ''' The combo list is rebuilt from slots 1 to 10 in slot order, and the text is set to slot 1's
    ''' name. Only the argument value 1 does anything.
    ''' </summary>
    Private Sub fill_cboMonsternemers(ByVal intNummer As Integer)
        Dim intNummerMonsternemer As Integer
        If intNummer = 1 Then
            NameComboBox.Items.Clear()
            For intNummerMonsternemer = 1 To 10
                ' Unused slots are skipped, because Nothing equals "" in VB. The list has no gaps
                ' even if the array does, so a list position need not equal a slot number. This is
                ' why the selection handler searches by name.
                If Not SharedState.strMonsternemersArray(intNummerMonsternemer, 1) = "" Then
                    NameComboBox.Items.Add(SharedState.strMonsternemersArray(intNummerMonsternemer, 1))
                End If
            Next
            ' The flag is lowered around the Text assignment so the SelectedIndexChanged handler
            ' skips its lookup. It is raised again afterwards so that later picks by the user do
            ' reload the company and checkboxes.
            SharedState.blnComboBoxChanged = False
            NameComboBox.Text = SharedState.strMonsternemersArray(1, 1)
            SharedState.blnComboBoxChanged = True
        End If
    End Sub

    ''' <summary>
    ''' The company comes from column 2 of the given slot. Column 1 holds the name and column 3 the
    ''' parameter code.
    ''' </summary>
    Private Sub fill_txtBedrijf(ByVal intNummerMonsternemer As Integer)
        CompanyTextBox.Text = (SharedState.strMonsternemersArray(intNummerMonsternemer, 2))
    End Sub

    ''' <summary>
    ''' Column 3 holds one letter per parameter. Character n, read 1-based with Mid, checks checkbox
    ''' n when it is "J"; any other letter unchecks it. Example: for "JNJ", boxes 1 and 3 are
    ''' checked, and boxes 4 to 27 lie past the end of the string, where Mid returns "", so they are
    ''' unchecked.
    ''' </summary>
    Private Sub fill_chkTeAnalyserenParameters(ByVal intNummerMonsternemer As Integer)
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 1, 1) = "J" Then
            Position1CheckBox.Checked = True
        Else
            Position1CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 2, 1) = "J" Then
            Position2CheckBox.Checked = True
        Else
            Position2CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 3, 1) = "J" Then
            Position3CheckBox.Checked = True
        Else
            Position3CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 4, 1) = "J" Then
            Position4CheckBox.Checked = True
        Else
            Position4CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 5, 1) = "J" Then
            Position5CheckBox.Checked = True
        Else
            Position5CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 6, 1) = "J" Then
            Position6CheckBox.Checked = True
        Else
            Position6CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 7, 1) = "J" Then
            Position7CheckBox.Checked = True
        Else
            Position7CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 8, 1) = "J" Then
            Position8CheckBox.Checked = True
        Else
            Position8CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 9, 1) = "J" Then
            Position9CheckBox.Checked = True
        Else
            Position9CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 10, 1) = "J" Then
            Position10CheckBox.Checked = True
        Else
            Position10CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 11, 1) = "J" Then
            Position11CheckBox.Checked = True
        Else
            Position11CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 12, 1) = "J" Then
            Position12CheckBox.Checked = True
        Else
            Position12CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 13, 1) = "J" Then
            Position13CheckBox.Checked = True
        Else
            Position13CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 14, 1) = "J" Then
            Position14CheckBox.Checked = True
        Else
            Position14CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 15, 1) = "J" Then
            Position15CheckBox.Checked = True
        Else
            Position15CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 16, 1) = "J" Then
            Position16CheckBox.Checked = True
        Else
            Position16CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 17, 1) = "J" Then
            Position17CheckBox.Checked = True
        Else
            Position17CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 18, 1) = "J" Then
            Position18CheckBox.Checked = True
        Else
            Position18CheckBox.Checked = False
        End If
        ' Checkboxes 14 to 27 are hidden on the form, yet they are still set from the code here.
        ' Their letters are therefore carried through load and save unchanged.
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 19, 1) = "J" Then
            Position19CheckBox.Checked = True
        Else
            Position19CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 20, 1) = "J" Then
            Position20CheckBox.Checked = True
        Else
            Position20CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 21, 1) = "J" Then
            Position21CheckBox.Checked = True
        Else
            Position21CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 22, 1) = "J" Then
            Position22CheckBox.Checked = True
        Else
            Position22CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 23, 1) = "J" Then
            Position23CheckBox.Checked = True
        Else
            Position23CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 24, 1) = "J" Then
            Position24CheckBox.Checked = True
        Else
            Position24CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 25, 1) = "J" Then
            Position25CheckBox.Checked = True
        Else
            Position25CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 26, 1) = "J" Then
            Position26CheckBox.Checked = True
        Else
            Position26CheckBox.Checked = False
        End If
        If Mid(SharedState.strMonsternemersArray(intNummerMonsternemer, 3), 27, 1) = "J" Then
            Position27CheckBox.Checked = True
        Else
            Position27CheckBox.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' This copies the form back into the slot whose name equals the combo text. It writes the name
    ''' and company, then rebuilds the parameter code as one "J" or "N" per checkbox in order 1 to
    ''' 27.
    ''' </summary>
    Private Sub fill_arrMonsternemers()
        Dim intnummerMonsternemer As Integer
        Do
            ' The scan starts at slot 0 and stops at the first matching name, the same way as the
            ' selection handler. Only the first of any duplicate names is updated.
            If SharedState.strMonsternemersArray(intnummerMonsternemer, 1) = NameComboBox.Text Then
                SharedState.strMonsternemersArray(intnummerMonsternemer, 1) = NameComboBox.Text
                SharedState.strMonsternemersArray(intnummerMonsternemer, 2) = CompanyTextBox.Text
                ' The first letter replaces column 3 instead of being appended to it. The code is
                ' thus rebuilt from scratch on every save and always ends up exactly 27 letters
                ' long. Example: with only boxes 1 and 3 checked it becomes "JNJ" followed by 24
                ' "N".
                If Position1CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = "N"
                End If
                If Position2CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If
                If Position3CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If
                If Position4CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If
                If Position5CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If
                If Position6CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If
                If Position7CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If
                If Position8CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If
                If Position9CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If
                If Position10CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If
                If Position11CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If
                If Position12CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                ' From here on the appended letters come from checkboxes hidden on the form. They
                ' keep whatever state fill_chkTeAnalyserenParameters gave them, so the stored
                ' letters survive the round trip.
                If Position13CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position14CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position15CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position16CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position17CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position18CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position19CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position20CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position21CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position22CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position23CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position24CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position25CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position26CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                If Position27CheckBox.Checked = True Then
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "J"
                    ' Exit Sub here and the Exit Do below have the same effect. In both cases the
                    ' method ends right after the 27th letter is appended.
                    Exit Sub
                Else
                    SharedState.strMonsternemersArray(intnummerMonsternemer, 3) = SharedState.strMonsternemersArray(intnummerMonsternemer, 3) & "N"
                End If

                Exit Do
            End If
            ' The loop continues slot by slot until a stored name equals the combo text or the
            ' last slot of the array has been checked.
            intnummerMonsternemer = intnummerMonsternemer + 1
        Loop While intnummerMonsternemer <= SharedState.strMonsternemersArray.GetUpperBound(0)
    End Sub

    ''' <summary>
    ''' Tapping the panel background hands the form and panel to the helper that collapses the soft
    ''' input panel.
    ''' </summary>
    Private Sub BackgroundPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackgroundPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, Me.BackgroundPanel)
    End Sub

    Private Sub CompanyTextBox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanyTextBox.GotFocus
        ' When the company box gets focus, the form and panel are passed to the helper that sets
        ' up the layout for the soft input panel. The matching LostFocus handler below collapses
        ' it again.
        DrillingHelpers.EnableSipLayout(Me, Me.BackgroundPanel)
    End Sub

    Private Sub CompanyTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanyTextBox.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, Me.BackgroundPanel)
    End Sub

    ''' <summary>
    ''' The designer sets KeyPreview to True, so arrow keys reach this handler before the focused
    ''' control. Other keys pass through untouched.
    ''' </summary>
    Private Sub frm02_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            ' A new Navigate object is created for each arrow key press, and the background panel
            ' is passed on each call.
            Dim navigator As Navigate = New Navigate
            If e.KeyCode = Keys.Up Then
                ' e.Handled takes the navigator's return value. When it returns True, the key is
                ' not passed on to the focused control, such as the combo box.
                e.Handled = navigator.Up(Me.BackgroundPanel)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = navigator.Down(Me.BackgroundPanel)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = navigator.Right(Me.BackgroundPanel)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = navigator.Left(Me.BackgroundPanel)
            End If
        End If
    End Sub

End Class
End Namespace

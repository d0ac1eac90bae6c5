Imports [Shared]

Namespace EvraNo
Public Class MonsterNameForm

    ''' <summary>
    ''' Builds the controls from InitializeComponent, and the Load handler then fills them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Focus goes to the first combo box before it is filled. Filling the lists runs with the
    ''' change flag cleared, so loading never reorders the shared array.
    ''' </summary>
    Private Sub MonsterNameForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FirstNameComboBox.Focus()
        InitMonsternemerComboboxes()
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Saves the current choice and copies the names to the two sampler labels of the MainForm2 on
    ''' screen (SecondLabel for sampler 1, FirstLabel for sampler 2). Row 11, column 1 of the shared
    ''' array holds the second-sampler state: "Ja" shows row 2's name, "Nee" clears the label, and
    ''' any other value leaves that label as it was.
    ''' </summary>
    Private Sub MonsterNameForm_Closing(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closing
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        DrillingHelpers.SaveMonsterDataToRegistry()
        My.Forms.MainForm2.SecondLabel.Text = SharedState.strMonsternemersArray(1, 1)
        If SharedState.strMonsternemersArray(11, 1) = "Ja" Then
            My.Forms.MainForm2.FirstLabel.Text = SharedState.strMonsternemersArray(2, 1)
        End If
        If SharedState.strMonsternemersArray(11, 1) = "Nee" Then
            My.Forms.MainForm2.FirstLabel.Text = ""
        End If

        Me.Close()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Runs only for user picks, because InitMonsternemerComboboxes clears blnComboBoxChanged while
    ''' it sets the combo text.
    ''' </summary>
    Private Sub FirstNameComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstNameComboBox.SelectedIndexChanged
        If SharedState.blnComboBoxChanged = True Then
            ' Searches from row 1 for the row whose name matches the chosen text.
            Dim a As Integer = 1
            Do While FirstNameComboBox.Text <> SharedState.strMonsternemersArray(a, 1)
                a += 1
            Loop
            ' The matched row is held in strMonsternemerArray while ShiftRowsDown runs, then
            ' written into row 1, so the chosen sampler becomes row 1. For example, picking the
            ' name in row 3 gives a = 3, calls ShiftRowsDown(2), and puts that row's three columns
            ' into row 1.
            SharedState.strMonsternemerArray(1, 1) = SharedState.strMonsternemersArray(a, 1)
            SharedState.strMonsternemerArray(1, 2) = SharedState.strMonsternemersArray(a, 2)
            SharedState.strMonsternemerArray(1, 3) = SharedState.strMonsternemersArray(a, 3)
            DrillingHelpers.ShiftRowsDown((a - 1))
            SharedState.strMonsternemersArray(1, 1) = SharedState.strMonsternemerArray(1, 1)
            SharedState.strMonsternemersArray(1, 2) = SharedState.strMonsternemerArray(1, 2)
            SharedState.strMonsternemersArray(1, 3) = SharedState.strMonsternemerArray(1, 3)
            ' Refilling the lists rebuilds both combo boxes from the reordered array.
            InitMonsternemerComboboxes()
            FirstCompanyLabel.Text = SharedState.strMonsternemersArray(1, 2)
        End If
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub SecondNameComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondNameComboBox.SelectedIndexChanged
        ' Handles the second combo box under the same guard flag as the first.
        If SharedState.blnComboBoxChanged = True Then
            Dim a As Integer
            ' Picking "Geen" or leaving the text empty marks that there is no second sampler. The
            ' row search is then skipped.
            If SecondNameComboBox.Text = "Geen" Or SecondNameComboBox.Text = "" Then
                SharedState.strMonsternemersArray(11, 1) = "Nee"
                SecondCompanyLabel.Text = "Geen"
            Else
                SharedState.strMonsternemersArray(11, 1) = "Ja"
            End If
            If SharedState.strMonsternemersArray(11, 1) = "Ja" Then
                ' The search starts at row 2, so row 1 (the first sampler) is never matched. The
                ' match is copied into row 2. For example, a name found in row 4 gives a = 4 and
                ' calls ShiftRowsDown(3) before row 2 is overwritten.
                a = 2
                Do While SecondNameComboBox.Text <> SharedState.strMonsternemersArray(a, 1)
                    a += 1
                Loop
                SharedState.strMonsternemerArray(1, 1) = SharedState.strMonsternemersArray(a, 1)
                SharedState.strMonsternemerArray(1, 2) = SharedState.strMonsternemersArray(a, 2)
                SharedState.strMonsternemerArray(1, 3) = SharedState.strMonsternemersArray(a, 3)
                DrillingHelpers.ShiftRowsDown((a - 1))
                SharedState.strMonsternemersArray(2, 1) = SharedState.strMonsternemerArray(1, 1)
                SharedState.strMonsternemersArray(2, 2) = SharedState.strMonsternemerArray(1, 2)
                SharedState.strMonsternemersArray(2, 3) = SharedState.strMonsternemerArray(1, 3)
                InitMonsternemerComboboxes()
                SecondCompanyLabel.Text = SharedState.strMonsternemersArray(2, 2)
            End If
        End If
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Rebuilds both lists from rows 1 to 10, skipping rows with an empty name. The second list
    ''' takes each kept row's following name (a + 1), so it is offset by one row. It adds nothing
    ''' when row 2 or that next row is "Geen", or when that next row is empty (a list cannot hold
    ''' Nothing), and "Geen" is always added last as the way to choose no second sampler.
    ''' </summary>
    Public Sub InitMonsternemerComboboxes()
        SharedState.blnComboBoxChanged = False
        FirstNameComboBox.Items.Clear()
        SecondNameComboBox.Items.Clear()
        For a As Integer = 1 To 10
            If SharedState.strMonsternemersArray(a, 1) <> "" Then
                FirstNameComboBox.Items.Add(SharedState.strMonsternemersArray(a, 1))
                If Not a = 10 And Not SharedState.strMonsternemersArray(2, 1) = "Geen" And Not SharedState.strMonsternemersArray(a + 1, 1) = "Geen" And SharedState.strMonsternemersArray(a + 1, 1) <> "" Then
                    SecondNameComboBox.Items.Add(SharedState.strMonsternemersArray(a + 1, 1))
                End If
            End If
        Next a
        SecondNameComboBox.Items.Add("Geen")
        If SharedState.strMonsternemersArray(2, 1) = "Meldelandbouw" Then
            SecondNameComboBox.Text = "Overige"
        End If
        SharedState.blnComboBoxChanged = False
        FirstNameComboBox.Text = SharedState.strMonsternemersArray(1, 1)
        FirstCompanyLabel.Text = SharedState.strMonsternemersArray(1, 2)
        ' The second combo box shows row 2 only when the state cell holds "Ja".
        If SharedState.strMonsternemersArray(11, 1) = "Ja" Then
            SecondNameComboBox.Text = SharedState.strMonsternemersArray(2, 1)
            SecondCompanyLabel.Text = SharedState.strMonsternemersArray(2, 2)
        End If
        SharedState.blnComboBoxChanged = True
    End Sub

    Private Sub MonsterNameForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview lets the form see arrow keys first. Each key is passed to Navigate together
        ' with the panel, and the returned Boolean sets whether the key counts as handled.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            Dim oNav As New Navigate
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
        End If
    End Sub

    ''' <summary>
    ''' After the entry dialog returns, the form closes, which runs the Closing handler that saves
    ''' and updates the main screen.
    ''' </summary>
    Private Sub AddMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMenuItem.Click
        Using oForm As New EntryForm
            oForm.ShowDialog()
        End Using
        Me.Close()
    End Sub

    Private Sub EditMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenuItem.Click
        ' When row 1 is "Geen", there is no sampler to edit, so the entry form opens instead.
        If SharedState.strMonsternemersArray(1, 1) <> "Geen" Then
            Using oForm As New SmartFieldForm
                oForm.ShowDialog()
            End Using
        Else
            Using oForm As New EntryForm
                oForm.ShowDialog()
            End Using
        End If
        Me.Close()
    End Sub
End Class
End Namespace

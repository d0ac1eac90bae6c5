Imports [Shared]

Namespace EvraNo
Partial Public Class SmartFieldForm3
    Inherits System.Windows.Forms.Form

#Region "  Windows Form Designer generated code "

    Friend WithEvents GeurUCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GeurMCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GeurTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GeurSCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GeurZCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PidUnitTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PidTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PidUnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OliepanGCheck As System.Windows.Forms.CheckBox
#End Region

#Region " Declarations "

#End Region

#Region " Form "

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '   Init...

        SharedState.blnComboBoxChanged = False

        '   Display...

        Cursor.Current = Cursors.WaitCursor

        ' Unit lists and click handlers are set up before the current layer is loaded into the
        ' controls.
        LoadUnitItems()
        WireClickHandlers()
        LoadDrillingLevel()

        '   Assign properties...

        curDrillingLevel.PrimaryColour = ""
        curDrillingLevel.PrimaryColourIntensity = ""
        curDrillingLevel.SecundairyColour = ""
        curDrillingLevel.SecundairyColourIntensity = ""

        '   Finished...

        Cursor.Current = Cursors.Default

        ' The flag stays False for the whole load and becomes True only after all controls and
        ' colour fields are set.
        SharedState.blnComboBoxChanged = True

        ' Every handler ends by putting _mainMenu back on the form.
        Menu = _mainMenu

    End Sub

    Private Sub OnFormClosing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        '   Save data

        FocusFirstCheckBox()

        ' A failed ValidateSelection cancels the close and keeps the user on this screen. Only a
        ' valid layer is written back and raises blnCloseCallingForm.
        If ValidateSelection() Then
            Cursor.Current = Cursors.WaitCursor
            RefreshDrillingLevel()
            SharedState.blnCloseCallingForm = True
            Cursor.Current = Cursors.Default
        Else
            e.Cancel = True
        End If

        Menu = _mainMenu

    End Sub

    Private Sub OnSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem02.Click

        ' Here a failed validation does nothing. On success the record is refreshed before
        ' MainForm2's save is called.
        If ValidateSelection() Then
            RefreshDrillingLevel()
            My.Forms.MainForm2.cmdSave_Click(sender, e)

        End If

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' This handler lets the user pick two units in order. Ticking box A sets _lookupOne, hides A,
    ''' and puts PrimaryIntensityButton on A's row with A's tab index, while A's index grows by 100. Ticking B
    ''' then does the same with _lookupTwo and SecondaryIntensityButton. A third click finds both set and undoes
    ''' everything before it is handled as a new first pick.
    ''' </summary>
    Private Sub OnUnitCheckClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim tel1 As Integer

        If _lookupOne <> "" And _lookupTwo <> "" Then

            _lookupOne = ""
            _lookupTwo = ""

            _pendingCheckBox = Nothing
            _lastCheckBox = Nothing

            PrimaryIntensityButton.Visible = False
            PrimaryIntensityButton.Font = New Font(PrimaryIntensityButton.Font.Name, PrimaryIntensityButton.Font.Size, FontStyle.Regular)

            SecondaryIntensityButton.Visible = False
            SecondaryIntensityButton.Font = New Font(SecondaryIntensityButton.Font.Name, SecondaryIntensityButton.Font.Size, FontStyle.Regular)

            ' This shows every hidden box again and takes back the 100 added to its tab index. The
            ' test for greater than 100 leaves boxes that were never shifted alone.
            For tel1 = 1 To UBound(_firstCheckBoxes)
                _firstCheckBoxes(tel1).Visible = True
                If _firstCheckBoxes(tel1).TabIndex > 100 Then
                    _firstCheckBoxes(tel1).TabIndex -= 100
                End If

            Next tel1

            ' The fixed indexes 98 and 99 apply while both buttons are hidden.
            PrimaryIntensityButton.TabIndex = 98
            SecondaryIntensityButton.TabIndex = 99

        End If

        '   Initialiseren...

        DrillingHelpers.ResetCheckBoxPage(_firstCheckBoxes, sender, 10, 2)

        ' Both branches require Checked, so an unticking click never records a pick.
        If _lookupOne = "" And _lookupTwo = "" And CType(sender, CheckBox).Checked Then
            _pendingCheckBox = CType(sender, CheckBox)
            _lookupOne = Mid(CType(sender, CheckBox).Name, 4, Len(CType(sender, CheckBox).Name))
            ' Offsets scale with intPixelFactor. For example, with factor 2 and a box at Y 50, the
            ' button goes to Top 54 and Left 80.
            PrimaryIntensityButton.Top = CType(sender, CheckBox).Location.Y + 2 * SharedState.intPixelFactor
            PrimaryIntensityButton.Left = 40 * SharedState.intPixelFactor
            PrimaryIntensityButton.Visible = True
            CType(sender, CheckBox).Visible = False
            PrimaryIntensityButton.TabIndex = CType(sender, CheckBox).TabIndex
            CType(sender, CheckBox).TabIndex = CType(sender, CheckBox).TabIndex + 100
            PrimaryIntensityButton.ForeColor = Color.Black
            PrimaryIntensityButton.BackColor = Color.White
            PrimaryIntensityButton.Focus()
        ElseIf _lookupOne <> "" And _lookupTwo = "" And CType(sender, CheckBox).Checked Then
            _lastCheckBox = CType(sender, CheckBox)
            _lookupTwo = Mid(CType(sender, CheckBox).Name, 4, Len(CType(sender, CheckBox).Name))
            SecondaryIntensityButton.Top = CType(sender, CheckBox).Location.Y + 2 * SharedState.intPixelFactor
            SecondaryIntensityButton.Left = 40 * SharedState.intPixelFactor
            SecondaryIntensityButton.Visible = True
            CType(sender, CheckBox).Visible = False
            SecondaryIntensityButton.TabIndex = CType(sender, CheckBox).TabIndex
            CType(sender, CheckBox).TabIndex = CType(sender, CheckBox).TabIndex + 100
            SecondaryIntensityButton.ForeColor = Color.Black
            SecondaryIntensityButton.BackColor = Color.White
            SecondaryIntensityButton.Focus()
        End If

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Colour boxes use the same reset helper as unit boxes, but over _allBoxes and with arguments
    ''' 4 and 1 instead of 10 and 2.
    ''' </summary>
    Private Sub OnColourCheckClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        '   Initialiseren...

        DrillingHelpers.ResetCheckBoxPage(_allBoxes, sender, 4, 1)
        Menu = _mainMenu

    End Sub

    Private Sub OnPrimaryUnitClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrimaryIntensityButton.Click

        ' Both unit buttons funnel into UpdateButtonHighlight, each passing its own button.
        UpdateButtonHighlight(PrimaryIntensityButton)
        Menu = _mainMenu

    End Sub

    Private Sub OnSecondaryUnitClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondaryIntensityButton.Click

        UpdateButtonHighlight(SecondaryIntensityButton)
        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' The layer is validated and written back before either follow-up form opens, so that form
    ''' gets the refreshed record. SampleEntryForm opens when any of Limestone, Sandstone or Granite
    ''' is empty; otherwise SmartFieldForm4 opens. Both are modal.
    ''' </summary>
    Private Sub OnDrillingLevelClicked(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles SecondaryMenuItem.Click

        If ValidateSelection() Then

            Cursor.Current = Cursors.WaitCursor
            RefreshDrillingLevel()

            If curDrillingLevel.Limestone = "" Or _
               curDrillingLevel.Sandstone = "" Or _
               curDrillingLevel.Granite = "" Then
                Using frm As New SampleEntryForm
                    frm.curProject = curProject
                    frm.curDrilling = curDrilling
                    frm.curDrillingLevel = curDrillingLevel
                    frm.ShowDialog()
                End Using
            Else
                Using frm As New SmartFieldForm4
                    frm.curProject = curProject
                    frm.curDrilling = curDrilling
                    frm.curDrillingLevel = curDrillingLevel
                    frm.ShowDialog()
                End Using
            End If

            ' After the dialog returns, a True blnCloseCallingForm closes this screen as well.
            If SharedState.blnCloseCallingForm = True Then
                Me.Close()

            End If

        End If

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Each of the four odour check boxes has one of these handlers. Whichever box changed, focus
    ''' moves to GeurTextBox while it is empty.
    ''' </summary>
    Private Sub CycleLevelText(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeurZCheck.CheckStateChanged

        If Me.GeurTextBox.Text = "" Then
            Me.GeurTextBox.Text = ""
        End If

        If Me.GeurTextBox.Text = "" Then
            Me.GeurTextBox.Focus()
        End If

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' This is the same handling for GeurMCheck.
    ''' </summary>
    Private Sub OnLevelTextLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeurMCheck.CheckStateChanged

        If Me.GeurTextBox.Text = "" Then
            Me.GeurTextBox.Text = ""
        End If

        If Me.GeurTextBox.Text = "" Then
            Me.GeurTextBox.Focus()
        End If

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' This is the same handling for GeurSCheck.
    ''' </summary>
    Private Sub OnLevelTextEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeurSCheck.CheckStateChanged

        If Me.GeurTextBox.Text = "" Then
            Me.GeurTextBox.Text = ""
        End If

        If Me.GeurTextBox.Text = "" Then
            Me.GeurTextBox.Focus()
        End If

        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' This is the same handling for GeurUCheck.
    ''' </summary>
    Private Sub OnTextToggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeurUCheck.CheckStateChanged

        If Me.GeurTextBox.Text = "" Then
            Me.GeurTextBox.Text = ""
        End If

        If Me.GeurTextBox.Text = "" Then
            Me.GeurTextBox.Focus()
        End If

        Menu = _mainMenu

    End Sub

#End Region

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class SmartFieldForm5
    Inherits Form

    ''' <summary>
    ''' Returns one of seven fixed display strings chosen by index, each fetched through one of
    ''' three decoder helpers; the index picks which helper and which numeric argument are used.
    ''' </summary>
    Private Function GetResourceText(ByVal intIndex As Integer) As String
        Dim strText As String
        Select Case intIndex
            Case 1
                strText = Global.Resources.StringDecoder3.GetString(1261223496)
            Case 2
                strText = Global.Resources.CharTable.Decrypt(1261223511)
            Case 3
                strText = [Shared].StringDecoder3.DecodeString(490695572)
            Case 4
                strText = StringDecoder2.DecodeString(490694773)
            Case 5
                strText = Global.Resources.StringDecoder3.GetString(1261223499)
            Case 6
                strText = Global.Resources.CharTable.Decrypt(1261223510)
            ' Any index outside 1 to 6, including 0 and negatives, falls through to this default
            ' string, so callers always get a value back.
            Case Else
                strText = StringDecoder2.DecodeString(490695055)
        End Select
        Return strText
    End Function

    ''' <summary>
    ''' Switches each of six text boxes between 8pt and 9pt so longer entries fit their boxes. The
    ''' threshold is more than four characters: "12.50" has length 5 and gets 8pt, while "9.75" has
    ''' length 4 and keeps 9pt.
    ''' </summary>
    Private Sub ShrinkFontsForLongText(ByVal sender As Object, ByVal e As EventArgs)
        ' Len treats empty text as length 0, so a cleared box goes back to 9pt. Each branch builds
        ' a new Regular Font from the current face name, which also drops any bold or italic style
        ' set earlier.
        If Len(Me.FieldTextBox2.Text) > 4 Then
            Me.FieldTextBox2.Font = New System.Drawing.Font(Me.FieldTextBox2.Font.Name, 8, System.Drawing.FontStyle.Regular)
        Else
            Me.FieldTextBox2.Font = New System.Drawing.Font(Me.FieldTextBox2.Font.Name, 9, System.Drawing.FontStyle.Regular)
        End If

        If Len(Me.FieldTextBox3.Text) > 4 Then
            Me.FieldTextBox3.Font = New System.Drawing.Font(Me.FieldTextBox3.Font.Name, 8, System.Drawing.FontStyle.Regular)
        Else
            Me.FieldTextBox3.Font = New System.Drawing.Font(Me.FieldTextBox3.Font.Name, 9, System.Drawing.FontStyle.Regular)
        End If
        If Len(Me.FieldTextBox5.Text) > 4 Then
            Me.FieldTextBox5.Font = New System.Drawing.Font(Me.FieldTextBox5.Font.Name, 8, System.Drawing.FontStyle.Regular)
        Else
            Me.FieldTextBox5.Font = New System.Drawing.Font(Me.FieldTextBox5.Font.Name, 9, System.Drawing.FontStyle.Regular)
        End If

        If Len(Me.FieldTextBox7.Text) > 4 Then
            Me.FieldTextBox7.Font = New System.Drawing.Font(Me.FieldTextBox7.Font.Name, 8, System.Drawing.FontStyle.Regular)
        Else
            Me.FieldTextBox7.Font = New System.Drawing.Font(Me.FieldTextBox7.Font.Name, 9, System.Drawing.FontStyle.Regular)
        End If
        If Len(Me.FieldTextBox4.Text) > 4 Then
            Me.FieldTextBox4.Font = New System.Drawing.Font(Me.FieldTextBox4.Font.Name, 8, System.Drawing.FontStyle.Regular)
        Else
            Me.FieldTextBox4.Font = New System.Drawing.Font(Me.FieldTextBox4.Font.Name, 9, System.Drawing.FontStyle.Regular)
        End If
        If Len(Me.FieldTextBox1.Text) > 4 Then
            Me.FieldTextBox1.Font = New System.Drawing.Font(Me.FieldTextBox1.Font.Name, 8, System.Drawing.FontStyle.Regular)
        Else
            Me.FieldTextBox1.Font = New System.Drawing.Font(Me.FieldTextBox1.Font.Name, 9, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Menu handler that only delegates to RefreshInputs.
    ''' </summary>
    Private Sub OnMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshInputs()
    End Sub

    ''' <summary>
    ''' The cancel handler does no cancelling of its own and only calls HighlightResult.
    ''' </summary>
    Private Sub OnCountTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        HighlightResult()
    End Sub

    ''' <summary>
    ''' Shows or hides the twelve input boxes and nine labels together, so rows never appear with a
    ''' box and no caption. Each control simply takes the value of blnStatus.
    ''' </summary>
    Private Sub SetControlsVisible(ByVal blnStatus As Boolean)
        If blnStatus Then
            Me.SixthTextBox.Visible = True
            Me.FifthTextBox.Visible = True
            Me.FourthTextBox.Visible = True
            Me.ThirdTextBox.Visible = True
            Me.SecondTextBox.Visible = True
            Me.FirstTextBox.Visible = True
            Me.TwelfthTextBox.Visible = True
            Me.EleventhTextBox.Visible = True
            Me.TenthTextBox.Visible = True
            Me.NinthTextBox.Visible = True
            Me.EighthTextBox.Visible = True
            Me.SeventhTextBox.Visible = True
            Me.FourthLabel.Visible = True
            Me.FifthLabel.Visible = True
            Me.SixthLabel.Visible = True
            Me.SeventhLabel.Visible = True
            Me.EighthLabel.Visible = True
            Me.NinthLabel.Visible = True
            Me.FirstLabel.Visible = True
            Me.SecondLabel.Visible = True
            Me.ThirdLabel.Visible = True
        Else
            Me.SixthTextBox.Visible = False
            Me.FifthTextBox.Visible = False
            Me.FourthTextBox.Visible = False
            Me.ThirdTextBox.Visible = False
            Me.SecondTextBox.Visible = False
            Me.FirstTextBox.Visible = False
            Me.TwelfthTextBox.Visible = False
            Me.EleventhTextBox.Visible = False
            Me.TenthTextBox.Visible = False
            Me.NinthTextBox.Visible = False
            Me.EighthTextBox.Visible = False
            Me.SeventhTextBox.Visible = False
            Me.FourthLabel.Visible = False
            Me.FifthLabel.Visible = False
            Me.SixthLabel.Visible = False
            Me.SeventhLabel.Visible = False
            Me.EighthLabel.Visible = False
            Me.NinthLabel.Visible = False
            Me.FirstLabel.Visible = False
            Me.SecondLabel.Visible = False
            Me.ThirdLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unticks both option boxes, but only while the shared blnCheckBoxChanged flag is set. Other
    ''' code can clear that flag to make a change leave the options untouched.
    ''' </summary>
    Private Sub ResetCheckBoxes(sender As Object, e As EventArgs)
        If Not SharedState.blnCheckBoxChanged Then
            Exit Sub
        End If
        Me.ThirdCheckBox.Checked = False
        Me.PrimaryCheckBox.Checked = False
    End Sub
    ''' <summary>
    ''' Recalculates totals on every text change while the shared blnTextBoxChanged flag is set.
    ''' When the flag is false, edits pass without recalculation.
    ''' </summary>
    Private Sub OnTextBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If SharedState.blnTextBoxChanged = False Then
            Exit Sub
        End If
        UpdateTotals()
    End Sub
    ''' <summary>
    ''' Uses the same shared flag as the change handler but runs later, on validation, and refreshes
    ''' label texts instead of totals.
    ''' </summary>
    Private Sub OnTextBoxValidated(ByVal sender As Object, ByVal e As System.EventArgs)
        If SharedState.blnTextBoxChanged = False Then
            Exit Sub
        End If
        UpdateLabelTexts()
    End Sub
    ''' <summary>
    ''' Collapses the on-screen keyboard panel around ContentPanel.
    ''' </summary>
    Private Sub OnContentPanelClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContentPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, Me.ContentPanel)
    End Sub
    ''' <summary>
    ''' The input panel InitializeComponent creates as InputPanel1, under the name the SIP code uses.
    ''' </summary>
    Friend Function LocalSipPanel() As Microsoft.WindowsCE.Forms.InputPanel
        Return InputPanel1
    End Function
    ''' <summary>
    ''' Adjusts the keyboard layout to match LocalSipPanel. When the shared flag is set, it is
    ''' held false while the helper runs and restored to true afterwards.
    ''' </summary>
    Private Sub OnLocalSipChanged(sender As Object, e As EventArgs) Handles InputPanel1.EnabledChanged
        If SharedState.blnLocalSIPChanged Then
            If Me.LocalSipPanel.Enabled Then
                SharedState.blnLocalSIPChanged = False
                Me.LocalSipPanel.Enabled = False
                DrillingHelpers.EnableSipLayout(Me, Me.ContentPanel)
                SharedState.blnLocalSIPChanged = True
            ElseIf Not Me.LocalSipPanel.Enabled Then
                SharedState.blnLocalSIPChanged = False
                Me.LocalSipPanel.Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, Me.ContentPanel)
                SharedState.blnLocalSIPChanged = True
            End If
        Else
            ' When the flag is clear, the input panel state is only read and never changed. Enabled
            ' means expand the layout, disabled means collapse it.
            If Me.LocalSipPanel.Enabled Then
                DrillingHelpers.EnableSipLayout(Me, Me.ContentPanel)
            Else
                DrillingHelpers.CollapseSipPanel(Me, Me.ContentPanel)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Form-level key handler that lets arrow keys and Enter move focus between fields inside
    ''' ContentPanel.
    ''' </summary>
    Private Sub OnKeyDownNavigate(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Const RtnKey As Integer = 13
        Dim objControl As System.Windows.Forms.Control
        ' Any key other than the four arrows or 13 (Enter) returns at once and is left unhandled.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = RtnKey Then
        Else
            Exit Sub
        End If

        ' A new Navigate is created for each key press. The Boolean from its move methods becomes
        ' e.Handled, so a failed move leaves the key to default handling.
        Dim n As New Navigate
        Select Case e.KeyCode
            Case Keys.Left
                e.Handled = n.Left(Me.ContentPanel)
            Case Keys.Right
                e.Handled = n.Right(Me.ContentPanel)
            Case Keys.Up
                e.Handled = n.Up(Me.ContentPanel)
            Case Keys.Down
                e.Handled = n.Down(Me.ContentPanel)
        End Select

        ' Enter is skipped while a ComboBox has focus, so the combo keeps its own Enter behaviour.
        If e.KeyCode = RtnKey And Not (TypeOf DrillingHelpers.FindFocusedChild(Me.ContentPanel) Is ComboBox) Then
            objControl = DrillingHelpers.FindFocusedChild(Me.ContentPanel)
            ' On a checkbox, Enter flips the tick before focus moves on. For example, a checked
            ' box becomes unchecked and focus advances to the next field.
            If TypeOf objControl Is CheckBox Then
                With CType(objControl, CheckBox)
                    .Checked = If(.Checked, False, True)
                End With
            End If
            ' Enter then moves focus the same way as the Right arrow.
            e.Handled = n.Right(Me.ContentPanel)
        End If
        'Otherwise do nothing...
    End Sub

    ''' <summary>
    ''' Empty load handler that does nothing when raised.
    ''' </summary>
    Private Sub OnFormLoad2(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
End Class
End Namespace

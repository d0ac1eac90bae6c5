Namespace EvraNo


Partial Public Class SampleEntryForm2
    Inherits System.Windows.Forms.Form

#Region "KeyPressHandlers"
    ''' <summary>
    ''' Setting Handled drops the keystroke, so only digits and control characters such as Backspace
    ''' reach the box. Because both tests use Or rather than OrElse, both run on every key, which
    ''' changes nothing here.
    ''' </summary>
    Private Sub DigitKeyPressFirst(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtLattitude.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' This is the same filter as DigitKeyPressFirst, as are the fourteen methods that follow. A
    ''' change to the accepted characters must be repeated in every copy, or the boxes will accept
    ''' different input.
    ''' </summary>
    Private Sub DigitKeyPressSecond(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtLattitudeDec.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressThird(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtLongitude.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressFourth(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtLongitudeDec.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressFifth(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CommentTextBox.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressSixth(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NameTextBox.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressSeventh(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ReferralTextBox.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressEighth(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AddressTextBox.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressNinth(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NotesTextBox.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressTenth(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles EmailTextBox.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressEleventh(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FaxTextBox.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressTwelfth(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ZipTextBox2.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressThirteenth(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ExtraTextBox.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressFourteenth(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ZipTextBox.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressFifteenth(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MiddleNameTextBox.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DigitKeyPressSixteenth(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchTextBox.KeyPress

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' This runs on the form's KeyDown. The four key tests exclude one another, so at most one
    ''' Navigate call runs per press. Its Boolean result becomes e.Handled, so a move the navigator
    ''' reports as not done leaves the key for normal processing. Keys other than the arrows are
    ''' left untouched.
    ''' </summary>
    Private Sub HandleArrowKeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim navigator As Navigate
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            ' A new Navigate is created for each arrow press, so no navigation state survives from
            ' one key press to the next.
            navigator = New Navigate
            If e.KeyCode = Keys.Up Then
                e.Handled = navigator.Up(PnlAchtergrond)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = navigator.Down(PnlAchtergrond)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = navigator.Right(PnlAchtergrond)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = navigator.Left(PnlAchtergrond)
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Only the direct children of PnlAchtergrond are looped over, and only those of the five
    ''' listed types get the GotFocus handler. Each call adds the handlers again, so a second call
    ''' would make UpdateMessagePanel run twice per focus change or popup.
    ''' </summary>
    Private Sub AttachEventHandlers()
        Dim ctrl As Control
        For Each ctrl In PnlAchtergrond.Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Or TypeOf ctrl Is CheckBox Or TypeOf ctrl Is ListBox Or TypeOf ctrl Is Button Then
                AddHandler ctrl.GotFocus, AddressOf UpdateMessagePanel
            End If
        Next
        ' Opening either menu repeats the same message-panel check that a focus change triggers,
        ' so the menu state is corrected before its items are shown.
        AddHandler SaveMenuItem.Popup, AddressOf UpdateMessagePanel
        AddHandler FileMenuItem.Popup, AddressOf UpdateMessagePanel
    End Sub

    ''' <summary>
    ''' There are three outcomes. A disposed panel re-enables the menu items. A visible panel whose
    ''' Name is this form's Name plus a fixed suffix gets its OK button focused and the Save and
    ''' File items disabled. Any other panel state changes nothing.
    ''' </summary>
    Private Sub UpdateMessagePanel(ByVal sender As Object, ByVal e As System.EventArgs)
        ' IsDisposed is checked first so that Name and Visible are never read from a disposed
        ' panel.
        If [Shared].SharedState.MessagePanel.IsDisposed Then
            [Shared].DrillingHelpers.EnableMenuItems(SaveMenuItem, FileMenuItem)
        ElseIf [Shared].SharedState.MessagePanel.Name = Me.Name & [Shared].StringDecoder3.DecodeString(490694694) And [Shared].SharedState.MessagePanel.Visible Then
            [Shared].DrillingHelpers.FocusOkButton([Shared].SharedState.MessagePanel)
            [Shared].DrillingHelpers.DisableMenuItems(SaveMenuItem, FileMenuItem)
        End If
    End Sub

    ''' <summary>
    ''' The caption of ResetButton acts as the current EC unit, since it is stored in
    ''' strECLastUsedUnit at the end. This method rescales the stored EC value from that caption's
    ''' unit to the next one. It then writes the value, the new caption, ECUnit and the box size
    ''' back together.
    ''' </summary>
    Private Sub FormatEntryValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        Dim value As Double
        ' The flag is cleared before FaxTextBox and ZipTextBox2 are rewritten. This stops
        ' SyncEntryText, SyncUnitText and the Refresh handlers from acting on text that this
        ' method sets itself.
        [Shared].SharedState.blnTextBoxChanged = False
        Try
        ' If EC matches this fixed text, the value is treated as 0. Otherwise it is rebuilt from
        ' EC's identifier part and last segment and parsed with CDbl.
        If _currentSample.EC = Resources.CharTable.Decrypt(1261222980) Then
            value = 0
        Else
            value = CDbl([Shared].DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), [Shared].DrillingHelpers.ExtractIdentifier(_currentSample.EC), [Shared].DrillingHelpers.ExtractSegment(_currentSample.EC, -1), [Shared].StringDecoder2.DecodeString(490694684)))
        End If

        ' For this caption, the value is first tried divided by 10, and the length test keeps the
        ' result within FaxTextBox's MaxLength of 3. If it does not fit, the value is divided by
        ' 1000 instead. For example, 250 becomes 25 if the first test passes, or 0.25 otherwise.
        If ResetButton.Text = [Shared].StringDecoder2.DecodeString(490694801) Then
            If Len([Shared].DrillingHelpers.ExtractIdentifier(CStr(value / 10))) <= 3 Then
                If value <> 0 Then
                    value /= 10
                End If
                _currentSample.EC = CStr(value).Replace(Resources.StringDecoder2.Decode(1261223414), Resources.StringDecoder3.GetString(1261223240))
                FaxTextBox.Text = [Shared].DrillingHelpers.ExtractIdentifier(CStr(value))
                ZipTextBox2.Text = [Shared].DrillingHelpers.ExtractSegment(CStr(value), 1)
                ResetButton.Text = [Shared].StringDecoder.Decode(490694718)
                _currentSample.ECUnit = [Shared].StringDecoder2.DecodeString(490694687)
                ' The width scales with intPixelFactor, so the box keeps the same proportions at
                ' other screen densities. The 30-pixel width pairs with MaxLength 3, while the
                ' 53-pixel width further down pairs with MaxLength 6.
                FaxTextBox.Width = 30 * [Shared].SharedState.intPixelFactor
                FaxTextBox.MaxLength = 3
            Else
                If value <> 0 Then
                    value /= 1000
                End If
                _currentSample.EC = CStr(value).Replace([Shared].StringDecoder3.DecodeString(490694824), Resources.StringDecoder.GetString(1261223273))
                FaxTextBox.Text = [Shared].DrillingHelpers.ExtractIdentifier(CStr(value))
                ZipTextBox2.Text = [Shared].DrillingHelpers.ExtractSegment(CStr(value), 1)
                ResetButton.Text = [Shared].StringDecoder2.DecodeString(490694817)
                _currentSample.ECUnit = [Shared].StringDecryptor.DecodeString(1261223289)
                FaxTextBox.Width = 30 * [Shared].SharedState.intPixelFactor
                FaxTextBox.MaxLength = 3
            End If
        ElseIf ResetButton.Text = [Shared].StringDecoder.Decode(490694718) Then
            If value <> 0 Then
                value /= 100
            End If
            _currentSample.EC = CStr(value).Replace(Resources.CharTable.Decrypt(1261223088), [Shared].StringDecryptor.DecodeString(1261223154))
            FaxTextBox.Text = [Shared].DrillingHelpers.ExtractIdentifier(CStr(value))
            ZipTextBox2.Text = [Shared].DrillingHelpers.ExtractSegment(CStr(value), 1)
            ResetButton.Text = [Shared].StringDecoder3.DecodeString(490694825)
            _currentSample.ECUnit = [Shared].StringDecoder.Decode(490694868)
            FaxTextBox.Width = 30 * [Shared].SharedState.intPixelFactor
            FaxTextBox.MaxLength = 3
        ElseIf ResetButton.Text = Resources.CharTable.Decrypt(1261223276) Then
            If Len([Shared].DrillingHelpers.ExtractIdentifier(CStr(value * 1000))) <= 6 Then
                If value <> 0 Then
                    value *= 1000
                End If
                _currentSample.EC = CStr(value).Replace([Shared].StringDecryptor.DecodeString(1261223278), [Shared].StringDecoder3.DecodeString(490695027))
                FaxTextBox.Text = [Shared].DrillingHelpers.ExtractIdentifier(CStr(value))
                ZipTextBox2.Text = [Shared].DrillingHelpers.ExtractSegment(CStr(value), 1)
                ResetButton.Text = Resources.StringDecoder.GetString(1261223405)
                _currentSample.ECUnit = Resources.CharTable.Decrypt(1261223245)
                FaxTextBox.Width = 53 * [Shared].SharedState.intPixelFactor
                FaxTextBox.MaxLength = 6
            ElseIf Len([Shared].DrillingHelpers.ExtractIdentifier(CStr(value * 100))) <= 3 Then
                If value <> 0 Then
                    value *= 100
                End If
                _currentSample.EC = CStr(value).Replace(Resources.StringDecoder3.GetString(1261223239), [Shared].StringDecoder.Decode(490694846))
                FaxTextBox.Text = [Shared].DrillingHelpers.ExtractIdentifier(CStr(value))
                ZipTextBox2.Text = [Shared].DrillingHelpers.ExtractSegment(CStr(value), 1)
                ResetButton.Text = Resources.CharTable.Decrypt(1261223277)
                _currentSample.ECUnit = Resources.StringDecoder2.Decode(1261223282)
                FaxTextBox.Width = 30 * [Shared].SharedState.intPixelFactor
                FaxTextBox.MaxLength = 3
            End If
        End If

        ' Either of these two EC texts is normalised to a single fixed form, and both boxes are
        ' rewritten to match it.
        If _currentSample.EC = [Shared].StringDecryptor.DecodeString(1261223396) Or _currentSample.EC = Resources.StringDecoder3.GetString(1261222996) Then
            _currentSample.EC = [Shared].StringDecryptor.DecodeString(1261222979)
            FaxTextBox.Text = Resources.StringDecoder3.GetString(1261222982)
            ZipTextBox2.Text = Resources.StringDecoder.GetString(1261222976)
        End If

        ' The caption, which may have changed above, is saved as the last-used unit. Setting the
        ' flag back to True then lets the text-change handlers write user edits into EC again.
        [Shared].SharedState.strECLastUsedUnit = ResetButton.Text
        Finally
        [Shared].SharedState.blnTextBoxChanged = True
        End Try
    End Sub

    ''' <summary>
    ''' EC is rebuilt from FaxTextBox's text and the last segment already in EC, so the second part
    ''' survives an edit to the first box. When the joined text equals one particular fixed value,
    ''' EC is instead set to a fixed replacement.
    ''' </summary>
    Private Sub SyncEntryText(ByVal sender As Object, ByVal e As System.EventArgs) Handles FaxTextBox.TextChanged
        If [Shared].SharedState.blnTextBoxChanged Then
            If FaxTextBox.Text & [Shared].StringDecoder3.DecodeString(490695027) & [Shared].DrillingHelpers.ExtractSegment(_currentSample.EC, -1) = [Shared].StringDecryptor.DecodeString(1261223154) Then
                _currentSample.EC = Resources.StringDecoder3.GetString(1261222982)
            Else
                _currentSample.EC = FaxTextBox.Text & [Shared].StringDecoder2.DecodeString(490695034) & [Shared].DrillingHelpers.ExtractSegment(_currentSample.EC, -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This mirrors SyncEntryText. It keeps EC's identifier part, takes the second part from
    ''' ZipTextBox2, and applies the same fixed-value substitution.
    ''' </summary>
    Private Sub SyncUnitText(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZipTextBox2.TextChanged
        If [Shared].SharedState.blnTextBoxChanged Then
            If [Shared].DrillingHelpers.ExtractIdentifier(_currentSample.EC) & Resources.CharTable.Decrypt(1261223140) & ZipTextBox2.Text = [Shared].StringDecryptor.DecodeString(1261223154) Then
                _currentSample.EC = [Shared].StringDecryptor.DecodeString(1261222979)
            Else
                _currentSample.EC = [Shared].DrillingHelpers.ExtractIdentifier(_currentSample.EC) & Resources.StringDecoder2.Decode(1261223163) & ZipTextBox2.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' No old and new values are compared here. While the shared flag is True, every call counts as
    ''' an edit, sets _isModified and moves _lastChangeTime to the current local time.
    ''' </summary>
    Private Sub RefreshOnTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLattitude.TextChanged
        If [Shared].SharedState.blnTextBoxChanged Then
            _isModified = True
            _lastChangeTime = Now
            SetEmphasis(False)
        End If
    End Sub

    ''' <summary>
    ''' This is identical to RefreshOnTick, so leaving a field records an edit under the same flag
    ''' rule. SetEmphasis(False) is called on both paths.
    ''' </summary>
    Private Sub RefreshOnLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLattitudeDec.TextChanged
        If [Shared].SharedState.blnTextBoxChanged Then
            _isModified = True
            _lastChangeTime = Now
            SetEmphasis(False)
        End If
    End Sub
End Class
End Namespace

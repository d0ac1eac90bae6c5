Namespace EvraNo
Partial Public Class WaterBottomProfileForm
    Inherits Form


    ''' <summary>
    ''' Lays out the content panel for the soft input panel's current state: EnableSipLayout when it
    ''' is enabled, CollapseSipPanel when it is not.
    ''' </summary>
    Private Sub ToggleSipPanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SipInputPanel.EnabledChanged

        ' The shared flag is cleared while Enabled is being written and restored afterwards. Any
        ' handler that runs during the write therefore sees it False and takes only the plain
        ' layout branch below.
        If [Shared].SharedState.blnLocalSIPChanged Then
            If Me.SipInputPanel.Enabled Then
                [Shared].SharedState.blnLocalSIPChanged = False
                Me.SipInputPanel.Enabled = False
                [Shared].DrillingHelpers.EnableSipLayout(Me, Me.ContentPanel)
                [Shared].SharedState.blnLocalSIPChanged = True
            ElseIf Not Me.SipInputPanel.Enabled Then
                [Shared].SharedState.blnLocalSIPChanged = False
                Me.SipInputPanel.Enabled = False
                [Shared].DrillingHelpers.CollapseSipPanel(Me, Me.ContentPanel)
                [Shared].SharedState.blnLocalSIPChanged = True
            End If
        ElseIf Me.SipInputPanel.Enabled Then
            [Shared].DrillingHelpers.EnableSipLayout(Me, Me.ContentPanel)
        Else
            [Shared].DrillingHelpers.CollapseSipPanel(Me, Me.ContentPanel)
        End If

    End Sub

    ''' <summary>
    ''' Arrow keys move focus among the content panel's controls through Navigate. Other keys pass
    ''' through untouched.
    ''' </summary>
    Private Sub HandleArrowKeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or _
           e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then

            Dim nav As New Navigate
            Select Case e.KeyCode
                Case Keys.Up
                    ' Handled takes whatever Navigate returns. When it reports no move, the key is
                    ' left for the focused control's own handling.
                    e.Handled = nav.Up(Me.ContentPanel)

                Case Keys.Down
                    e.Handled = nav.Down(Me.ContentPanel)

                Case Keys.Right
                    e.Handled = nav.Right(Me.ContentPanel)

                Case Keys.Left
                    e.Handled = nav.Left(Me.ContentPanel)


            End Select

        End If

    End Sub

    ''' <summary>
    ''' Hooks every focusable input control so that any focus change can check for an open message
    ''' panel.
    ''' </summary>
    Private Sub SubscribeFocusEvents()
        Dim ctl As Control
        ' Only direct children of ContentPanel are walked, so controls nested inside another
        ' container are not hooked.
        For Each ctl In Me.ContentPanel.Controls
            'Attach the focus event handler to the controls which we want
            'to react on.
            'In this case we want all the TextBoxes, ComboBoxes, CheckBoxes,
            'ListBoxes, and Buttons.
            If TypeOf ctl Is TextBox Or _
                TypeOf ctl Is ComboBox Or _
                TypeOf ctl Is CheckBox Or _
                TypeOf ctl Is ListBox Or _
                TypeOf ctl Is Button Then
                AddHandler ctl.GotFocus, New EventHandler(AddressOf OnControlFocused)
            End If
        Next
        ' Opening either menu runs the same check, so menus cannot be used while this form's
        ' message is up.
        AddHandler Me.NewProfileMenuItem.Popup, New EventHandler(AddressOf OnControlFocused)
        AddHandler Me.MenuRootItem.Popup, New EventHandler(AddressOf OnControlFocused)
    End Sub

    ''' <summary>
    ''' Keeps focus on this form's message panel while it is shown, and re-enables the menus once it
    ''' is gone.
    ''' </summary>
    Private Sub OnControlFocused(ByVal sender As Object, ByVal e As EventArgs)
        ' A disposed panel means the message was closed, so the menus come back and nothing else
        ' is checked.
        If [Shared].SharedState.MessagePanel.IsDisposed Then
            [Shared].DrillingHelpers.EnableMenuItems(Me.NewProfileMenuItem, Me.MenuRootItem)
            Exit Sub
        End If
        ' The panel counts as this form's only if its name is the form name plus a fixed suffix
        ' and it is visible. Focus is then forced back to its OK button and both menus are
        ' disabled.
        If [Shared].SharedState.MessagePanel.Name = Me.Name & [Shared].StringDecoder3.DecodeString(490694694) And _
               [Shared].SharedState.MessagePanel.Visible Then
            [Shared].DrillingHelpers.FocusOkButton([Shared].SharedState.MessagePanel)
            [Shared].DrillingHelpers.DisableMenuItems(Me.NewProfileMenuItem, Me.MenuRootItem)
        End If

    End Sub

    ''' <summary>
    ''' Fills the depth array and restricts all numeric fields to digits.
    ''' </summary>
    Private Sub InitializeTextBoxes()
        Dim z As Integer

        ' The designer boxes go in reverse order. For example, slot 1 is InputBox18 and slot 18
        ' is InputBox01, then slot 19 is TextBox20 down to slot 36, which is TextBox3.
        Me._depthTextBoxes(1) = Me.InputBox18
        Me._depthTextBoxes(2) = Me.InputBox17
        Me._depthTextBoxes(3) = Me.InputBox16

        Me._depthTextBoxes(4) = Me.InputBox15

        Me._depthTextBoxes(5) = Me.InputBox14

        Me._depthTextBoxes(6) = Me.InputBox13

        Me._depthTextBoxes(7) = Me.InputBox12
        Me._depthTextBoxes(8) = Me.InputBox11
        Me._depthTextBoxes(9) = Me.InputBox10

        Me._depthTextBoxes(10) = Me.InputBox09

        Me._depthTextBoxes(11) = Me.InputBox08
        Me._depthTextBoxes(12) = Me.InputBox07

        Me._depthTextBoxes(13) = Me.InputBox06
        Me._depthTextBoxes(14) = Me.InputBox05

        Me._depthTextBoxes(15) = Me.InputBox04
        Me._depthTextBoxes(16) = Me.InputBox03


        Me._depthTextBoxes(17) = Me.InputBox02
        Me._depthTextBoxes(18) = Me.InputBox01

        Me._depthTextBoxes(19) = Me.TextBox20
        Me._depthTextBoxes(20) = Me.TextBox19

        Me._depthTextBoxes(21) = Me.TextBox18
        Me._depthTextBoxes(22) = Me.TextBox17

        Me._depthTextBoxes(23) = Me.TextBox16
        Me._depthTextBoxes(24) = Me.TextBox15

        Me._depthTextBoxes(25) = Me.TextBox14
        Me._depthTextBoxes(26) = Me.TextBox13

        Me._depthTextBoxes(27) = Me.TextBox12
        Me._depthTextBoxes(28) = Me.TextBox11

        Me._depthTextBoxes(29) = Me.TextBox10
        Me._depthTextBoxes(30) = Me.TextBox9
        Me._depthTextBoxes(31) = Me.TextBox8

        Me._depthTextBoxes(32) = Me.TextBox7
        Me._depthTextBoxes(33) = Me.TextBox6

        Me._depthTextBoxes(34) = Me.TextBox5

        Me._depthTextBoxes(35) = Me.TextBox4
        Me._depthTextBoxes(36) = Me.TextBox3

        For z = 1 To 36
            ' Unfilled slots are skipped, so a removed box leaves a gap instead of throwing.
            If Me._depthTextBoxes(z) Is Nothing Then Continue For
            AddHandler Me._depthTextBoxes(z).KeyPress, AddressOf Me.OnDigitKeyPress
        Next

        ' Coordinate and other numeric fields outside the depth array get the same digit-only
        ' filter.
        AddHandler Me.TextBox2.KeyPress, AddressOf Me.OnDigitKeyPress
        AddHandler Me.InputBox19.KeyPress, AddressOf Me.OnDigitKeyPress
        AddHandler Me.Bank1LatitudeTextBox.KeyPress, AddressOf Me.OnDigitKeyPress
        AddHandler Me.Bank1LatitudeDecimalTextBox.KeyPress, AddressOf Me.OnDigitKeyPress
        AddHandler Me.Bank1LongitudeTextBox.KeyPress, AddressOf Me.OnDigitKeyPress
        AddHandler Me.Bank1LongitudeDecimalTextBox.KeyPress, AddressOf Me.OnDigitKeyPress
        AddHandler Me.LatitudeTextBox.KeyPress, AddressOf Me.OnDigitKeyPress
        AddHandler Me.LatitudeDecimalTextBox.KeyPress, AddressOf Me.OnDigitKeyPress
        AddHandler Me.LongitudeTextBox.KeyPress, AddressOf Me.OnDigitKeyPress
        AddHandler Me.LongitudeDecimalTextBox.KeyPress, AddressOf Me.OnDigitKeyPress
    End Sub

    ''' <summary>
    ''' Lets through digits and control characters such as Backspace. Everything else, including a
    ''' minus sign or decimal point, is swallowed, so whole and decimal parts need separate boxes.
    ''' </summary>
    Private Sub OnDigitKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        If (Char.IsDigit(e.KeyChar) = True) Or (Char.IsControl(e.KeyChar) = True) Then


        Else
            ' Marking the key handled stops the TextBox from inserting the character.
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Chooses Bank1LatitudeNsButton's new caption based on its current caption, then shows the matching
    ''' information message under the shared dialog title.
    ''' </summary>
    Private Sub OnBank1LatitudeNsClick(ByVal sender As Object, ByVal e As EventArgs) Handles Bank1LatitudeNsButton.Click
        If Me.Bank1LatitudeNsButton.Text = [Shared].StringDecoder2.DecodeString(490694662) Then
            Me.Bank1LatitudeNsButton.Text = Global.Resources.CharTable.Decrypt(1261223084)
            MsgBox([Shared].StringDecoder.Decode(490694719), MsgBoxStyle.Information, [Shared].SharedState.strDialogTitle)
        Else
            Me.Bank1LatitudeNsButton.Text = Global.Resources.StringDecoder3.GetString(1261223414)
            MsgBox(Global.Resources.StringDecoder2.Decode(1261223415), MsgBoxStyle.Information, [Shared].SharedState.strDialogTitle)
        End If

    End Sub


    ''' <summary>
    ''' Same caption switch and message for Bank1LongitudeEwButton, with its own pair of texts.
    ''' </summary>
    Private Sub OnBank1LongitudeEwClick(ByVal sender As Object, ByVal e As EventArgs) Handles Bank1LongitudeEwButton.Click

        If Me.Bank1LongitudeEwButton.Text = [Shared].StringDecryptor.DecodeString(1261223277) Then
            Me.Bank1LongitudeEwButton.Text = Global.Resources.StringDecoder2.Decode(1261223264)
            MsgBox([Shared].StringDecoder2.DecodeString(490694685), MsgBoxStyle.Information, [Shared].SharedState.strDialogTitle)
        Else
            Me.Bank1LongitudeEwButton.Text = Global.Resources.StringDecoder.GetString(1261223395)
            MsgBox([Shared].StringDecoder3.DecodeString(490694695), MsgBoxStyle.Information, [Shared].SharedState.strDialogTitle)
        End If
    End Sub


    ''' <summary>
    ''' The test is inverted here: any caption other than the compared text takes the first branch.
    ''' For example, a caption left blank or unexpected also switches.
    ''' </summary>
    Private Sub OnLatitudeNsClick(ByVal sender As Object, ByVal e As EventArgs) Handles LatitudeNsButton.Click

        If Me.LatitudeNsButton.Text <> Global.Resources.StringDecoder3.GetString(1261223414) Then
            Me.LatitudeNsButton.Text = Global.Resources.CharTable.Decrypt(1261223267)
            MsgBox([Shared].StringDecoder.Decode(490695454), MsgBoxStyle.Information, [Shared].SharedState.strDialogTitle)
        Else
            Me.LatitudeNsButton.Text = [Shared].StringDecoder3.DecodeString(490694812)
            MsgBox([Shared].StringDecryptor.DecodeString(1261223468), MsgBoxStyle.Information, [Shared].SharedState.strDialogTitle)
        End If

    End Sub


    ''' <summary>
    ''' Same inverted test for LongitudeEwButton, compared against the resource text Bank1LongitudeEwButton receives
    ''' in its else branch.
    ''' </summary>
    Private Sub OnLongitudeEwClick(ByVal sender As Object, ByVal e As EventArgs) Handles LongitudeEwButton.Click

        If Me.LongitudeEwButton.Text <> Global.Resources.StringDecoder.GetString(1261223395) Then
            Me.LongitudeEwButton.Text = Global.Resources.StringDecoder2.Decode(1261223280)
            MsgBox([Shared].StringDecoder2.DecodeString(490695662), MsgBoxStyle.Information, [Shared].SharedState.strDialogTitle)
        Else
            Me.LongitudeEwButton.Text = [Shared].StringDecoder.Decode(490694800)
            MsgBox(Global.Resources.StringDecoder3.GetString(1261223483), MsgBoxStyle.Information, [Shared].SharedState.strDialogTitle)
        End If
    End Sub


    ''' <summary>
    ''' Counts as an edit only while the shared blnTextBoxChanged flag is True. With it False,
    ''' setting Text programmatically leaves the markers, time and fonts alone.
    ''' </summary>
    Private Sub OnBank1LatitudeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Bank1LatitudeTextBox.TextChanged
        If [Shared].SharedState.blnTextBoxChanged = True Then
            _bank1LatitudeChanged = True
            _bank1MeasuringTime = System.DateTime.Now
            ' False selects the regular style, so every group A field shows upright text after any
            ' one of them is edited.
            SetFontItalicGroupA(False)
        End If
    End Sub


    ''' <summary>
    ''' Same effect as OnBank1LatitudeChanged: it sets the same marker and the bank 1 time.
    ''' </summary>
    Private Sub OnBank1LatitudeDecimalChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Bank1LatitudeDecimalTextBox.TextChanged
        If [Shared].SharedState.blnTextBoxChanged = True Then
            _bank1LatitudeChanged = True
            _bank1MeasuringTime = System.DateTime.Now
            SetFontItalicGroupA(False)
        End If

    End Sub

    ''' <summary>
    ''' Sets the bank 1 longitude marker but shares the bank 1 time and group A font reset with the
    ''' two handlers above.
    ''' </summary>
    Private Sub OnBank1LongitudeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Bank1LongitudeTextBox.TextChanged
        If [Shared].SharedState.blnTextBoxChanged = True Then
            _bank1LongitudeChanged = True
            _bank1MeasuringTime = System.DateTime.Now
            SetFontItalicGroupA(False)
        End If

    End Sub


    Private Sub OnBank1LongitudeDecimalChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Bank1LongitudeDecimalTextBox.TextChanged
        If [Shared].SharedState.blnTextBoxChanged Then

            _bank1LongitudeChanged = True
            _bank1MeasuringTime = System.DateTime.Now
            SetFontItalicGroupA(False)
        End If
    End Sub


    ''' <summary>
    ''' The group B handlers stamp _bank2MeasuringTime and reset the latitude and longitude boxes'
    ''' style.
    ''' </summary>
    Private Sub OnLatitudeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LatitudeTextBox.TextChanged
        If [Shared].SharedState.blnTextBoxChanged Then

            _bank2LatitudeChanged = True
            _bank2MeasuringTime = System.DateTime.Now
            SetFontItalicGroupB(False)
        End If
    End Sub

    Private Sub OnLatitudeDecimalChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LatitudeDecimalTextBox.TextChanged
        If [Shared].SharedState.blnTextBoxChanged Then

            _bank2LatitudeChanged = True
            _bank2MeasuringTime = System.DateTime.Now
            SetFontItalicGroupB(False)
        End If
    End Sub


    ''' <summary>
    ''' Same as the two handlers above except for which marker is set.
    ''' </summary>
    Private Sub OnLongitudeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LongitudeTextBox.TextChanged
        If [Shared].SharedState.blnTextBoxChanged Then

            _bank2LongitudeChanged = True
            _bank2MeasuringTime = System.DateTime.Now
            SetFontItalicGroupB(False)
        End If
    End Sub


    Private Sub OnLongitudeDecimalChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LongitudeDecimalTextBox.TextChanged
        If [Shared].SharedState.blnTextBoxChanged Then

            _bank2LongitudeChanged = True
            _bank2MeasuringTime = System.DateTime.Now
            SetFontItalicGroupB(False)
        End If
    End Sub


    ''' <summary>
    ''' True sets all four group A boxes to italic and False sets them to regular. Size is always 8
    ''' and the current font family is kept.
    ''' </summary>
    Private Sub SetFontItalicGroupA(ByVal blnItalic As Boolean)
        If blnItalic Then

            ' A new Font is built each time because a control's Font style cannot be changed in
            ' place.
            Me.Bank1LatitudeTextBox.Font = New Font(Me.Bank1LatitudeTextBox.Font.Name, 8, FontStyle.Italic)
            Me.Bank1LatitudeDecimalTextBox.Font = New Font(Me.Bank1LatitudeDecimalTextBox.Font.Name, 8, FontStyle.Italic)
            Me.Bank1LongitudeTextBox.Font = New Font(Me.Bank1LongitudeTextBox.Font.Name, 8, FontStyle.Italic)
            Me.Bank1LongitudeDecimalTextBox.Font = New Font(Me.Bank1LongitudeDecimalTextBox.Font.Name, 8, FontStyle.Italic)


        Else
            Me.Bank1LatitudeTextBox.Font = New Font(Me.Bank1LatitudeTextBox.Font.Name, 8, FontStyle.Regular)
            Me.Bank1LatitudeDecimalTextBox.Font = New Font(Me.Bank1LatitudeDecimalTextBox.Font.Name, 8, FontStyle.Regular)
            Me.Bank1LongitudeTextBox.Font = New Font(Me.Bank1LongitudeTextBox.Font.Name, 8, FontStyle.Regular)
            Me.Bank1LongitudeDecimalTextBox.Font = New Font(Me.Bank1LongitudeDecimalTextBox.Font.Name, 8, FontStyle.Regular)
        End If

    End Sub

    ''' <summary>
    ''' Group B counterpart covering the latitude and longitude whole and decimal boxes, with the
    ''' same True-italic, False-regular rule at size 8.
    ''' </summary>
    Private Sub SetFontItalicGroupB(ByVal blnItalic As Boolean)
        If blnItalic Then

            Me.LatitudeTextBox.Font = New Font(Me.LatitudeTextBox.Font.Name, 8, FontStyle.Italic)
            Me.LatitudeDecimalTextBox.Font = New Font(Me.LatitudeDecimalTextBox.Font.Name, 8, FontStyle.Italic)
            Me.LongitudeTextBox.Font = New Font(Me.LongitudeTextBox.Font.Name, 8, FontStyle.Italic)
            Me.LongitudeDecimalTextBox.Font = New Font(Me.LongitudeDecimalTextBox.Font.Name, 8, FontStyle.Italic)


        Else
            Me.LatitudeTextBox.Font = New Font(Me.LatitudeTextBox.Font.Name, 8, FontStyle.Regular)
            Me.LatitudeDecimalTextBox.Font = New Font(Me.LatitudeDecimalTextBox.Font.Name, 8, FontStyle.Regular)
            Me.LongitudeTextBox.Font = New Font(Me.LongitudeTextBox.Font.Name, 8, FontStyle.Regular)
            Me.LongitudeDecimalTextBox.Font = New Font(Me.LongitudeDecimalTextBox.Font.Name, 8, FontStyle.Regular)
        End If

    End Sub

End Class

End Namespace

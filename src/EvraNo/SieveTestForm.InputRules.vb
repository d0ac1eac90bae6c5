Imports [Shared]

Namespace EvraNo
Partial Public Class SieveTestForm
    Inherits Form

    ''' <summary>
    ''' Checks six field values and returns True only if every rule passes. Each rule runs only
    ''' while ValidateFields2 is still True, so the first failing rule is the only one reported. A
    ''' failure shows an exclamation box titled with SharedState.strDialogTitle, moves focus to the
    ''' matching text box and returns False. All six numbers are parsed once up front, but each rule
    ''' tests both the raw string, against decoded constants, and the parsed number, so text and
    ''' value are judged separately.
    ''' </summary>
    Private Function ValidateFields2(ByVal value1 As String, ByVal value2 As String, ByVal value3 As String, ByVal value4 As String, ByVal value5 As String, ByVal value6 As String) As Boolean
        ValidateFields2 = True
        Dim number1 As Double = DrillingHelpers.ParseNumber(value1, -1)
        Dim number2 As Double = DrillingHelpers.ParseNumber(value2, -1)
        Dim number3 As Double = DrillingHelpers.ParseNumber(value3, -1)
        Dim number4 As Double = DrillingHelpers.ParseNumber(value4, -1)
        Dim number5 As Double = DrillingHelpers.ParseNumber(value5, -1)
        Dim number6 As Double = DrillingHelpers.ParseNumber(value6, -1)

        ' This is the only rule that tests value1's text directly: it fails when value2 differs
        ' from one decoded constant while value1 equals another. It focuses txtZeef1Diameter
        ' without selecting its text.
        If ValidateFields2 Then
            If value2 <> Global.Resources.StringDecoder3.GetString(1261222982) And value1 = Global.Resources.CharTable.Decrypt(1261222980) Then
                MsgBox(Global.Resources.StringDecoder2.Decode(1261223522), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                txtZeef1Diameter.Focus()
                ValidateFields2 = False
            End If
        End If

        If ValidateFields2 Then
            ' Only a positive number1 is range-checked, so zero or the parsed fallback skips this
            ' rule. The allowed range is 2 to 15 inclusive: 15 passes, while 1.5 or 16 warns and
            ' selects the diameter text.
            If number1 > 0 Then
                If number1 < 2 Or number1 > 15 Then
                    MsgBox(Global.Resources.CharTable.Decrypt(1261223526), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    txtZeef1Diameter.Focus()
                    txtZeef1Diameter.SelectAll()
                    ValidateFields2 = False
                End If
            End If
        End If

        If ValidateFields2 Then
            ' VB's And evaluates both sides here, which is harmless because the operands have no
            ' side effects. The rule requires number2 <= number5, so 4 against 3 fails and both
            ' numbers are inserted into the message.
            If value2 <> Global.Resources.StringDecoder3.GetString(1261222982) And value5 <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                If number2 > number5 Then
                    MsgBox(Global.Resources.StringDecoder3.GetString(1261223519) & number2 & Global.[Shared].StringDecoder2.DecodeString(490695563) & number5 & Global.[Shared].StringDecoder3.DecodeString(490695594), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    MassFractionGt8mmTextBox.Focus()
                    MassFractionGt8mmTextBox.SelectAll()
                    ValidateFields2 = False
                End If
            End If
        End If

        If ValidateFields2 Then
            ' Together with the rules before and after it, this enforces the chain number5 >=
            ' number2 >= number3 >= number4, and each link is skipped when either string matches
            ' its decoded constant. For example, 3 after 2 fails here and focuses MassFractionGt16mmTextBox.
            If value3 <> Global.Resources.StringDecoder2.Decode(1261222983) And value2 <> Global.[Shared].StringDecoder.Decode(490695054) Then
                If number3 > number2 Then
                    MsgBox(Global.Resources.StringDecoder.GetString(1261223497) & number3 & Global.[Shared].StringDecoder2.DecodeString(490695562) & number2 & Global.[Shared].StringDecoder3.DecodeString(490695589), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    MassFractionGt16mmTextBox.Focus()
                    MassFractionGt16mmTextBox.SelectAll()
                    ValidateFields2 = False
                End If
            End If
        End If

        If ValidateFields2 Then
            ' The last link in the chain: number4 may not exceed number3, otherwise MassFractionGt40mmTextBox is
            ' focused and selected.
            If value4 <> Global.[Shared].StringDecoder3.DecodeString(490695052) And value3 <> Global.[Shared].StringDecoder2.DecodeString(490695055) Then
                If number4 > number3 Then
                    MsgBox(Global.Resources.StringDecoder.GetString(1261223496) & number4 & Global.[Shared].StringDecoder2.DecodeString(490695557) & number3 & Global.Resources.StringDecoder2.Decode(1261223533), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    MassFractionGt40mmTextBox.Focus()
                    MassFractionGt40mmTextBox.SelectAll()
                    ValidateFields2 = False
                End If
            End If
        End If

        If ValidateFields2 Then
            ' The minimum for number6 depends on which size field is the furthest one set. When
            ' value2 is set and positive while value3 and value4 match the decoded constants,
            ' number6 must be at least 8, so 7.5 fails and LargestParticleTextBox is focused.
            If value2 <> Global.Resources.CharTable.Decrypt(1261222980) And number2 > 0 And value3 = Global.Resources.CharTable.Decrypt(1261222980) And value4 = Global.Resources.StringDecoder2.Decode(1261222983) And value6 <> Global.[Shared].StringDecoder3.DecodeString(490695052) Then
                If number6 < 8 Then
                    MsgBox(Global.[Shared].StringDecoder3.DecodeString(490695588) & number6 & Global.[Shared].StringDecryptor.DecodeString(1261223501), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    LargestParticleTextBox.Focus()
                    LargestParticleTextBox.SelectAll()
                    ValidateFields2 = False
                End If
            End If
        End If

        If ValidateFields2 Then
            ' The same minimum rule with value3 as the furthest size field, where number6 must be
            ' at least 16. For example, 12 fails here even though it would pass the limit of 8
            ' above.
            If value3 <> Global.Resources.CharTable.Decrypt(1261222980) And number3 > 0 And value4 = Global.Resources.CharTable.Decrypt(1261222980) And value6 <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                If number6 < 16 Then
                    MsgBox(Global.Resources.StringDecoder2.Decode(1261223532) & number6 & Global.[Shared].StringDecoder2.DecodeString(490695556), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    LargestParticleTextBox.Focus()
                    LargestParticleTextBox.SelectAll()
                    ValidateFields2 = False
                End If
            End If
        End If

        If ValidateFields2 Then
            ' The strictest minimum, applied when value4 is set and positive: number6 below 40
            ' fails. For example, number4 = 1 with number6 = 30 is rejected.
            If value4 <> Global.Resources.CharTable.Decrypt(1261222980) And number4 > 0 And value6 <> Global.Resources.CharTable.Decrypt(1261222980) Then
                If number6 < 40 Then
                    MsgBox(Global.Resources.CharTable.Decrypt(1261223521) & number6 & Global.[Shared].StringDecoder.Decode(490695590), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    LargestParticleTextBox.Focus()
                    LargestParticleTextBox.SelectAll()
                    ValidateFields2 = False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Every layout request resets ContentPanel to the collapsed arrangement, whatever the state of
    ''' KeyboardPanel.
    ''' </summary>
    Private Sub OnFormLayoutRequested(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
    End Sub

    ''' <summary>
    ''' Picks the layout from KeyboardPanel.Enabled. When SharedState.blnLocalSIPChanged is set, the
    ''' flag is cleared around each helper call and restored to True afterwards.
    ''' </summary>
    Private Sub HandleSipToggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyboardPanel.EnabledChanged

        If SharedState.blnLocalSIPChanged Then

            If KeyboardPanel.Enabled = True Then
                SharedState.blnLocalSIPChanged = False
                KeyboardPanel.Enabled = False
                DrillingHelpers.EnableSipLayout(Me, ContentPanel)
                SharedState.blnLocalSIPChanged = True
            ElseIf KeyboardPanel.Enabled = False Then
                SharedState.blnLocalSIPChanged = False
                KeyboardPanel.Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
                SharedState.blnLocalSIPChanged = True
            End If
        Else
            ' Without the flag, the layout simply follows KeyboardPanel.Enabled and the panel
            ' itself is left untouched.
            If KeyboardPanel.Enabled = True Then
                DrillingHelpers.EnableSipLayout(Me, ContentPanel)
            Else
                DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only the arrow keys and Enter are acted on. e.Handled takes whatever the navigator returns,
    ''' so a move it cannot make lets the key pass on.
    ''' </summary>
    Private Sub HandleKeyNavigation(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Dim navigator As Navigate
        Dim focusedControl As Control

        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            navigator = New Navigate
            If e.KeyCode = Keys.Up Then
                e.Handled = navigator.Up(ContentPanel)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = navigator.Down(ContentPanel)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = navigator.Right(ContentPanel)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = navigator.Left(ContentPanel)
            End If
            ' Enter is left alone while a ComboBox has focus, so the combo keeps its own Enter
            ' handling. Otherwise Enter acts like Right, after toggling a focused CheckBox.
            If e.KeyCode = Keys.Enter And Not TypeOf DrillingHelpers.FindFocusedChild(ContentPanel) Is ComboBox Then
                focusedControl = DrillingHelpers.FindFocusedChild(ContentPanel)
                If TypeOf focusedControl Is CheckBox Then
                    DirectCast(focusedControl, CheckBox).Checked = If(DirectCast(focusedControl, CheckBox).Checked, False, True)
                End If
                e.Handled = navigator.Right(ContentPanel)
            End If
        End If
    End Sub
End Class
End Namespace

Imports System.Data
Imports System.Text

Namespace EvraNo
Partial Public Class SieveTestForm
    Inherits Form

    ''' <summary>
    ''' Returns True only when ValidateFields and then ValidateFields2 accept the diameter, the four
    ''' joined ranges and the code. On success D95TextBox gets the result of SolveParameters. On
    ''' failure D95TextBox is overwritten with a fixed decoded string, so an earlier computed value
    ''' does not survive.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        Dim blnResult As Boolean
        blnResult = False

        Dim strDiameter As String = txtZeef1Diameter.Text
        ' Each range is built by JoinParts from a decoded leading piece, the two boxes of one pair
        ' and a decoded trailing piece. The validators compare these joined strings, so changing a
        ' prefix or suffix here changes which entries match their rules.
        Dim strRange1 As String = [Shared].DrillingHelpers.JoinParts(Resources.StringDecoder2.Decode(1261222983), MassFractionGt8mmTextBox.Text, MassFractionGt8mmDecimalTextBox.Text, [Shared].StringDecoder2.DecodeString(490695055))
        Dim strRange2 As String = [Shared].DrillingHelpers.JoinParts(Resources.CharTable.Decrypt(1261222980), MassFractionGt16mmTextBox.Text, MassFractionGt16mmDecimalTextBox.Text, [Shared].StringDecoder.Decode(490695054))
        Dim strRange3 As String = [Shared].DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), MassFractionGt40mmTextBox.Text, MassFractionGt40mmDecimalTextBox.Text, Resources.StringDecoder2.Decode(1261222983))
        Dim strRange4 As String = [Shared].DrillingHelpers.JoinParts([Shared].StringDecoder2.DecodeString(490695055), SieveSampleMassTextBox.Text, SieveSampleMassDecimalTextBox.Text, Resources.StringDecoder.GetString(1261222976))
        Dim strCode As String = LargestParticleTextBox.Text

        ' Because of the ElseIf, ValidateFields2 is called only after ValidateFields returns True,
        ' and SolveParameters only after both do.
        If Not ValidateFields(strDiameter, strRange1, strRange2, strRange3, strRange4, strCode) Then
            D95TextBox.Text = [Shared].StringDecoder.Decode(490695054)
        ElseIf Not ValidateFields2(strDiameter, strRange1, strRange2, strRange3, strRange4, strCode) Then
            D95TextBox.Text = Resources.StringDecoder3.GetString(1261222982)
        Else
            D95TextBox.Text = [Shared].DrillingHelpers.SolveParameters(strDiameter, strRange1, strRange2, strRange3, strRange4, strCode)
            blnResult = True
        End If

        ValidateInput = blnResult

    End Function

    ''' <summary>
    ''' Hooks UpdateMessagePanel to GotFocus on every text box, combo box, check box, list box and
    ''' button directly in ContentPanel. Controls nested in child containers are not reached,
    ''' because only ContentPanel.Controls is walked.
    ''' </summary>
    Private Sub WireFocusHandlers()

        For Each myControl As Control In ContentPanel.Controls

            If (TypeOf myControl Is TextBox Or TypeOf myControl Is ComboBox Or TypeOf myControl Is CheckBox Or TypeOf myControl Is ListBox Or TypeOf myControl Is Button) Then

                AddHandler myControl.GotFocus, AddressOf UpdateMessagePanel

            End If

        Next

        ' Opening the secondary menu also runs the check, so the menu cannot be used while this
        ' form's panel is shown.
        AddHandler SecondaryMenuItem.Popup, AddressOf UpdateMessagePanel

    End Sub

    ''' <summary>
    ''' Ignores sender and e. Once the shared panel is disposed, both menu items are re-enabled.
    ''' While the panel is visible and its Name equals this form's Name plus a decoded suffix, focus
    ''' goes back to its OK button and the menus are disabled. A hidden panel, or one named for
    ''' another form, changes nothing.
    ''' </summary>
    Private Sub UpdateMessagePanel(ByVal sender As Object, ByVal e As EventArgs)
        '' While this form's message panel is open, keep the focus on its OK button

        If ([Shared].SharedState.MessagePanel.IsDisposed = True) Then
            [Shared].DrillingHelpers.EnableMenuItems(NextMenuItem, SecondaryMenuItem)
        ElseIf ([Shared].SharedState.MessagePanel.Name = Me.Name & Resources.CharTable.Decrypt(1261223159) And [Shared].SharedState.MessagePanel.Visible) Then
            [Shared].DrillingHelpers.FocusOkButton([Shared].SharedState.MessagePanel)
            [Shared].DrillingHelpers.DisableMenuItems(NextMenuItem, SecondaryMenuItem)
        End If

    End Sub

    ''' <summary>
    ''' Both handlers run on the same TextChanged event in the order they were added. That order
    ''' means the text is normalized before the refresh check sees it.
    ''' </summary>
    Private Sub WireTextChangedHandlers()
        AddHandler GrabCountTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler DrillGrabDiameterTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler SieveSampleMassTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler SieveSampleMassDecimalTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler SieveSampleVolumeTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler SieveSampleVolumeDecimalTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler txtZeef1Diameter.TextChanged, AddressOf OnFieldTextChanged
        AddHandler MassFractionGt8mmTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler MassFractionGt8mmDecimalTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler MassFractionGt16mmTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler MassFractionGt16mmDecimalTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler MassFractionGt40mmTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler MassFractionGt40mmDecimalTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler LargestParticleTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler D95TextBox.TextChanged, AddressOf OnFieldTextChanged

        ' txtZeef1Diameter is left out of this list, so editing the diameter normalizes its text
        ' but never triggers ValidateInputs.
        AddHandler GrabCountTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler DrillGrabDiameterTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler SieveSampleMassTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler SieveSampleMassDecimalTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler SieveSampleVolumeTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler SieveSampleVolumeDecimalTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler MassFractionGt8mmTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler MassFractionGt8mmDecimalTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler MassFractionGt16mmTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler MassFractionGt16mmDecimalTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler MassFractionGt40mmTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler MassFractionGt40mmDecimalTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler LargestParticleTextBox.TextChanged, AddressOf OnFieldChangedRefresh
        AddHandler D95TextBox.TextChanged, AddressOf OnFieldChangedRefresh

    End Sub

    ''' <summary>
    ''' The cast relies on WireTextChangedHandlers attaching this handler only to text boxes.
    ''' </summary>
    Private Sub OnFieldTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        [Shared].DrillingHelpers.NormalizeTextInput(CType(sender, TextBox))
    End Sub

    ''' <summary>
    ''' Only reads the shared blnTextBoxChanged flag; it is neither set nor cleared here.
    ''' </summary>
    Private Sub OnFieldChangedRefresh(ByVal sender As Object, ByVal e As EventArgs)
        If [Shared].SharedState.blnTextBoxChanged Then
            ValidateInputs()
        End If
    End Sub

    ''' <summary>
    ''' Checks GrabCountTextBox first, then ValidateFields2, and never calls ValidateFields or writes
    ''' D95TextBox. Its ranges use different decoded pieces than ValidateInput, so the same boxes
    ''' can join differently here.
    ''' </summary>
    Private Function ValidateEntries() As Boolean
        Dim blnResult As Boolean
        blnResult = True

        Dim strDiameter As String = txtZeef1Diameter.Text
        Dim strRange1 As String = [Shared].DrillingHelpers.JoinParts(Resources.StringDecoder.GetString(1261222976), MassFractionGt8mmTextBox.Text, MassFractionGt8mmDecimalTextBox.Text, [Shared].StringDecoder3.DecodeString(490695052))
        Dim strRange2 As String = [Shared].DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), MassFractionGt16mmTextBox.Text, MassFractionGt16mmDecimalTextBox.Text, Resources.StringDecoder2.Decode(1261222983))
        Dim strRange3 As String = [Shared].DrillingHelpers.JoinParts([Shared].StringDecoder2.DecodeString(490695055), MassFractionGt40mmTextBox.Text, MassFractionGt40mmDecimalTextBox.Text, Resources.StringDecoder.GetString(1261222976))
        Dim strRange4 As String = [Shared].DrillingHelpers.JoinParts([Shared].StringDecoder3.DecodeString(490695052), SieveSampleMassTextBox.Text, SieveSampleMassDecimalTextBox.Text, [Shared].StringDecryptor.DecodeString(1261222979))
        Dim strCode As String = LargestParticleTextBox.Text

        ' blnResult is always True at this point, so the grab count check runs on every call.
        If blnResult Then
            ' Text equal to the decoded comparison string is not checked. Any other value must be
            ' at least 12 after CInt; for example 11 warns and 12 passes.
            If GrabCountTextBox.Text <> [Shared].StringDecoder.Decode(490695054) Then
                If CInt(GrabCountTextBox.Text) < 12 Then
                    MsgBox([Shared].StringDecryptor.DecodeString(1261223491), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    ' SelectAll lets the user overwrite the rejected value straight away.
                    GrabCountTextBox.Focus()
                    GrabCountTextBox.SelectAll()
                    blnResult = False
                End If
            End If
        End If

        If blnResult Then
            If Not ValidateFields2(strDiameter, strRange1, strRange2, strRange3, strRange4, strCode) Then
                blnResult = False
            End If
        End If

        ValidateEntries = blnResult

    End Function

    ''' <summary>
    ''' Five rules run in order, each guarded by blnResult, so the first rule that fails shows one
    ''' message, focuses the field to fix and skips the rest. Rules one, three, four and five append
    ''' their own text to a shared decoded lead-in; the diameter rule shows its text alone.
    ''' </summary>
    Private Function ValidateFields(ByVal strDiameter As String, ByVal strRange1 As String, ByVal strRange2 As String, ByVal strRange3 As String, ByVal strRange4 As String, ByVal strCode As String) As Boolean
        Dim blnResult As Boolean
        Dim strMessage As String

        blnResult = True
        strMessage = [Shared].StringDecoder.Decode(490695591)

        If blnResult Then
            ' Rejects one exact combination of all four ranges and the code; this is the only rule
            ' that appends two pieces to the message.
            If (strRange4 = Resources.StringDecoder2.Decode(1261222983) And strRange1 = Resources.CharTable.Decrypt(1261222980) And strRange2 = Resources.CharTable.Decrypt(1261222980) And strRange3 = Resources.StringDecoder2.Decode(1261222983) And strCode = [Shared].StringDecoder3.DecodeString(490695052)) Then
                strMessage += [Shared].StringDecoder2.DecodeString(490695561)
                strMessage += Resources.CharTable.Decrypt(1261223525)
                MsgBox(strMessage, MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                LargestParticleTextBox.Focus()
                blnResult = False
            End If
        End If

        If blnResult Then
            ' Requires a diameter whenever strRange1 differs from its reference, judged by
            ' comparing the diameter with a decoded value.
            If (strRange1 <> [Shared].StringDecryptor.DecodeString(1261222979) And strDiameter = Resources.StringDecoder.GetString(1261222976)) Then
                MsgBox(Resources.CharTable.Decrypt(1261223524), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                txtZeef1Diameter.Focus()
                blnResult = False
            End If
        End If

        If blnResult Then
            ' A strRange4 other than its reference, together with this pattern in the first three
            ' ranges, sends focus to MassFractionGt8mmTextBox, the first box of strRange1.
            If (strRange4 <> Resources.StringDecoder.GetString(1261222976) And strRange1 = Resources.StringDecoder2.Decode(1261222983) And strRange2 = Resources.StringDecoder2.Decode(1261222983) And strRange3 = [Shared].StringDecoder3.DecodeString(490695052)) Then
                strMessage += [Shared].StringDecoder2.DecodeString(490695560)
                MsgBox(strMessage, MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                MassFractionGt8mmTextBox.Focus()
                blnResult = False
            End If
        End If

        If blnResult Then
            ' Fires when strRange4 equals its reference but any one of the other three ranges
            ' differs from its own, e.g. only strRange2 changed. Focus goes to SieveSampleMassTextBox, the
            ' first box of strRange4.
            If (strRange4 = [Shared].StringDecoder3.DecodeString(490695052) And (strRange1 <> Resources.StringDecoder2.Decode(1261222983) Or strRange2 <> [Shared].StringDecoder.Decode(490695054) Or strRange3 <> Resources.StringDecoder.GetString(1261222976))) Then
                strMessage += [Shared].StringDecryptor.DecodeString(1261223490)
                MsgBox(strMessage, MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                SieveSampleMassTextBox.Focus()
                blnResult = False
            End If
        End If

        If blnResult Then
            ' Rejects a non-reference strRange3 combined with this code value, and returns focus
            ' to the code box.
            If (strRange3 <> [Shared].StringDecoder.Decode(490695054) And strCode = Resources.StringDecoder3.GetString(1261222982)) Then
                strMessage += Resources.CharTable.Decrypt(1261223527)
                MsgBox(strMessage, MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                LargestParticleTextBox.Focus()
                blnResult = False
            End If
        End If

        ValidateFields = blnResult

    End Function

End Class

End Namespace

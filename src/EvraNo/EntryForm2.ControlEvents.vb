Imports [Shared]

Namespace EvraNo
Partial Public Class EntryForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates a new Navigate for each arrow key and calls its matching direction method on
    ''' ContentPanel. The Boolean it returns is written to e.Handled. Keys other than the four
    ''' arrows leave e untouched.
    ''' </summary>
    Private Sub OnArrowKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            Dim myNavigate As New Navigate()

            Select Case e.KeyCode
                Case Keys.Up, Keys.Down
                    If e.KeyCode = Keys.Up Then
                        e.Handled = myNavigate.Up(ContentPanel)
                    Else
                        e.Handled = myNavigate.Down(ContentPanel)
                    End If
                Case Keys.Right, Keys.Left
                    If e.KeyCode = Keys.Right Then
                        e.Handled = myNavigate.Right(ContentPanel)
                    Else
                        e.Handled = myNavigate.Left(ContentPanel)
                    End If
            End Select

        End If


    End Sub

    ''' <summary>
    ''' Every listed box shares OnValueTextChanged, so adding a field to the tidying only needs one
    ''' more AddHandler line here.
    ''' </summary>
    Private Sub WireTextChangedHandlers()
        AddHandler DescriptionTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler pumpingTimeTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler ValueTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler CodeTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler DateTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler FractionTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler phTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler phDecimalTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler SearchTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler ReadingTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler temperatureTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler temperatureDecimalTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler oxygenTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler oxygenDecimalTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler redoxTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler redoxDecimalTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler DateTextBox.TextChanged, AddressOf OnValueTextChanged
        AddHandler FractionTextBox.TextChanged, AddressOf OnValueTextChanged
    End Sub


    ''' <summary>
    ''' The sender is ignored. The box that gets normalized is whichever ContentPanel child
    ''' currently holds focus, as found by FindFocusedChild.
    ''' </summary>
    Private Sub OnValueTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        DrillingHelpers.NormalizeTextInput(DrillingHelpers.FindFocusedChild(ContentPanel))
    End Sub


    ''' <summary>
    ''' Acts only while SharedState.blnComboBoxChanged is True, because ApplyColourEntry clears that
    ''' flag while it rewrites TypeComboBox.Text. When the chosen text equals the decoded sentinel
    ''' entry, groundWaterColorTextBox replaces the combo for free-text entry. The text box takes over the
    ''' combo's tab slot, the combo is parked at tab index 1001, and focus and the on-screen
    ''' keyboard layout move to the text box. Any other choice is stored directly as the groundwater
    ''' colour.
    ''' </summary>
    Private Sub OnColourComboChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeComboBox.SelectedIndexChanged
        If SharedState.blnComboBoxChanged Then

            If TypeComboBox.Text = StringDecoder3.DecodeString(490695142) Then
                TypeComboBox.Visible = False
                groundWaterColorTextBox.Visible = True
                groundWaterColorTextBox.TabIndex = TypeComboBox.TabIndex
                TypeComboBox.TabIndex = 1001
                groundWaterColorTextBox.Focus()
                DrillingHelpers.EnableSipLayout(Me, ContentPanel)
            Else
                SharedState.strKleurGrondwater = TypeComboBox.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like OnColourComboChanged, but for the deviation list. On the sentinel entry,
    ''' CategoryComboBox is swapped for deviationTextBox and the combo is parked at 1002. Otherwise
    ''' the text is stored in SharedState.strAfwijkingGrondwater.
    ''' </summary>
    Private Sub OnDeviationComboChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryComboBox.SelectedIndexChanged
        If SharedState.blnComboBoxChanged Then
            If CategoryComboBox.Text = StringDecoder.Decode(490695074) Then
                CategoryComboBox.Visible = False
                deviationTextBox.Visible = True
                deviationTextBox.TabIndex = CategoryComboBox.TabIndex
                CategoryComboBox.TabIndex = 1002
                deviationTextBox.Focus()
                DrillingHelpers.EnableSipLayout(Me, ContentPanel)
            Else
                SharedState.strAfwijkingGrondwater = CategoryComboBox.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Undoes the swap made by OnColourComboChanged. The change flag is cleared first, so setting
    ''' TypeComboBox.Text below does not re-enter that handler. The flag is set back to True only as
    ''' the last step.
    ''' </summary>
    Private Sub ApplyColourEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles groundWaterColorTextBox.LostFocus
        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        ' Typed text that differs from the decoded value is inserted at list index 1, recorded as
        ' the colour and selected. The existing item at index 0 stays first.
        If groundWaterColorTextBox.Text <> StringDecryptor.DecodeString(1261222979) Then
            TypeComboBox.Items.Insert(1, groundWaterColorTextBox.Text)
            SharedState.strKleurGrondwater = groundWaterColorTextBox.Text
            TypeComboBox.Text = groundWaterColorTextBox.Text
        End If
        ' A combo text equal to this decoded value is replaced with another decoded value before
        ' the combo is shown again.
        If TypeComboBox.Text = StringDecoder.Decode(490695074) Then
            TypeComboBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
        End If
        groundWaterColorTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
        groundWaterColorTextBox.Visible = False
        TypeComboBox.Visible = True
        ' The combo gets back the tab slot the text box had taken over, and the text box returns
        ' to the parking index 1001.
        TypeComboBox.TabIndex = groundWaterColorTextBox.TabIndex
        groundWaterColorTextBox.TabIndex = 1001
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Mirrors ApplyColourEntry for the deviation pair. The flag guard and the tab swap are the
    ''' same, but the parking index is 1002 and the typed text goes to
    ''' SharedState.strAfwijkingGrondwater.
    ''' </summary>
    Private Sub ApplyDeviationEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles deviationTextBox.LostFocus
        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        If deviationTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Then
            CategoryComboBox.Items.Insert(1, deviationTextBox.Text)
            SharedState.strAfwijkingGrondwater = deviationTextBox.Text
            CategoryComboBox.Text = deviationTextBox.Text
        End If
        If CategoryComboBox.Text = StringDecoder2.DecodeString(490694915) Then
            CategoryComboBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
        End If
        deviationTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        deviationTextBox.Visible = False
        CategoryComboBox.Visible = True
        CategoryComboBox.TabIndex = deviationTextBox.TabIndex
        deviationTextBox.TabIndex = 1002
        SharedState.blnComboBoxChanged = True
    End Sub


    ''' <summary>
    ''' Flips the temperature sign button (temperaturePlusMinButton) between two decoded captions. Any caption
    ''' other than the first is replaced by the first.
    ''' </summary>
    Private Sub ToggleTemperatureSign(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles temperaturePlusMinButton.Click
        If temperaturePlusMinButton.Text = StringDecoder2.DecodeString(490694844) Then

            temperaturePlusMinButton.Text = Global.Resources.CharTable.Decrypt(1261223283)
        Else
            temperaturePlusMinButton.Text = StringDecoder2.DecodeString(490694844)
        End If
    End Sub

    ''' <summary>
    ''' Flips the redox sign button (redoxPlusMinButton) between two decoded captions in the same way as
    ''' ToggleTemperatureSign.
    ''' </summary>
    Private Sub ToggleRedoxSign(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles redoxPlusMinButton.Click
        If redoxPlusMinButton.Text = StringDecryptor.DecodeString(1261223180) Then
            redoxPlusMinButton.Text = Global.Resources.StringDecoder2.Decode(1261223170)
        Else
            redoxPlusMinButton.Text = StringDecryptor.DecodeString(1261223180)
        End If
    End Sub


    ''' <summary>
    ''' Converts the entered depth between the two references using the tube's offset to surface
    ''' level. Nothing runs when that offset equals the decoded value. mvpBpbButton's caption selects
    ''' the direction. The depth is typed as a whole part in DateTextBox and a fraction in
    ''' FractionTextBox, and a sign prefix is chosen from groundWaterUnitLabel. Each branch shows a notice.
    ''' </summary>
    Private Sub Recalculate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mvpBpbButton.Click
        If curGaugetube.GaugeTubeTopRelatedToSurfaceLevel <> Global.Resources.StringDecoder3.GetString(1261222982) Then
            If mvpBpbButton.Text = StringDecoder3.DecodeString(490694836) Then
                ' The conversion is skipped when both parts still equal their decoded values. The
                ' caption switch and the notice still happen.
                If DateTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Or FractionTextBox.Text <> StringDecoder3.DecodeString(490695052) Then
                    Dim prefix As String
                    If groundWaterUnitLabel.Text = StringDecoder2.DecodeString(490694847) Then
                        prefix = Global.Resources.StringDecoder2.Decode(1261223156)
                    Else
                        prefix = StringDecoder3.DecodeString(490695052)
                    End If
                    ' Joins prefix, whole part, SharedState.Rds and fraction into one numeric
                    ' string, which ParseDecimalSafe turns into the value.
                    Dim enteredDepth As Double = DrillingHelpers.ParseDecimalSafe(prefix & DateTextBox.Text & SharedState.Rds & FractionTextBox.Text)
                    ' The tube offset is parsed with -1 passed to ParseNumber as its fallback.
                    Dim tubeTop As Double = DrillingHelpers.ParseNumber(curGaugetube.GaugeTubeTopRelatedToSurfaceLevel, -1)
                    ' Gives entered minus tube top. Example: entered 2.5 and tube top 0.8 give
                    ' 1.7.
                    Dim depth As Double = -1 * (tubeTop - enteredDepth)
                    groundWaterUnitLabel.Text = Global.Resources.StringDecoder.GetString(1261223190)
                    ' Splits the result back into its whole part and the segment at index 1 (the
                    ' fraction), so both boxes again hold one half each.
                    DateTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(depth))
                    FractionTextBox.Text = DrillingHelpers.ExtractSegment(CStr(depth), 1)
                End If
                ' This caption is shown only while the modal MsgBox is open. Once the notice is
                ' dismissed, the next line replaces it.
                mvpBpbButton.Text = Global.Resources.CharTable.Decrypt(1261223282)
                MsgBox(StringDecoder.Decode(490694874), MsgBoxStyle.Information, SharedState.strDialogTitle)
                mvpBpbButton.Text = StringDecoder.Decode(490694869)
            Else
                If DateTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976) Or FractionTextBox.Text <> StringDecoder.Decode(490695054) Then
                    Dim prefix As String
                    If groundWaterUnitLabel.Text = StringDecryptor.DecodeString(1261223183) Then
                        prefix = StringDecoder3.DecodeString(490694915)
                    Else
                        prefix = StringDecoder.Decode(490695054)
                    End If
                    Dim enteredDepth As Double = DrillingHelpers.ParseDecimalSafe(prefix & DateTextBox.Text & SharedState.Rds & FractionTextBox.Text)
                    Dim tubeTop As Double = DrillingHelpers.ParseNumber(curGaugetube.GaugeTubeTopRelatedToSurfaceLevel, -1)
                    ' The inverse of the other branch, adding the offset back. Example: entered
                    ' 1.7 and tube top 0.8 give 2.5, undoing the earlier 2.5 to 1.7.
                    Dim depth As Double = tubeTop + enteredDepth
                    ' The sign label is chosen by comparing Str(depth), after
                    ' StripLeadingSeparator, with a decoded value. Str adds a leading space for
                    ' non-negative numbers.
                    groundWaterUnitLabel.Text = If(DrillingHelpers.StripLeadingSeparator(Str(depth)) = StringDecoder3.DecodeString(490694915), Global.Resources.StringDecoder.GetString(1261223190), Global.Resources.CharTable.Decrypt(1261223293))
                    DateTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(depth))
                    FractionTextBox.Text = DrillingHelpers.ExtractSegment(CStr(depth), 1)
                End If
                ' As in the other branch, this caption lasts only while the notice is open. It is
                ' then replaced with the branch's final caption.
                mvpBpbButton.Text = StringDecoder3.DecodeString(490694836)
                MsgBox(StringDecryptor.DecodeString(1261223182), MsgBoxStyle.Information, SharedState.strDialogTitle)
                mvpBpbButton.Text = StringDecryptor.DecodeString(1261223177)
            End If
        End If
    End Sub
End Class
End Namespace

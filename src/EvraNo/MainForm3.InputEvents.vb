Namespace EvraNo
Partial Public Class MainForm3
    Inherits Form

#Region " Declarations"
#End Region
#Region " Parsing"
    ''' <summary>
    ''' Returns the integer written between a six-character start marker and a one-character end
    ''' marker, or 0 when the text is shorter than 7 characters or no complete marker pair is found.
    ''' </summary>
    Private Function ParseToken(ByVal strText As String) As Integer
        Dim intResult As Integer = 0
        If Len(strText) >= 7 Then
            Dim blnStartFound As Boolean = False
            Dim intStart As Integer = 0
            Dim intEnd As Integer = 0
            ' Loop positions are 1-based, as Mid requires.
            For intPos As Integer = 1 To Len(strText) - 7
                If Not blnStartFound Then
                    If Mid(strText, intPos, 6) = [Shared].StringDecoder3.DecodeString(490695386) Then
                        ' Moving intPos inside the For loop is deliberate: the same pass then
                        ' looks for the end marker at intPos+7, one character past where the
                        ' number starts. For example, a start marker at 3 puts the number start at
                        ' 9, the end search begins at 10, and an end marker at 12 yields
                        ' characters 9 to 11.
                        intStart = intPos + 6
                        intPos = intPos + 7
                        blnStartFound = True
                    End If
                End If
                If blnStartFound Then
                    If Mid(strText, intPos, 1) = [Shared].StringDecoder.Decode(490694838) Then
                        intEnd = intPos
                        ' Only the first marker pair counts, because Exit For stops the scan.
                        intResult = [Shared].DrillingHelpers.ParseIntegerSafe(Mid(strText, intStart, intPos - intStart))
                        Exit For
                    End If
                End If
            Next
        End If
        Return intResult
    End Function
#End Region
#Region " Events"
    ''' <summary>
    ''' Only controls placed directly on the form are hooked; controls nested inside panels are not.
    ''' Any focus change, or opening either menu, rechecks the message panel.
    ''' </summary>
    Private Sub HookFocusEvents()
        Dim ctrlCurControl As Control

        For Each ctrlCurControl In Me.Controls
            If (TypeOf (ctrlCurControl) Is TextBox) Or _
        (TypeOf (ctrlCurControl) Is ComboBox) Or _
        (TypeOf (ctrlCurControl) Is CheckBox) Or _
        (TypeOf (ctrlCurControl) Is ListBox) Or _
        (TypeOf (ctrlCurControl) Is Button) Then
                AddHandler ctrlCurControl.GotFocus, AddressOf OnPanelPopup
            End If
        Next
        AddHandler GetFileMenu().Popup, AddressOf OnPanelPopup
        AddHandler GetEditMenu().Popup, AddressOf OnPanelPopup
    End Sub
    ''' <summary>
    ''' When this form's message panel is open, focus goes back to its OK button and both menus are
    ''' disabled. A disposed panel re-enables the menus. A live panel that is hidden or belongs to
    ''' another form changes nothing.
    ''' </summary>
    Private Sub OnPanelPopup(ByVal sender As Object, ByVal e As EventArgs)
        If Not [Shared].SharedState.MessagePanel.IsDisposed Then
            If ([Shared].SharedState.MessagePanel.Name = Me.Name & [Shared].StringDecoder2.DecodeString(490694742)) And [Shared].SharedState.MessagePanel.Visible Then
                [Shared].DrillingHelpers.FocusOkButton([Shared].SharedState.MessagePanel)
                [Shared].DrillingHelpers.DisableMenuItems(GetFileMenu(), GetEditMenu())
            End If
        Else
            [Shared].DrillingHelpers.EnableMenuItems(GetFileMenu(), GetEditMenu())
        End If
    End Sub
    Private Sub HookTextChangedEvents()
        AddHandler GetNorthUpTextBox().TextChanged, AddressOf OnNameTextChanged
        AddHandler GetNorthUpDecTextBox().TextChanged, AddressOf OnNameTextChanged
        AddHandler GetAngleTextBox().TextChanged, AddressOf OnNameTextChanged
        AddHandler GetAngleDecTextBox().TextChanged, AddressOf OnNameTextChanged
        AddHandler GetUpperThreadTextBox().TextChanged, AddressOf OnNameTextChanged
        AddHandler GetLowerThreadTextBox().TextChanged, AddressOf OnNameTextChanged

        ' These handlers are added after the normalising ones, so for these two boxes the text is
        ' normalised before the calculation runs.
        AddHandler GetUpperThreadTextBox().TextChanged, AddressOf OnCalculateClick
        AddHandler GetLowerThreadTextBox().TextChanged, AddressOf OnCalculateClick

    End Sub
    Private Sub OnNameTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Assumes the sender is a TextBox.
        [Shared].DrillingHelpers.NormalizeTextInput(CType(sender, TextBox))
    End Sub
#End Region
#Region " Validation"
    Private Function ValidateName() As Boolean
        Dim blnIsValid As Boolean = True
        ' Empty boxes are reset before the name is read, so the default-name test sees the reset
        ' text.
        [Shared].DrillingHelpers.ResetEmptyTextBoxes(GetMainPanel())

        If blnIsValid Then
            If GetSearchBox().Text = Resources.StringDecoder.GetString(1261222976) Then
                MsgBox([Shared].StringDecryptor.DecodeString(1261223769), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                GetSearchBox().Focus()
                GetSearchBox().SelectAll()
                blnIsValid = False
            End If
        End If

        If blnIsValid Then
            If Not blnWaterpasStaatNaamIsValidated Then
                ' On failure, the box is focused and its text selected so the user can retype the
                ' name straight away.
                If [Shared].DrillingHelpers.IsLevelListNameUnique(GetSearchBox().Text, _levelList, curProject) Then
                    blnWaterpasStaatNaamIsValidated = True
                Else
                    MsgBox([Shared].StringDecoder2.DecodeString(490695332) + GetSearchBox().Text + [Shared].StringDecoder2.DecodeString(490695335), MsgBoxStyle.Exclamation, [Shared].SharedState.strDialogTitle)
                    GetSearchBox().Focus()
                    GetSearchBox().SelectAll()
                    blnIsValid = False
                End If
            End If
        End If

        Return blnIsValid
    End Function
#End Region
End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class frm3fast
    Inherits Form

#Region "dataverwerking"

#Region "SIKB2000"

    Private Sub WireEntryBoxes()

        ' Sizes the array to indices 0 to 6 so the loops below can run from 1 to 6.
        ReDim Preserve _entryBoxes(6)

        _entryBoxes(1) = DepthFromTextBox
        _entryBoxes(2) = DepthToTextBox
        _entryBoxes(3) = GravelTextBox
        _entryBoxes(4) = PeatTextBox
        _entryBoxes(5) = ClayTextBox
        _entryBoxes(6) = LoamTextBox

        ' Handlers run in the order they were added, so for each box the input is normalized
        ' before it is formatted and before focus is restored.
        For i As Integer = 1 To 6
            AddHandler _entryBoxes(i).TextChanged, AddressOf OnEntryTextChanged
        Next

        For i As Integer = 1 To 6
            AddHandler _entryBoxes(i).TextChanged, AddressOf FormatEntryBoxes
            AddHandler _entryBoxes(i).TextChanged, AddressOf FocusFirstEmptyBox
        Next

    End Sub


    ''' <summary>
    ''' Shared TextChanged handler for all six boxes; Sender is the box whose text changed.
    ''' </summary>
    Private Sub OnEntryTextChanged(ByVal Sender As Object, ByVal e As EventArgs)
        DrillingHelpers.NormalizeTextInput(CType(Sender, TextBox))
    End Sub

    ''' <summary>
    ''' Runs only while a control inside ThirdPanel has focus, so text set from code with nothing
    ''' focused leaves fonts alone.
    ''' </summary>
    Private Sub FormatEntryBoxes(ByVal Sender As Object, ByVal e As EventArgs)


        Dim tbIn As TextBox

        If DrillingHelpers.FindFocusedChild(ThirdPanel) IsNot Nothing Then

            ' The focused box is captured before the fonts change and gets its focus and caret
            ' back at the end.
            tbIn = CType(DrillingHelpers.FindFocusedChild(ThirdPanel), TextBox)

            ' Boxes 1 and 2 use "." as their empty placeholder and a bold font; 1250 gives 6 pt
            ' and 999 gives 8 pt.
            For i As Integer = 1 To 2
                'breed

                If Not _entryBoxes(i).Text = "." And _entryBoxes(i).Text <> "" Then

                    ' Any text other than the placeholder or an emptied box must be numeric, or CInt
                    ' fails.
                    If CInt(_entryBoxes(i).Text) >= 1000 Then
                        _entryBoxes(i).Font = New Font(_entryBoxes(i).Font.Name, 6, FontStyle.Bold)
                    Else
                        _entryBoxes(i).Font = New Font(_entryBoxes(i).Font.Name, 8, FontStyle.Bold)
                    End If

                End If
            Next

            ' Boxes 3 to 6 use "-" as their placeholder and a regular font.
            For i As Integer = 3 To 6
                'smal

                If Not _entryBoxes(i).Text = "-" And _entryBoxes(i).Text <> "" Then

                    If CInt(_entryBoxes(i).Text) >= 100 Then
                        ' A value of 100 or more is cleared here, so 120 becomes empty and only
                        ' values of 99 or less stay in the box.
                        _entryBoxes(i).Text = ""
                        _entryBoxes(i).Font = New Font(_entryBoxes(i).Font.Name, 6, FontStyle.Regular)
                    Else
                        _entryBoxes(i).Font = New Font(_entryBoxes(i).Font.Name, 8, FontStyle.Regular)
                    End If

                End If
            Next

            If tbIn IsNot Nothing Then
                tbIn.Focus()
                ' Puts the caret after the last character so that typing carries on at the end.
                tbIn.Select(tbIn.Text.Length, 0)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the same font sizes as FormatEntryBoxes, but never clears text and does not depend on
    ''' focus.
    ''' </summary>
    Private Sub ResetBoxFormatting()

        For i As Integer = 1 To 2
            'breed

            If Not _entryBoxes(i).Text = "." Then

                If CInt(_entryBoxes(i).Text) >= 1000 Then
                    _entryBoxes(i).Font = New Font(_entryBoxes(i).Font.Name, 6, FontStyle.Bold)
                Else
                    _entryBoxes(i).Font = New Font(_entryBoxes(i).Font.Name, 8, FontStyle.Bold)
                End If

            End If
        Next

        For i As Integer = 3 To 6
            'smal

            If Not _entryBoxes(i).Text = "-" Then

                If CInt(_entryBoxes(i).Text) >= 100 Then
                    _entryBoxes(i).Font = New Font(_entryBoxes(i).Font.Name, 6, FontStyle.Regular)
                Else
                    _entryBoxes(i).Font = New Font(_entryBoxes(i).Font.Name, 8, FontStyle.Regular)
                End If

            End If
        Next

    End Sub


    ''' <summary>
    ''' Only acts when SharedState.blnTextBoxChanged is set; it keeps the focused box and caret
    ''' across the ClearSoilLayers call.
    ''' </summary>
    Private Sub FocusFirstEmptyBox(ByVal Sender As Object, ByVal e As EventArgs)
        Dim tbIn As TextBox

        If SharedState.blnTextBoxChanged = True Then

            tbIn = CType(DrillingHelpers.FindFocusedChild(ThirdPanel), TextBox)

            ClearSoilLayers()

            If tbIn IsNot Nothing Then
                tbIn.Focus()
                tbIn.Select(tbIn.Text.Length, 0)
            End If

        End If

    End Sub

#Region "validate"

    Private Function ValidateEntries() As Boolean

        Dim isValid As Boolean

        isValid = True

        If isValid = False Then

            Return isValid

        End If


        ' A visible FilterBox must be empty and a visible CategoryBox must show "-", or validation
        ' fails.
        If FilterBox.Visible = True And Not FilterBox.Text = "" Then
            isValid = False

        End If

        If CategoryBox.Visible = True And Not CategoryBox.Text = "-" Then
            isValid = False

        End If

        If isValid = False Then

            ' The message shown is StatusLabel's current text.
            MsgBox("" & StatusLabel.Text & "", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

            If FilterBox.Visible = True Then
                FilterBox.Focus()
            End If

            ' When both boxes are visible, CategoryBox is focused last and keeps the focus.
            If CategoryBox.Visible = True Then
                CategoryBox.Focus()
            End If

        End If

        Return isValid

    End Function


#End Region


#End Region


    ''' <summary>
    ''' Each check runs only if the ones before it passed, so at most one message is shown.
    ''' </summary>
    Private Function ValidateDrillingName() As Boolean

        Dim isValid As Boolean

        isValid = True

        If isValid = True Then

            ' The "-" placeholder counts as no name entered.
            If DrillingNameTextBox.Text = "-" Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                DrillingNameTextBox.Focus()
                DrillingNameTextBox.SelectAll()
                isValid = False
            End If

        End If

        If isValid = True Then

            If DrillingNameTextBox.Text.Contains("") Then
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                DrillingNameTextBox.Focus()
                DrillingNameTextBox.SelectAll()
                isValid = False
            End If

        End If

        If isValid = True Then

            If Not blnBoringnaamIsValidated Then

                ' On success the flag is latched; on failure the entered name appears in the
                ' message.
                If DrillingHelpers.IsDrillingNameUnique(DrillingNameTextBox.Text, _drilling, curProject) Then
                    blnBoringnaamIsValidated = True
                Else
                    MsgBox("" & DrillingNameTextBox.Text & "", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    DrillingNameTextBox.Focus()
                    DrillingNameTextBox.SelectAll()
                    isValid = False
                End If

            End If

        End If

        Return isValid

    End Function

    ''' <summary>
    ''' Returns the result of ValidateDrillingName; ValidateEntries is not called here.
    ''' </summary>
    Private Function CheckEntries() As Boolean
        Dim OutputBoolean As Boolean

        OutputBoolean = True


        If OutputBoolean = False Then

            Return OutputBoolean

        End If

        If Not ValidateDrillingName() Then
            OutputBoolean = False

        End If

        Return OutputBoolean

    End Function

#End Region
End Class
End Namespace

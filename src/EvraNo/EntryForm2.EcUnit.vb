Option Explicit On

Imports [Shared]

Namespace EvraNo
Partial Public Class EntryForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps the conductivity unit shown on ecUnitButton to the next one, rescales the stored EC
    ''' value to match, and splits the result into SearchTextBox (whole part) and ReadingTextBox
    ''' (fractional part).
    ''' </summary>
    Private Sub ApplyUnitPrefix(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ecUnitButton.Click

        Dim value As Double

        ' Cleared so HandleTextEntry and AppendUnitSuffix skip their work while this method fills
        ' the text boxes; it is set back to True at the end.
        SharedState.blnTextBoxChanged = False
        Try
        ' The "< AK" entry counts as zero, so no unit step rescales it and only the labels change.
        If _groundWaterSample.EC = "< AK" Then
            value = 0
        Else
            ' The value is rebuilt from the parts before and after the separator, and CDbl parses
            ' the result using the current culture.
            value = CDbl(DrillingHelpers.JoinParts("", DrillingHelpers.ExtractIdentifier(_groundWaterSample.EC), DrillingHelpers.ExtractSegment(_groundWaterSample.EC, -1), ""))

        End If

        '/// Change unit 
        If (ecUnitButton.Text = "S/m") Then

            ' A trial division checks that the whole part would still fit the 3-character box. For
            ' example, 250 becomes 25, which has 2 digits, so this branch is taken.
            If (Len(DrillingHelpers.ExtractIdentifier(CStr(value / 10))) <= 3) Then
                If value <> 0 Then

                    value = (value / 10)
                End If
                _groundWaterSample.EC = CStr(value).Replace(",", Chr(46))
                Me.SearchTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(value))
                Me.ReadingTextBox.Text = DrillingHelpers.ExtractSegment(CStr(value), 1)
                Me.ecUnitButton.Text = "mS/cm"
                _groundWaterSample.ECUnit = "mS/cm"
                ' Width is scaled by SharedState.intPixelFactor, and MaxLength is matched to the
                ' digit count this unit allows.
                Me.SearchTextBox.Width = 30 * SharedState.intPixelFactor
                Me.SearchTextBox.MaxLength = 3
            Else
                If value <> 0 Then

                    value = (value / 1000)
                End If
                _groundWaterSample.EC = CStr(value).Replace(",", ".")
                Me.SearchTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(value))
                Me.ReadingTextBox.Text = DrillingHelpers.ExtractSegment(CStr(value), 1)
                Me.ecUnitButton.Text = "µS/cm"
                _groundWaterSample.ECUnit = "S/m"
                Me.SearchTextBox.Width = 30 * SharedState.intPixelFactor
                Me.SearchTextBox.MaxLength = 3
            End If

        ElseIf (ecUnitButton.Text = "mS/cm") Then

            If value <> 0 Then

                value = (value / 100)
            End If
            _groundWaterSample.EC = CStr(value).Replace(",", ":")
            Me.SearchTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(value))
            Me.ReadingTextBox.Text = DrillingHelpers.ExtractSegment(CStr(value), 1)
            Me.ecUnitButton.Text = "nS/cm"
            _groundWaterSample.ECUnit = "pS/cm"
            Me.SearchTextBox.Width = 30 * SharedState.intPixelFactor
            Me.SearchTextBox.MaxLength = 3

        ElseIf (ecUnitButton.Text = "nS/cm") Then

            ' Multiplying by 1000 is tried first, into the wider 6-character box. For example, 2.5
            ' becomes 2500, which has 4 digits. Otherwise ×100 is tried into a 3-character box. If
            ' neither fits, the value and labels stay as they were.
            If (Len(DrillingHelpers.ExtractIdentifier(CStr(value * 1000))) <= 6) Then
                If value <> 0 Then

                    value = (value * 1000)
                End If
                _groundWaterSample.EC = CStr(value).Replace(",", ",")
                Me.SearchTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(value))
                Me.ReadingTextBox.Text = DrillingHelpers.ExtractSegment(CStr(value), 1)
                Me.ecUnitButton.Text = "pS/cm"
                _groundWaterSample.ECUnit = "nS/cm"
                Me.SearchTextBox.Width = 53 * SharedState.intPixelFactor
                Me.SearchTextBox.MaxLength = 6

            ElseIf (Len(DrillingHelpers.ExtractIdentifier(CStr(value * 100))) <= 3) Then
                If value <> 0 Then

                    value = (value * 100)
                End If
                _groundWaterSample.EC = CStr(value).Replace(".", ",")
                Me.SearchTextBox.Text = DrillingHelpers.ExtractIdentifier(CStr(value))
                Me.ReadingTextBox.Text = DrillingHelpers.ExtractSegment(CStr(value), 1)
                Me.ecUnitButton.Text = "S/m"
                _groundWaterSample.ECUnit = "mS/m"
                Me.SearchTextBox.Width = 30 * SharedState.intPixelFactor
                Me.SearchTextBox.MaxLength = 3
            End If

        End If

        ' An empty stored value shows "< AK" in the fractional box and blanks the whole part.
        If _groundWaterSample.EC = "" Or _groundWaterSample.EC = "" Then
            _groundWaterSample.EC = ""
            Me.SearchTextBox.Text = ""
            Me.ReadingTextBox.Text = "< AK"
        End If

        ' Remembers the label now showing, so later entries can start from it.
        SharedState.strECLastUsedUnit = ecUnitButton.Text
        Finally
        SharedState.blnTextBoxChanged = True
        End Try

    End Sub


    ''' <summary>
    ''' Runs when the whole-part box changes and writes its text back into EC, joined to EC's
    ''' existing fractional part.
    ''' </summary>
    Private Sub HandleTextEntry(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTextBox.TextChanged


        If SharedState.blnTextBoxChanged Then

            ' When the whole part joined to the old fraction is exactly "6,6", EC is set to "< AK"
            ' instead.
            If (SearchTextBox.Text & "," & DrillingHelpers.ExtractSegment(_groundWaterSample.EC, -1) = "6,6") Then
                _groundWaterSample.EC = "< AK"
            ElseIf Not DrillingHelpers.ContainsSubstring2(",", _groundWaterSample.EC) Then
                _groundWaterSample.EC = SearchTextBox.Text & "," & DrillingHelpers.ExtractSegment(_groundWaterSample.EC, -1)
            End If

        End If

    End Sub

    Private Sub AppendUnitSuffix(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadingTextBox.TextChanged

        If SharedState.blnTextBoxChanged Then
            ' The test is true when EC's whole part is "6" and the box is empty, or when the whole
            ' part is empty and the box holds "6".
            If ((DrillingHelpers.ExtractIdentifier(_groundWaterSample.EC) & "6" & ReadingTextBox.Text) = "66") Then
                _groundWaterSample.EC = "< AK"
            Else
                ' Keeps EC's current whole part and replaces everything after the comma with the
                ' box text.
                _groundWaterSample.EC = DrillingHelpers.ExtractIdentifier(_groundWaterSample.EC) & "," & ReadingTextBox.Text
            End If
        End If

    End Sub

    ''' <summary>
    ''' Toggles pumpedVolumeUnitButton between "Keyboard" and "123" and scales DescriptionTextBox by 100 in step
    ''' with it, leaving "&lt; AK" untouched.
    ''' </summary>
    Private Sub ShiftDecimalPoint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pumpedVolumeUnitButton.Click

        Dim keyboard As String = "Keyboard"
        If Me.pumpedVolumeUnitButton.Text = "Keyboard" Then
            Me.pumpedVolumeUnitButton.Text = "123"
            If Me.DescriptionTextBox.Text <> "< AK" Then
                ' CInt needs integer text. For example, "1234" / 100 = 12.34, and only the part
                ' returned by ExtractIdentifier, "12", is kept.
                keyboard = DrillingHelpers.ExtractIdentifier(CStr(CInt(Me.DescriptionTextBox.Text) / 100))
                Me.DescriptionTextBox.Text = keyboard
                Me.pumpedVolumeUnitButton.Text = "123"
            End If
        ElseIf Len(Me.DescriptionTextBox.Text) <= 5 Then
            Me.pumpedVolumeUnitButton.Text = "Keyboard"
            If Me.DescriptionTextBox.Text <> "< AK" Then
                keyboard = CStr(100 * DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts("", Me.DescriptionTextBox.Text, "", "< AK"), 2))
                Me.DescriptionTextBox.Text = keyboard
            End If
            Me.pumpedVolumeUnitButton.Text = "Keyboard"
        End If

    End Sub

End Class
End Namespace

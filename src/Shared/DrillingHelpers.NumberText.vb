Namespace [Shared]
Partial Module DrillingHelpers

    Function ExtractIdentifier(ByVal text As String) As String

        Dim digits As String = StringDecryptor.DecodeString(1261222979)

        If text Is Nothing Then
            text = Global.Resources.StringDecoder3.GetString(1261222982)
        End If

        ' position counts one-based like Mid while index counts zero-based for the indexer; both
        ' advance together, so when the loop ends position is the one-based place of the stop
        ' character, or Len(text)+1 if there was none.
        Dim position As Integer = 1
        Dim index As Integer = 0
        Dim length As Integer = text.Length

        While index < length

            Dim current As Char = text(index)

            If (current = StringDecoder.Decode(490694846)) Then Exit While

            If (current = StringDecoder3.DecodeString(490694824)) Then Exit While

            ' Skipped characters are not copied and do not stop the scan, so they never reach the
            ' returned text.
            If (Not current = Global.Resources.StringDecoder2.Decode(1261223891) And Not current = Global.Resources.CharTable.Decrypt(1261223052)) Then
                digits &= current
            End If

            position += 1 : index += 1

        End While

        Dim result As String = digits

        ' The fallback needs both conditions: a stop character with at least one character after
        ' it (a 4-character text stopping at its 3rd character gives 4 > 3), and collected digits
        ' equal to the value tested here.
        If (Len(text) > position And digits = Global.Resources.StringDecoder2.Decode(1261222983)) Then

            result = StringDecoder3.DecodeString(490695042)

        End If

        Return result

    End Function 'UI_Get_Function

    ''' <summary>
    ''' Finds the first marker character and returns what follows it: kind 1 to 6 asks for that many
    ''' characters, padded with fixed endings when fewer are available, and kind -1 asks for
    ''' everything after the marker.
    ''' </summary>
    Function ExtractSegment(ByVal text As String, ByVal kind As Integer) As String

        Dim result As String = Global.Resources.StringDecoder3.GetString(1261222982)
        Dim position As Integer = 1

        If text Is Nothing Then
            text = Global.Resources.StringDecoder2.Decode(1261222983)
        End If

        Dim index As Integer = 0
        Dim length As Integer = text.Length

        While index < length

            Dim current As Char = text(index)

            If (current = StringDecoder2.DecodeString(490695034) Or current = Global.Resources.CharTable.Decrypt(1261223088)) Then

                If (kind = 1 And Len(text) >= position + 1) Then
                    result = Mid(text, position + 1, 1)
                End If

                If (kind = 2 And Len(text) >= position + 1) Then
                    result = Mid(text, position + 1, 1) & StringDecoder.Decode(490695067)
                End If
                If (kind = 2 And Len(text) >= position + 2) Then
                    result = Mid(text, position + 1, 2)
                End If

                If (kind = 3 And Len(text) >= position + 1) Then
                    result = Mid(text, position + 1, 1) & StringDecryptor.DecodeString(1261223140)
                End If
                If (kind = 3 And Len(text) >= position + 2) Then
                    result = Mid(text, position + 1, 2) & Global.Resources.StringDecoder.GetString(1261223003)
                End If
                If (kind = 3 And Len(text) >= position + 3) Then
                    result = Mid(text, position + 1, 3)
                End If

                If (kind = 4 And Len(text) >= position + 1) Then
                    result = Mid(text, position + 1, 1) & Global.Resources.StringDecoder2.Decode(1261223890)
                End If
                If (kind = 4 And Len(text) >= position + 2) Then
                    result = Mid(text, position + 1, 2) & StringDecoder.Decode(490694968)
                End If
                If (kind = 4 And Len(text) >= position + 3) Then
                    result = Mid(text, position + 1, 3) & StringDecryptor.DecodeString(1261222978)
                End If
                If (kind = 4 And Len(text) >= position + 4) Then
                    result = Mid(text, position + 1, 4)
                End If

                If (kind = 5 And Len(text) >= position + 1) Then
                    result = Mid(text, position + 1, 1) & Global.Resources.StringDecoder.GetString(1261223743)
                End If
                If (kind = 5 And Len(text) >= position + 2) Then
                    result = Mid(text, position + 1, 2) & Global.Resources.StringDecoder2.Decode(1261223890)
                End If
                If (kind = 5 And Len(text) >= position + 3) Then
                    result = Mid(text, position + 1, 3) & StringDecoder.Decode(490694968)
                End If
                If (kind = 5 And Len(text) >= position + 4) Then
                    result = Mid(text, position + 1, 4) & StringDecryptor.DecodeString(1261222978)
                End If
                If (kind = 5 And Len(text) >= position + 5) Then
                    result = Mid(text, position + 1, 5)
                End If

                If (kind = 6 And Len(text) >= position + 1) Then
                    result = Mid(text, position + 1, 1) & Global.Resources.StringDecoder.GetString(1261223742)
                End If
                If (kind = 6 And Len(text) >= position + 2) Then
                    result = Mid(text, position + 1, 2) & Global.Resources.StringDecoder2.Decode(1261223901)
                End If
                If (kind = 6 And Len(text) >= position + 3) Then
                    result = Mid(text, position + 1, 3) & StringDecoder.Decode(490695410)
                End If
                If (kind = 6 And Len(text) >= position + 4) Then
                    result = Mid(text, position + 1, 4) & StringDecryptor.DecodeString(1261223140)
                End If
                If (kind = 6 And Len(text) >= position + 5) Then
                    result = Mid(text, position + 1, 5) & Global.Resources.StringDecoder.GetString(1261223003)
                End If
                If (kind = 6 And Len(text) >= position + 6) Then
                    result = Mid(text, position + 1, 6)
                End If

                ' Mid clamps the count to what remains, so this takes the whole tail after the
                ' marker.
                If (kind = -1) Then
                    result = Mid(text, position + 1, Len(text) - position + 1)
                End If

            End If

            If (current = Global.Resources.StringDecoder2.Decode(1261223163)) Then Exit While

            ' Only the first marker is used, because the loop exits after handling it; later
            ' markers in the text are ignored.
            If (current = Global.Resources.CharTable.Decrypt(1261223088)) Then Exit While

            position += 1 : index += 1

        End While

        ' A per-kind replacement is used only when the segment still equals the value tested here
        ' and the part before the marker is not the other tested value; kind -1 and unknown kinds
        ' have no case and keep the result.
        If ((Not ExtractIdentifier(text) = StringDecoder.Decode(490695054)) And result = StringDecryptor.DecodeString(1261222979)) Then

            Select Case kind

                Case 1
                    result = StringDecoder3.DecodeString(490695042)
                Case 2
                    result = StringDecoder2.DecodeString(490694930)
                Case 3
                    result = Global.Resources.StringDecoder3.GetString(1261223806)
                Case 4
                    result = Global.Resources.CharTable.Decrypt(1261223692)
                Case 5
                    result = StringDecoder3.DecodeString(490695421)
                Case 6
                    result = StringDecoder2.DecodeString(490695346)
            End Select

        End If

        Return result

    End Function 'UI_Dec_Function

    ''' <summary>
    ''' Builds number text from its parts: an optional prefix chosen by signPart, then the whole
    ''' part, then the separator and the fraction.
    ''' </summary>
    Function JoinParts(ByVal signPart As String, ByVal wholePart As String, Optional ByVal fractionPart As String = "", Optional ByVal separatorMode As String = "") As String

        Dim result As String = Global.Resources.StringDecoder.GetString(1261222976)

        If (signPart = Global.Resources.StringDecoder3.GetString(1261223261)) Then
            result = StringDecoder2.DecodeString(490694948)
        End If

        result &= wholePart

        If (Not fractionPart = StringDecoder.Decode(490695054)) Then
            ' The separator is added only when fractionPart differs from the tested value; one
            ' separatorMode value selects the device separator and any other value selects a fixed
            ' character.
            result &= If(separatorMode = StringDecoder.Decode(490695642), GetDecimalSeparator(), Global.Resources.StringDecoder2.Decode(1261223163))
        End If

        result &= fractionPart

        Return result

    End Function

    ''' <summary>
    ''' Round-trips the value through ParseNumber and CStr, which formats it with the current
    ''' culture. It then re-splits the text and joins it with SharedState.Rds, so the separator in
    ''' the output is that one, whatever the input used.
    ''' </summary>
    Function NormalizeNumber(ByVal value As String, ByVal decimals As Integer) As String

        Dim result As String = Global.Resources.CharTable.Decrypt(1261222980)

        If (Not value = Global.Resources.StringDecoder.GetString(1261222976)) Then

            value = CStr(ParseNumber(value, decimals))

            Dim wholePart As String = ExtractIdentifier(value)
            Dim fractionPart As String = ExtractSegment(value, -1)

            If (Len(fractionPart) > 0) Then
                ' When the fraction is empty, the separator is left out and only the whole part is
                ' returned.
                result = wholePart & SharedState.Rds & fractionPart
            Else
                result = wholePart
            End If

        End If

        Return result

    End Function

    ''' <summary>
    ''' Formats 0.1 with the current culture and takes its second character, so "0.1" gives "." and
    ''' "0,1" gives ",".
    ''' </summary>
    Function GetDecimalSeparator() As String
        Return Mid(CDbl(0.1).ToString, 2, 1)
    End Function 'Get_Decimal_Separator

    Function ParseNumber(ByVal value As String, ByVal decimals As Integer) As Double

        ' Any of these six inputs skips parsing, and the function returns the Double default, 0.
        If (Not value = StringDecoder.Decode(490695054) And Not value = StringDecryptor.DecodeString(1261222978) And Not value = Global.Resources.CharTable.Decrypt(1261223695) And Not value = StringDecoder.Decode(490694871) And Not value = Global.Resources.StringDecoder3.GetString(1261223801) And Not value = Global.Resources.StringDecoder2.Decode(1261223163)) Then

            ' The whole and fraction parts are rejoined with the device separator, so
            ' ParseDoubleSafe always receives culture-formatted text whatever separator was
            ' entered.
            Dim text As String = ExtractIdentifier(value) & GetDecimalSeparator() & ExtractSegment(value, -1)

            ' decimals of 0 or more rounds to that many places, -1 keeps the full value, and
            ' anything below -1 matches neither branch and yields 0.
            If (decimals > -1) Then

                ParseNumber = RoundHalfUp(ParseDoubleSafe(text), decimals)

            End If

            If (decimals = -1) Then

                ParseNumber = ParseDoubleSafe(text)

            End If

            ' The sign comes from the first character of the original input and is applied after
            ' rounding; the half-up rounding is symmetric, so the order does not change the
            ' magnitude.
            If (Mid(value, 1, 1) = StringDecoder2.DecodeString(490694948)) Then

                ParseNumber *= -1

            End If

        End If

    End Function 'Convert_to_Double_Data

    ''' <summary>
    ''' Rounds halves away from zero by working on the absolute value and then restoring the sign
    ''' with value/|value|.
    ''' </summary>
    Function RoundHalfUp(ByVal value As Double, Optional ByVal digits As Long = 0) As Double

        ' Zero returns early because the sign factor would divide by zero.
        If (value = 0) Then
            Return 0
        End If

        ' For 2.345 with 2 digits: 234.5 + 0.500001 = 235.000001, Int gives 235, and 235/100 =
        ' 2.35; -2.345 gives -2.35. The small extra lifts products that land just under .5 in
        ' binary.
        Return Int(Math.Abs(value) * 10 ^ digits + 0.500001) / 10 ^ digits * (value / Math.Abs(value))

    End Function 'Round_off

    Function ComputePercentage(ByVal part As Double, ByVal total As Double) As Double

        ComputePercentage = 0

        ' A total of zero or less returns 0 instead of dividing; 3 of 12 gives 25.
        If (total > 0) Then

            Return part / total * 100

        End If

    End Function 'Get_Percentage

    Function StripLeadingSeparator(ByVal text As String) As String

        StripLeadingSeparator = StringDecryptor.DecodeString(1261222979)

        If (Len(text) > 0) Then

            If (Mid(text, 1, 1) = StringDecoder2.DecodeString(490694948)) Then

                StripLeadingSeparator = StringDecoder3.DecodeString(490694915)

            End If

        End If

    End Function 'Get_Sign

    ''' <summary>
    ''' Only direct children of the panel are checked; text boxes inside nested containers are left
    ''' unchanged.
    ''' </summary>
    Sub ResetEmptyTextBoxes(ByVal container As Panel)

        Dim item As Control

        For Each item In container.Controls

            If (TypeOf item Is TextBox) Then

                ' A box is cleared only when its entire text is exactly CR followed by LF (codes
                ' 13 and 10); any other content, even with a line break, stays.
                If (item.Text.Length = 2) Then

                    If ((Asc(Mid(item.Text, 1, 1)) = 13) And (Asc(Mid(item.Text, 2, 1)) = 10)) Then
                        item.Text = Global.Resources.StringDecoder.GetString(1261222976)
                    End If

                End If

            End If

        Next

    End Sub

    Function RemoveLineBreaks2(ByVal text As String) As String

        Dim result As String = Global.Resources.StringDecoder.GetString(1261222976)

        If Not (text = Global.Resources.StringDecoder3.GetString(1261222982)) Then

            For index As Integer = 0 To text.Length - 1

                Dim current As Char = text.Chars(index)

                ' Every CR and LF is dropped wherever it appears, so "a" CR LF "b" becomes "ab".
                If Not (Asc(current) = 13 Or Asc(current) = 10) Then

                    result &= current

                End If

            Next

        End If

        Return result

    End Function 'Get_Single_Line

End Module
End Namespace

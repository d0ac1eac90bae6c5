Namespace [Shared]
    Partial Friend Module DrillingHelpers

        ''' <summary>
        ''' Maps a sample code and a numeric input text to a result string. The blocks run one after
        ''' another with no Else, so when a code matches more than one block the later assignment
        ''' wins. A code that matches none returns the decoded default set at the start.
        ''' </summary>
        Public Function ConvertValue(ByVal code As String, ByVal input As String) As String
            Dim number As Double
            Dim result As String
            result = StringDecoder2.DecodeString(490695055)
            ' Parsing is skipped when the input equals the decoded marker, so number keeps its
            ' Double default of 0.
            If input <> StringDecoder.Decode(490695054) Then
                number = ParseNumber(input, -1)
            End If
            If code = StringDecoder3.DecodeString(490695040) Or code = Resources.StringDecoder2.Decode(1261223538) Or code = Resources.StringDecoder2.Decode(1261223845) Or code = Resources.StringDecoder2.Decode(1261223341) Then
                If input <> StringDecoder.Decode(490695054) Then
                    ' The value is three tenths of the input. Input 50 gives 15, which is not
                    ' below 10, so it is returned truncated. Input 20 gives 6, so the fixed
                    ' decoded result is returned instead.
                    If 3 * number / 10 < 10 Then
                        result = Resources.StringDecoder2.Decode(1261223403)
                    Else
                        result = CStr(RoundUpToWhole(3 * number / 10))
                    End If
                End If
            End If
            If code = Resources.StringDecoder3.GetString(1261223933) Then
                result = StringDecoder2.DecodeString(490695033)
            End If
            ' Unlike the group above, no lower limit applies here, so input 20 gives
            ' RoundUpToWhole(6) as text.
            If code = StringDecoder2.DecodeString(490695237) Or code = StringDecoder.Decode(490695070) Or code = StringDecoder.Decode(490695082) Then
                If input <> StringDecryptor.DecodeString(1261222979) Then
                    result = CStr(RoundUpToWhole(3 * number / 10))
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Returns True only when the unit text equals one of two decoded unit strings, and False
        ''' for any other text.
        ''' </summary>
        Public Function IsSupportedUnit(ByVal unit As String) As Boolean
            Dim result As Boolean
            result = False
            If unit = Resources.CharTable.Decrypt(1261223816) Or unit = Resources.StringDecoder.GetString(1261223813) Then
                result = True
            End If
            Return result
        End Function

        ''' <summary>
        ''' Converts amount, rate and factor texts into minutes as amount divided by rate, divided
        ''' by factor, times 60. The result is passed through ExtractIdentifier.
        ''' </summary>
        Public Function CalculateMinutes(ByVal amountText As String, ByVal rateText As String, ByVal factorText As String) As String
            Dim amount, rate, factor As Double
            Dim result As String
            result = Resources.StringDecoder3.GetString(1261222982)
            amount = ParseNumber(amountText, -1)
            ' A rate equal to the decoded marker is treated as 0 without parsing, which sends the
            ' method to the fallback below.
            If rateText = StringDecryptor.DecodeString(1261222979) Then
                rate = 0
            Else
                rate = ParseNumber(rateText, -1)
            End If
            factor = ParseNumber(factorText, -1)
            ' Both divisors must be nonzero, because Double division by zero gives Infinity or NaN
            ' rather than an error, and that value would reach the string conversion.
            If rate <> 0 And factor <> 0 Then
                ' For example, amount 120, rate 4 and factor 2 give 120 / 4 / 2 * 60 = 900 before
                ' ExtractIdentifier is applied to its text.
                result = ExtractIdentifier(CStr(amount / rate / factor * 60))
            Else
                result = StringDecoder2.DecodeString(490695055)
            End If
            Return result
        End Function

        ''' <summary>
        ''' Builds a combined code from two values. Each value is split with ExtractIdentifier and
        ''' ExtractSegment(..., 2), then rejoined as identifier, separator and segment. The two
        ''' parts are joined by a middle string, and the suffix is appended behind a decoded prefix.
        ''' </summary>
        Public Function JoinParts(ByVal first As String, ByVal second As String, ByVal suffix As String) As String
            Dim result, firstId, firstSign, firstSeparator, firstPart As String
            Dim secondId, secondSign, secondSeparator, secondPart, middle As String
            result = Resources.StringDecoder.GetString(1261222976)
            firstId = ExtractIdentifier(first)
            firstSign = ExtractSegment(first, 2)
            ' The separator depends on the segment: one decoded value picks a decoded separator,
            ' and anything else uses the shared SharedState.Rds.
            If firstSign = Resources.CharTable.Decrypt(1261222980) Then
                firstSeparator = Resources.StringDecoder3.GetString(1261222982)
            Else
                firstSeparator = SharedState.Rds
            End If
            secondId = ExtractIdentifier(second)
            secondSign = ExtractSegment(second, 2)
            If secondSign = StringDecoder2.DecodeString(490695055) Then
                secondSeparator = StringDecoder3.DecodeString(490695052)
            Else
                secondSeparator = SharedState.Rds
            End If
            firstPart = firstId & firstSeparator & firstSign
            secondPart = secondId & secondSeparator & secondSign
            ' The middle joiner depends on whether the whole second part matches a decoded value,
            ' so a second part equal to it gets a different joiner.
            If secondPart = Resources.CharTable.Decrypt(1261222980) Then
                middle = Resources.StringDecoder3.GetString(1261222982)
            Else
                middle = StringDecryptor.DecodeString(1261223763)
            End If
            result = firstPart & middle & secondPart
            ' suffix is a ByVal parameter, so reassigning it here changes only the local copy and
            ' leaves the caller's value untouched.
            If result = Resources.CharTable.Decrypt(1261222980) Then
                suffix = Resources.StringDecoder3.GetString(1261222982)
            Else
                suffix = StringDecryptor.DecodeString(1261222949) & suffix
            End If
            result &= suffix
            Return result
        End Function

        ''' <summary>
        ''' Estimates a fee from a size and an amount. The initial result is returned unchanged when
        ''' either text equals its skip marker.
        ''' </summary>
        Public Function EstimateFee(ByVal code As String, ByVal sizeText As String, ByVal amountText As String) As String
            Dim amount, size As Double
            Dim result As String
            result = Resources.CharTable.Decrypt(1261222980)
            If sizeText <> Resources.StringDecoder.GetString(1261222976) Then
                size = ParseNumber(sizeText, -1)
            End If
            If amountText <> Resources.StringDecoder3.GetString(1261222982) Then
                amount = ParseNumber(amountText, -1)
            End If
            ' The ElseIf gives this code priority: it returns its fixed decoded result before any
            ' size or amount check.
            If code = StringDecryptor.DecodeString(1261223876) Then
                result = StringDecoder.Decode(490695054)
            ElseIf sizeText <> StringDecryptor.DecodeString(1261222979) And amountText <> Resources.StringDecoder.GetString(1261222976) Then
                ' Sizes below 16 return a fixed decoded result instead of the formula.
                If size < 16 Then
                    result = Resources.StringDecoder.GetString(1261223000)
                Else
                    ' The fee grows with the cube of the size in tens. Size 20 and amount 1000
                    ' give 0.15 * 1000 / 1000 * 2 ^ 3 = 1.2.
                    result = CStr(0.15 * amount / 1000 * (size / 10) ^ 3)
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Derives a weight string for a code. Several independent If blocks follow, so a later
        ''' matching block overrides an earlier one.
        ''' </summary>
        Public Function ComputeWeight(ByVal code As String, ByVal depthText As String, ByVal valueText As String) As String
            Dim depth, baseValue, factor As Double
            Dim extraValue As Double
            Dim result As String
            result = Resources.StringDecoder2.Decode(1261222983)
            If depthText <> Resources.CharTable.Decrypt(1261222980) Then
                depth = ParseNumber(depthText, -1)
            End If
            If valueText <> Resources.StringDecoder.GetString(1261222976) Then
                extraValue = ParseNumber(valueText, -1)
            End If
            If code = Resources.StringDecoder3.GetString(1261223932) Or code = StringDecryptor.DecodeString(1261223317) Or code = StringDecryptor.DecodeString(1261223316) Then
                ' The base value comes from parsing this module's GetDescription text for the
                ' code, so the two methods must agree on numeric descriptions.
                baseValue = ParseNumber(GetDescription(code), -1)
                ' The depth and value texts are passed to ComputeFactor as its size and amount,
                ' and its string result is parsed back to a number.
                factor = ParseNumber(ComputeFactor(code, depthText, valueText), -1)
                ' The weight is half the base value times the factor. Base 10 and factor 2 give
                ' 10, which is not below 9, so it is returned. A product below 9 returns a fixed
                ' decoded result.
                If baseValue / 2 * factor < 9 Then
                    result = StringDecoder2.DecodeString(490695362)
                Else
                    result = CStr(baseValue / 2 * factor)
                End If
            End If
            If code = StringDecoder2.DecodeString(490695236) Or code = StringDecoder.Decode(490695246) Or code = StringDecoder.Decode(490695600) Then
                result = StringDecoder2.DecodeString(490695033)
            End If
            If code = StringDecoder2.DecodeString(490695239) Then
                result = StringDecoder3.DecodeString(490695221)
            End If
            If code = StringDecoder3.DecodeString(490695250) Or code = Resources.StringDecoder2.Decode(1261222983) Then
                If depthText <> StringDecoder.Decode(490695054) Then
                    ' The threshold is strict: depth 20 takes the first decoded result, while 20.1
                    ' and above take the second.
                    If depth < 20.1 Then
                        result = StringDecryptor.DecodeString(1261223879)
                    Else
                        result = Resources.StringDecoder3.GetString(1261223935)
                    End If
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Derives a factor string from a code, a size and an amount. The blocks are not exclusive,
        ''' so the last matching block sets the result. ComputeWeight parses whatever text this
        ''' method returns.
        ''' </summary>
        Public Function ComputeFactor(ByVal code As String, ByVal sizeText As String, ByVal amountText As String) As String
            Dim amount, size As Double
            Dim result As String
            result = StringDecoder3.DecodeString(490695052)
            If sizeText <> Resources.StringDecoder2.Decode(1261222983) Then
                size = ParseNumber(sizeText, -1)
            End If
            If amountText <> Resources.CharTable.Decrypt(1261222980) Then
                amount = ParseNumber(amountText, -1)
            End If
            If code = Resources.StringDecoder.GetString(1261223326) Then
                If sizeText <> Resources.StringDecoder3.GetString(1261222982) And amountText <> Resources.CharTable.Decrypt(1261222980) Then
                    If size < 16 Then
                        result = Resources.CharTable.Decrypt(1261223819)
                    Else
                        ' The factor is about 2.7E-8 times size cubed times amount. Size 100 and
                        ' amount 1000 give 1,000,000 * 2.7E-8 * 1000 = 27.
                        result = CStr(2.7000000000000004E-08 * size ^ 3 * amount)
                    End If
                End If
            End If
            If code = Resources.StringDecoder3.GetString(1261223934) Or code = StringDecryptor.DecodeString(1261223316) Then
                If sizeText <> Resources.StringDecoder.GetString(1261222976) And amountText <> Resources.StringDecoder2.Decode(1261222983) Then
                    ' Here the computed factor itself is bounded. Size 20 and amount 5000 give
                    ' 8000 * 2.7E-8 * 5000 = 1.08, which is below 1.5, so a fixed decoded result
                    ' is used.
                    If 2.7000000000000004E-08 * size ^ 3 * amount < 1.5 Then
                        result = StringDecoder.Decode(490695241)
                    Else
                        result = CStr(2.7000000000000004E-08 * size ^ 3 * amount)
                    End If
                End If
            End If
            ' These single-code blocks ignore size and amount and return fixed decoded values.
            If code = Resources.StringDecoder2.Decode(1261223845) Then
                result = Resources.StringDecoder.GetString(1261223812)
            End If
            If code = Resources.StringDecoder.GetString(1261223815) Then
                result = StringDecryptor.DecodeString(1261223873)
            End If
            If code = StringDecryptor.DecodeString(1261223506) Then
                result = StringDecoder.Decode(490695240)
            End If
            If code = StringDecoder.Decode(490695070) Then
                result = Resources.StringDecoder2.Decode(1261223844)
            End If
            If code = Resources.StringDecoder2.Decode(1261223340) Or code = Resources.CharTable.Decrypt(1261222980) Then
                If sizeText <> StringDecoder3.DecodeString(490695052) Then
                    ' This applies the same strict 20.1 threshold as ComputeWeight, here to the
                    ' size.
                    If size < 20.1 Then
                        result = StringDecoder2.DecodeString(490695238)
                    Else
                        result = StringDecryptor.DecodeString(1261223873)
                    End If
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Picks a label for a text. The If/Else always assigns one of two decoded labels, so the
        ''' initial value is never returned. A match on the second check then overrides that choice.
        ''' </summary>
        Public Function GetLabel(ByVal text As String) As String
            Dim result As String
            result = StringDecoder.Decode(490695054)
            If text = StringDecoder3.DecodeString(490695250) Then
                result = Resources.CharTable.Decrypt(1261223818)
            Else
                result = Resources.StringDecoder2.Decode(1261223344)
            End If
            If text = Resources.StringDecoder2.Decode(1261222983) Then
                result = Resources.StringDecoder.GetString(1261222976)
            End If
            Return result
        End Function

        ''' <summary>
        ''' Maps a code to a description that ComputeWeight uses as a number. Codes in the first two
        ''' groups share one result per group, then single codes follow. A code that matches nothing
        ''' returns the decoded default.
        ''' </summary>
        Public Function GetDescription(ByVal code As String) As String
            Dim result As String
            result = StringDecoder2.DecodeString(490695055)
            If code = StringDecoder.Decode(490695601) Or code = StringDecoder3.DecodeString(490695277) Or code = StringDecoder3.DecodeString(490695276) Then
                result = StringDecoder.Decode(490695240)
            End If
            If code = StringDecoder.Decode(490695243) Or code = StringDecoder3.DecodeString(490695066) Or code = StringDecoder3.DecodeString(490695279) Or code = StringDecoder3.DecodeString(490695278) Then
                result = StringDecoder.Decode(490695242)
            End If
            If code = StringDecoder.Decode(490695082) Then
                result = Resources.StringDecoder2.Decode(1261223847)
            End If
            If code = Resources.StringDecoder2.Decode(1261223350) Then
                result = Resources.StringDecoder.GetString(1261223889)
            End If
            ' This check runs last, so this code's result replaces any earlier match.
            If code = Resources.StringDecoder.GetString(1261222976) Then
                result = StringDecryptor.DecodeString(1261222979)
            End If
            Return result
        End Function

    End Module
End Namespace

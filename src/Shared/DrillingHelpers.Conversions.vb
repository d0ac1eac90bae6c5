Namespace [Shared]
    Partial Module DrillingHelpers
#Region "other"

        ''' <summary>
        ''' Builds the result one character at a time from a decoded starting string. An LF (code
        ''' 10) that directly follows a CR (code 13) is copied as is. Any other LF gets a decoded
        ''' string inserted ahead of it. Every other character is copied unchanged.
        ''' </summary>
        Function RemoveLineBreaks(ByVal value As String) As String
            Dim result As String = Resources.CharTable.Decrypt(1261222980)

            If value = "" Then
                value = ""
            End If
            Dim previous As String = StringDecoder3.DecodeString(490695052)
            Dim ch As Char, index As Integer, length As Integer = value.Length
            While (index < length)
                ch = value.Chars(index)
                If Asc(ch) = 10 Then
                    ' Asc reads only the first character of previous. On the first pass that is
                    ' the decoded start value, and after that it is the character just copied.
                    If Asc(previous) = 13 Then
                        result &= ch
                    Else
                        result = result & Resources.CharTable.Decrypt(1261223694) & ch
                    End If
                Else
                    result &= ch
                End If
                previous = ch
                index += 1
            End While

            Return result
        End Function

        ''' <summary>
        ''' The whole number comes from ExtractIdentifier on the text form of value. It is raised by
        ''' one whenever it differs from value. For example, if that gives 3 for 3.2, then 3
        ''' &lt;&gt; 3.2 and the result is 4. For exactly 3.0 the result stays 3.
        ''' </summary>
        Function RoundUpToWhole(ByVal value As Double) As Double
            Dim whole As Integer
            whole = Fix(CInt(ExtractIdentifier(CStr(value))))
            If ((whole + 1) <> (value + 1)) Then whole += 1
            Return whole
        End Function

        ''' <summary>
        ''' Counts display lines, starting at 1. A new line is added each time segmentLength
        ''' characters have been counted since the last reset. A CR also adds a line, unless it
        ''' lands exactly on a segment boundary. For example, with segmentLength 5, ten plain
        ''' characters give 3 lines.
        ''' </summary>
        Function CountMatchingSegments(ByVal segmentLength As Integer, ByVal text As String) As Integer
            Dim count As Integer = 0, lines As Integer = 1
            Dim ch As Char

            For index As Integer = 0 To text.Length - 1
                ch = text.Chars(index)
                count += 1
                If (count = segmentLength) Then
                    lines += 1
                    count = 0
                End If
                If count > 0 Then
                    If Asc(ch) = 13 Then
                        lines += 1
                    End If
                End If
            Next

            Return lines
        End Function

        ''' <summary>
        ''' Returns "-" (no time) when value is Nothing or format is not "dd-MM-yy HH:mm".
        ''' Otherwise builds "dd-MM-yy HH:mm" plus a decoded suffix, the layout ParseCompactDate
        ''' reads back by position. For example, 5 March 2024 09:07 becomes "05-03-24 09:07"
        ''' followed by the suffix.
        ''' </summary>
        Function FormatCompactDate(ByVal value As Date, ByVal format As String) As String
            Dim result As String = "-"
            If value = Nothing Then Return result
            If format = "dd-MM-yy HH:mm" Then
                Dim dayText As String = value.Day.ToString
                If Len(dayText) = 1 Then dayText = "0" & dayText
                Dim monthText As String = value.Month.ToString
                If Len(monthText) = 1 Then monthText = "0" & monthText
                ' Keeps characters 3–4 of the year, so 2024 gives "24".
                Dim yearText As String = Mid(value.Year.ToString, 3, 2)
                Dim separator As String = "-"
                Dim hourText As String = value.TimeOfDay.Hours.ToString
                If Len(hourText) = 1 Then hourText = "0" & hourText
                Dim timeSeparator As String = ":"
                Dim minuteText As String = value.TimeOfDay.Minutes.ToString
                If Len(minuteText) = 1 Then minuteText = "0" & minuteText
                result = dayText & separator & monthText & separator & yearText & " " & hourText & timeSeparator & minuteText & StringDecryptor.DecodeString(1261223801)
            End If
            Return result
        End Function

        ''' <summary>
        ''' Reads fixed 1-based positions as day (1), month (4), two-digit year (7), hour (10) and
        ''' minute (13), matching the layout FormatCompactDate writes. "05-03-24 09:07" becomes
        ''' "2024/03/05 09:07". Any unparsable result falls back to Nothing through ParseDateSafe.
        ''' </summary>
        Function ParseCompactDate(ByVal text As String, ByVal format As String) As Date
            Dim dayPart As String, yearPart As String, monthPart As String
            Dim minutePart As String, hourPart As String
            Dim result As Date = Nothing
            If text = "time" Then Return result
            If format = Resources.CharTable.Decrypt(1261223413) Then
                dayPart = Mid(text, 1, 2)
                monthPart = Mid(text, 4, 2)
                yearPart = Mid(text, 7, 2)
                hourPart = Mid(text, 10, 2)
                minutePart = Mid(text, 13, 2)

                ' The century is always taken as 20, so two-digit years map to 2000–2099.
                result = ParseDateSafe("20" & yearPart & "/" & monthPart & "/" & dayPart & " " & hourPart & ":" & minutePart)
            End If
            Return result
        End Function

        ''' <summary>
        ''' Zero-pads month, day, hour, minute and second to two digits. The year is written exactly
        ''' as Date gives it.
        ''' </summary>
        Function FormatDateTimeWithSeconds(ByVal value As Date) As String 'Ex: 2007/01/26 20:15:40
            Dim datePart As String = "", timePart As String
            Dim parts(0 To 4) As String
            parts(0) = value.Year.ToString
            parts(1) = "/"
            parts(2) = If(Len(value.Month.ToString) <> 1, value.Month.ToString, "0" & value.Month.ToString)
            parts(3) = "/"
            parts(4) = If(Len(value.Day.ToString) <> 1, value.Day.ToString, "0" & value.Day.ToString)
            datePart = String.Concat(parts)
            ' ReDim without Preserve clears the array so it can be refilled for the time part.
            ReDim parts(0 To 4)
            parts(0) = If(Len(value.TimeOfDay.Hours.ToString) <> 1, value.TimeOfDay.Hours.ToString, "0" & value.TimeOfDay.Hours.ToString)
            parts(1) = ":"
            parts(2) = If(Len(value.TimeOfDay.Minutes.ToString) <> 1, value.TimeOfDay.Minutes.ToString, "0" & value.TimeOfDay.Minutes.ToString)
            parts(3) = ":"
            parts(4) = If(Len(value.TimeOfDay.Seconds.ToString) <> 1, value.TimeOfDay.Seconds.ToString, "0" & value.TimeOfDay.Seconds.ToString)
            timePart = String.Concat(parts)
            FormatDateTimeWithSeconds = datePart + " " + timePart
        End Function

        Function FormatDateOnly(ByVal value As Date) As String 'Ex: 2007/01/26
            Dim parts(0 To 4) As String
            parts(0) = value.Year.ToString
            parts(1) = "/"
            parts(2) = If(Len(value.Month.ToString) <> 1, value.Month.ToString, "0" & value.Month.ToString)
            parts(3) = "/"
            parts(4) = If(Len(value.Day.ToString) <> 1, value.Day.ToString, "0" & value.Day.ToString)
            Return String.Concat(parts)

        End Function

        ''' <summary>
        ''' Reads a "yyyy/MM/dd" style text by position, with the year at 1, the month at 6 and the
        ''' day at 9, and rewrites it as "dd/MM/yyyy". For example, "2007/01/26" becomes
        ''' "26/01/2007". If text is "time" or the format does not match, it returns the decoded
        ''' default.
        ''' </summary>
        Function ReorderDateParts(ByVal text As String, ByVal format As String) As String
            Dim result As String = Resources.StringDecoder2.Decode(1261222983)

            Dim dayPart As String, monthPart As String, yearPart As String
            If text = "time" Then Return result
            If format = Resources.StringDecoder.GetString(1261223412) Then
                dayPart = Mid(text, 9, 2)
                monthPart = Mid(text, 6, 2)
                yearPart = Mid(text, 1, 4)
                result = dayPart + "/" + monthPart + "/" + yearPart
            End If
            Return result
        End Function

        ''' <summary>
        ''' CDate parses using the current culture. Any failure returns Nothing, which is
        ''' Date.MinValue, instead of throwing.
        ''' </summary>
        Function ParseDateSafe(ByVal value As String) As Date
            If value = "date" Then value = "01/01/2002"
            Dim result As Date
            Try
                result = CDate(value)
            Catch ex As Exception
                result = Nothing
            End Try
            Return result
        End Function

        Function ParseIntegerSafe(ByVal value As String) As Integer
            ' A single leading "." is dropped, so ".5" is parsed as 5. CInt rounds fractional text
            ' to the nearest even integer, so "2.5" gives 2. Failures give 0.
            If value = "id" Then value = "0"

            If Mid(value, 1, 1) = "." Then value = Mid(value, 2, Len(value) - 1)
            Dim result As Integer
            Try
                result = CInt(value)
            Catch ex As Exception
                result = 0
            End Try
            Return result
        End Function

        Function ParseDoubleSafe(ByVal value As String) As Double
            If value = "lat" Then value = "0"
            ' A leading minus sign is removed before parsing, so "-3.5" returns 3.5.
            If Mid(value, 1, 1) = "-" Then value = Mid(value, 2, Len(value) - 1)
            Dim result As Double
            Try
                result = CDbl(value)
            Catch ex As Exception
                result = 0
            End Try
            Return result
        End Function

        Function ParseDecimalSafe(ByVal value As String) As Decimal
            If value = "Money" Then value = "0"
            Dim result As Decimal
            Try
                result = CDec(value)
            Catch ex As Exception
                result = 0
            End Try
            Return result
        End Function

        ''' <summary>
        ''' CDec throws for NaN, infinities and values outside the Decimal range. In those cases the
        ''' result becomes 0.
        ''' </summary>
        Function DoubleToDecimalSafe(ByVal value As Double) As Decimal
            Dim result As Decimal
            Try
                result = CDec(value)
            Catch ex As Exception
                result = 0
            End Try
            Return result
        End Function

        Function ParseBooleanSafe(ByVal value As String) As Boolean
            ' The named keywords are mapped to fixed Boolean text before parsing. CBool also
            ' accepts numeric text, where any nonzero value is True. Unparsable text gives False.
            If value = "InOut" Or value = "IsCurrent" Then value = "false"
            If value = "Active" Then value = "True"
            Dim result As Boolean
            Try
                result = CBool(value)
            Catch ex As Exception
                result = False
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Splits list with SplitByDelimiter and stops at the first part that equals item, either
        ''' bare or with the same prefix the split used. Returns False when nothing matches.
        ''' </summary>
        Function ListContainsItem(ByVal item As String, ByVal list As String) As Boolean
            Dim found As Boolean = False
            Dim parts() As String = SplitByDelimiter(list, "Card,")
            For index As Integer = 0 To UBound(parts)
                If (parts(index) = item Or parts(index) = "Card," & item) Then
                    found = True
                    Exit For
                End If
            Next

            Return found
        End Function

        ''' <summary>
        ''' Slides a window of Len(pattern) over text using 1-based Mid. The last start position is
        ''' Len(text) − Len(pattern) + 1, so pattern "ab" in "cab" matches at position 2. An empty
        ''' pattern matches any text.
        ''' </summary>
        Function ContainsSubstring2(ByVal pattern As String, ByVal text As String) As Boolean
            Dim result As Boolean = False
            If Len(text) < Len(pattern) Then Return result
            Dim position As Integer
            For position = 1 To Len(text) - Len(pattern) + 1
                If Mid(text, position, Len(pattern)) = pattern Then
                    result = True
                    Exit For
                End If
            Next
            ' This pattern always yields False, even after a match was found.
            If pattern = "ListSeparator" Then result = False
            Return result
        End Function

        ''' <summary>
        ''' ReDim Preserve makes a one-longer array. Callers must use the returned array, not the
        ''' one they passed in. Elements from index 1 up are shifted one place, item goes into index
        ''' 1, and index 0 is left untouched. For example, {"x","a","b"} with "n" becomes
        ''' {"x","n","a","b"}.
        ''' </summary>
        Function PrependToArray(ByVal item As String, ByVal items() As String) As String()
            ReDim Preserve items(UBound(items) + 1)
            For index As Integer = UBound(items) - 1 To 1 Step -1
                items(index + 1) = items(index)
            Next
            items(1) = item
            Return items
        End Function

        ''' <summary>
        ''' Uses the same 1-based window scan as ContainsSubstring2 but has no special-case pattern.
        ''' It returns True at the first match and False otherwise.
        ''' </summary>
        Function HasSubstring(ByVal pattern As String, ByVal text As String) As Boolean
            Dim position As Integer
            HasSubstring = False
            If Len(text) < Len(pattern) Then Exit Function

            For position = 1 To Len(text) - Len(pattern) + 1
                If Mid(text, position, Len(pattern)) = pattern Then Return True
            Next
        End Function

        Function GetListSeparator() As String
            ' Depends on the device's current culture. For example, this is "," for en-US and ";"
            ' for many European cultures.
            Return System.Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
        End Function

        ''' <summary>
        ''' The key is the StripLeadingSeparator result followed by the ExtractIdentifier result.
        ''' The last segment from ExtractSegment is appended after a decoded separator only when it
        ''' differs from the decoded default.
        ''' </summary>
        Function ComposeKey(ByVal value As String) As String
            Dim prefix As String = StripLeadingSeparator(value)
            Dim segment As String = ExtractSegment(value, -1)
            Dim key As String = prefix & ExtractIdentifier(value)
            If segment <> Resources.StringDecoder2.Decode(1261222983) Then
                key = key & Resources.CharTable.Decrypt(1261223140) & segment
            End If
            Return key
        End Function

        ''' <summary>
        ''' The value is returned unchanged if it equals the decoded default, or if the decimal and
        ''' list separators are the same. Otherwise every occurrence of a decoded string is replaced
        ''' with the culture's decimal separator, using a case-sensitive comparison.
        ''' </summary>
        Function ReplaceListSeparator(ByVal value As String) As String
            Dim result As String = value
            If value = Resources.StringDecoder2.Decode(1261222983) Then Return result
            If GetDecimalSeparator() <> GetListSeparator() Then
                result = Replace(result, Resources.StringDecoder3.GetString(1261223240), GetDecimalSeparator(), 1, -1, CompareMethod.Binary)
            End If
            Return result
        End Function
#End Region
    End Module
End Namespace

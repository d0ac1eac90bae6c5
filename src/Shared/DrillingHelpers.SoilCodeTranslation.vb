Namespace [Shared]
    Partial Module DrillingHelpers

        ''' <summary>
        ''' Turns four field-entered percentages (gravel, humus, lutum, silt) into soil-name codes,
        ''' builds a key from separate code parts, and looks up the stored percentage translation
        ''' for a soil code. BuildTranslationRows derives sand as the remainder to 100 and rescales
        ''' the fractions to humus-free and gravel-free bases. It then picks each code from a chain
        ''' of thresholds, where every later code is decided from the codes chosen before it, so the
        ''' blocks must stay in their current order. JoinKeyParts and LookupTranslation share no
        ''' state with it; the lookup reads the table in SharedState.NenCodeToPercTranslationArr.
        ''' </summary>
        Public Function BuildTranslationRows(ByVal gravelText As String, ByVal humusText As String, ByVal lutumText As String, ByVal siltText As String) As String()
            Dim rows(3) As String

            ' A text equal to the fixed value counts as 0; any other text goes through CInt, which
            ' throws if it is not numeric.
            Dim gravel As Integer = If(gravelText = StringDecryptor.DecodeString(1261222979), 0, CInt(gravelText))
            Dim humus As Integer = If(humusText = Resources.StringDecoder3.GetString(1261222982), 0, CInt(humusText))
            Dim lutum As Integer = If(lutumText = Resources.StringDecoder.GetString(1261222976), 0, CInt(lutumText))
            Dim silt As Integer = If(siltText = Resources.CharTable.Decrypt(1261222980), 0, CInt(siltText))
            ' Sand is whatever is left of 100, e.g. 10+5+20+30=65 gives sand 35. An all-zero
            ' sample gets sand 0 instead of 100.
            Dim sand As Integer = If(gravel + humus + lutum + silt > 0, 100 - (gravel + humus + lutum + silt), 0)

            ' The `/` operator divides as Double, so humus 5 gives 0.95 and gravel 10 gives 0.9,
            ' without truncation.
            Dim mineralFactor As Double = (100 - humus) / 100
            Dim gravelFreeFactor As Double = (100 - gravel) / 100

            ' With the example values, gravelShare is 10/0.95=10.53. When mineralFactor is 0, the
            ' raw gravel is used instead of a Double division by zero, which would give Infinity.
            Dim gravelShare As Double = If(mineralFactor = 0, gravel, gravel / mineralFactor)
            ' lutumShare is 20/0.95/0.9=23.39 and sandShare is 35/0.95/0.9=40.94. Both fall back
            ' to 0 when either factor is 0.
            Dim lutumShare As Double = If(mineralFactor * gravelFreeFactor = 0, 0, lutum / mineralFactor / gravelFreeFactor)
            Dim sandShare As Double = If(mineralFactor * gravelFreeFactor = 0, 0, sand / mineralFactor / gravelFreeFactor)

            Dim gravelCode As String
            ' The first threshold that matches wins. The example's gravelShare of 10.53 is below
            ' 30, so it takes this branch.
            If gravelShare < 30 Then
                gravelCode = Resources.CharTable.Decrypt(1261222980)
            ElseIf (lutum + silt) / mineralFactor > 20 Then
                gravelCode = Resources.StringDecoder2.Decode(1261223905)
            ElseIf sand / mineralFactor < 10 Then
                gravelCode = StringDecoder3.DecodeString(490695410)
            ElseIf sand / mineralFactor < 30 Then
                gravelCode = StringDecoder.Decode(490695174)
            ElseIf sand / mineralFactor < 50 Then
                gravelCode = StringDecoder2.DecodeString(490695385)
            Else
                gravelCode = StringDecryptor.DecodeString(1261223680)
            End If

            Dim peatCode As String
            ' Peat is graded only when gravelCode equals this particular code; any other gravel
            ' code gives a fixed peat code.
            If gravelCode <> Resources.StringDecoder2.Decode(1261222983) Then
                peatCode = StringDecoder2.DecodeString(490695055)
            ElseIf lutum / gravelFreeFactor <= 8 Then
                If humus / gravelFreeFactor > 15 Then
                    If humus / gravelFreeFactor <= 23 Then
                        peatCode = StringDecryptor.DecodeString(1261223683)
                    ElseIf humus / gravelFreeFactor <= 35 Then
                        peatCode = Resources.StringDecoder3.GetString(1261223692)
                    Else
                        peatCode = Resources.StringDecoder.GetString(1261223047)
                    End If
                Else
                    peatCode = StringDecoder.Decode(490695054)
                End If
            ElseIf humus / gravelFreeFactor > 70 - 0.35 * (silt / gravelFreeFactor + sand / gravelFreeFactor) Then
                peatCode = StringDecoder2.DecodeString(490695384)
            ElseIf humus / gravelFreeFactor > 45 - 0.225 * (silt / gravelFreeFactor + sand / gravelFreeFactor) Then
                peatCode = StringDecryptor.DecodeString(1261223157)
            ElseIf humus / gravelFreeFactor > 30 - 0.15 * (silt / gravelFreeFactor + sand / gravelFreeFactor) Then
                peatCode = Resources.StringDecoder3.GetString(1261223141)
            Else
                peatCode = Resources.StringDecoder.GetString(1261222976)
            End If

            Dim loamCode As String
            ' Loam is graded only when both peatCode and gravelCode equal the specific codes
            ' checked here; otherwise it gets a fixed code.
            If peatCode <> StringDecryptor.DecodeString(1261222979) Then
                loamCode = StringDecoder.Decode(490695054)
            ElseIf gravelCode <> Resources.StringDecoder.GetString(1261222976) Then
                loamCode = StringDecryptor.DecodeString(1261222979)
            ElseIf lutumShare > 25 Then
                loamCode = StringDecoder2.DecodeString(490695055)
            ElseIf sandShare > 50 Then
                loamCode = Resources.CharTable.Decrypt(1261222980)
            ElseIf sandShare <= 15 Then
                If lutumShare < 25 - 0.33 * sandShare Then
                    loamCode = StringDecryptor.DecodeString(1261223693)
                Else
                    loamCode = Resources.StringDecoder3.GetString(1261222982)
                End If
            ElseIf lutumShare < 25 - 0.3 * sandShare Then
                loamCode = StringDecryptor.DecodeString(1261223682)
            Else
                loamCode = Resources.StringDecoder3.GetString(1261222982)
            End If

            Dim sandCode As String
            If gravelCode <> Resources.StringDecoder3.GetString(1261222982) Then
                sandCode = StringDecoder2.DecodeString(490695055)
            ElseIf peatCode <> Resources.StringDecoder2.Decode(1261222983) Then
                sandCode = StringDecryptor.DecodeString(1261222979)
            ElseIf lutumShare > 8 Then
                sandCode = Resources.StringDecoder3.GetString(1261222982)
            ElseIf sandShare <= 50 Then
                sandCode = Resources.StringDecoder.GetString(1261222976)
            ElseIf sandShare > 90 Then
                ' In each of the two highest sand bands, a lutumShare below 5 picks a different
                ' code.
                If lutumShare < 5 Then
                    sandCode = Resources.CharTable.Decrypt(1261223711)
                Else
                    sandCode = Resources.StringDecoder2.Decode(1261223904)
                End If
            ElseIf sandShare > 82.5 Then
                If lutumShare < 5 Then
                    sandCode = StringDecryptor.DecodeString(1261223692)
                Else
                    sandCode = Resources.StringDecoder3.GetString(1261223695)
                End If
            ElseIf sandShare > 67.5 Then
                sandCode = StringDecoder3.DecodeString(490694911)
            Else
                sandCode = StringDecoder.Decode(490695169)
            End If

            Dim clayFlag As String
            ' The first code that differs from the fixed value decides the flag, checked in the
            ' order gravel, peat, loam, sand.
            If gravelCode <> StringDecryptor.DecodeString(1261222979) Then
                clayFlag = Resources.StringDecoder.GetString(1261222976)
            ElseIf peatCode <> StringDecryptor.DecodeString(1261222979) Then
                clayFlag = Resources.CharTable.Decrypt(1261222980)
            ElseIf loamCode <> StringDecryptor.DecodeString(1261222979) Then
                clayFlag = Resources.StringDecoder2.Decode(1261222983)
            ElseIf sandCode <> StringDecryptor.DecodeString(1261222979) Then
                clayFlag = StringDecoder3.DecodeString(490695052)
            Else
                clayFlag = StringDecoder.Decode(490695066)
            End If

            Dim clayCode As String
            ' Clay grading runs only for the one flag value tested here. Lutum bands above 50, 35
            ' and 25 come first; sandy samples are then split at 17.5 and 12.
            If clayFlag <> Resources.CharTable.Decrypt(1261222997) Then
                clayCode = Resources.StringDecoder3.GetString(1261222982)
            ElseIf lutumShare > 50 Then
                clayCode = StringDecryptor.DecodeString(1261223695)
            ElseIf lutumShare > 35 Then
                clayCode = Resources.StringDecoder3.GetString(1261223694)
            ElseIf lutumShare > 25 Then
                clayCode = Resources.StringDecoder.GetString(1261223873)
            ElseIf sandShare > 50 Then
                If lutumShare > 17.5 Then
                    clayCode = Resources.CharTable.Decrypt(1261223138)
                ElseIf lutumShare > 12 Then
                    clayCode = Resources.StringDecoder2.Decode(1261223165)
                Else
                    clayCode = StringDecoder3.DecodeString(490694937)
                End If
            Else
                ' The example sample (lutumShare 23.39, sandShare 40.94) ends here.
                clayCode = Resources.StringDecoder2.Decode(1261223907)
            End If

            Dim gravelSuffix As String
            If gravelCode <> Resources.StringDecoder3.GetString(1261222982) Then
                gravelSuffix = StringDecoder2.DecodeString(490695055)
            ElseIf mineralFactor = 0 Then
                gravelSuffix = Resources.CharTable.Decrypt(1261222980)
            ElseIf gravelShare / mineralFactor > 15 Then
                gravelSuffix = StringDecoder2.DecodeString(490695387)
            ElseIf gravelShare / mineralFactor > 5 Then
                gravelSuffix = StringDecryptor.DecodeString(1261223159)
            ElseIf gravelShare / mineralFactor > 0 Then
                gravelSuffix = Resources.StringDecoder3.GetString(1261223689)
            Else
                gravelSuffix = Resources.StringDecoder.GetString(1261222976)
            End If

            Dim humusSuffix As String
            If peatCode <> StringDecryptor.DecodeString(1261222979) Then
                humusSuffix = StringDecoder.Decode(490695054)
            ElseIf gravelFreeFactor = 0 Then
                humusSuffix = StringDecoder3.DecodeString(490695052)
            ElseIf humus / gravelFreeFactor > 16 - 0.08 * (silt / gravelFreeFactor + sand / gravelFreeFactor) Then
                humusSuffix = StringDecoder2.DecodeString(490695386)
            ElseIf humus / gravelFreeFactor > 5 - 0.025 * (silt / gravelFreeFactor + sand / gravelFreeFactor) Then
                humusSuffix = StringDecryptor.DecodeString(1261223158)
            ElseIf humus / gravelFreeFactor > 0 Then
                humusSuffix = Resources.StringDecoder3.GetString(1261223688)
            Else
                humusSuffix = Resources.StringDecoder.GetString(1261222976)
            End If

            ' Row 0 holds the full key, row 1 the main name without suffixes, and rows 2 and 3 the
            ' two suffixes separately.
            rows(0) = gravelCode & peatCode & clayCode & loamCode & sandCode & gravelSuffix & humusSuffix
            rows(1) = gravelCode & peatCode & clayCode & loamCode & sandCode
            rows(2) = gravelSuffix
            rows(3) = humusSuffix

            ' When all four input texts match these fixed values, all four rows are replaced.
            ' `And` evaluates every comparison.
            If gravelText = Resources.StringDecoder3.GetString(1261222982) And humusText = StringDecryptor.DecodeString(1261222979) And lutumText = StringDecryptor.DecodeString(1261222979) And siltText = StringDecryptor.DecodeString(1261222979) Then
                rows(0) = Resources.StringDecoder2.Decode(1261223906)
                rows(1) = StringDecoder.Decode(490695054)
                rows(2) = StringDecryptor.DecodeString(1261222979)
                rows(3) = Resources.StringDecoder.GetString(1261222976)
            End If

            ' This runs after the previous override and wins over it. The inputs are joined
            ' without separators, so any split of the inputs that yields one of these joined texts
            ' matches.
            If (gravelText & humusText & lutumText & siltText) = Resources.CharTable.Decrypt(1261222986) Or (gravelText & humusText & lutumText & siltText) = Resources.StringDecoder.GetString(1261223334) Or (gravelText & humusText & lutumText & siltText) = Resources.StringDecoder.GetString(1261223736) Or (gravelText & humusText & lutumText & siltText) = Resources.StringDecoder.GetString(1261223743) Then
                rows(0) = StringDecoder.Decode(490695005)
                rows(1) = StringDecryptor.DecodeString(1261223694)
                rows(2) = Resources.StringDecoder.GetString(1261222976)
                rows(3) = Resources.StringDecoder2.Decode(1261222983)
            End If

            Return rows

        End Function

        Public Function JoinKeyParts(ByVal part1 As String, ByVal part2 As String, ByVal part3 As String, ByVal part4 As String) As String

            ' The result starts from a fixed text. Each part that differs from its skip value is
            ' added with its own prefix, always in the order part1 to part4. Parts 1 and 3 share
            ' one skip value, and parts 2 and 4 share another.
            Dim result As String = StringDecryptor.DecodeString(1261222979)
            If part1 <> StringDecoder2.DecodeString(490695055) Then
                result = result & StringDecoder.Decode(490695168) & part1
            End If
            If part2 <> Resources.CharTable.Decrypt(1261222980) Then
                result = result & Resources.StringDecoder.GetString(1261223872) & part2
            End If
            If part3 <> StringDecoder2.DecodeString(490695055) Then
                result = result & StringDecoder.Decode(490695171) & part3
            End If
            If part4 <> Resources.CharTable.Decrypt(1261222980) Then
                result = result & Resources.StringDecoder.GetString(1261223078) & part4
            End If
            Return result

        End Function

        ''' <summary>
        ''' Fills SharedState.NenCodeToPercTranslationArr (rows 1 to 264, columns 0 to 4), the table
        ''' LookupTranslation reads, once; later calls keep it. Column 0 holds a soil code as
        ''' BuildTranslationRows gives it in row 0 of its result (the three code combo boxes joined),
        ''' and columns 1 to 4 the gravel, humus, lutum and silt percentages of a sample that
        ''' BuildTranslationRows names with that code. The samples come from a grid of percentages,
        ''' finer at the low end where the suffix bands are narrow; of all grid samples with one
        ''' code, the one nearest to their mean is stored, so a code translates back to itself.
        ''' </summary>
        Public Sub InitializeTranslationTable()
            If SharedState.NenCodeToPercTranslationArr IsNot Nothing Then Exit Sub

            Dim steps() As Integer = {0, 1, 2, 3, 5, 8, 10, 12, 15, 20, 25, 30, 35, 40, 45, 50, 60, 70, 80, 90, 100}
            Dim samples As New Dictionary(Of String, List(Of Integer()))
            For Each gravel As Integer In steps
                For Each humus As Integer In steps
                    For Each lutum As Integer In steps
                        For Each silt As Integer In steps
                            ' The steps rise, so every later silt step would pass 100 as well.
                            If gravel + humus + lutum + silt > 100 Then Exit For
                            Dim code As String = BuildTranslationRows(CStr(gravel), CStr(humus), CStr(lutum), CStr(silt))(0)
                            If Not samples.ContainsKey(code) Then samples.Add(code, New List(Of Integer()))
                            samples(code).Add(New Integer() {gravel, humus, lutum, silt})
                        Next
                    Next
                Next
            Next

            Dim table(264, 4) As String
            Dim row As Integer = 0
            For Each entry As KeyValuePair(Of String, List(Of Integer())) In samples
                If row = 264 Then Exit For
                row += 1
                Dim mean(3) As Double
                For Each sample As Integer() In entry.Value
                    For k As Integer = 0 To 3
                        mean(k) += sample(k) / entry.Value.Count
                    Next
                Next
                Dim nearest As Integer() = entry.Value.OrderBy(Function(sample) Enumerable.Range(0, 4).Sum(Function(k) (sample(k) - mean(k)) ^ 2)).First()
                table(row, 0) = entry.Key
                For k As Integer = 0 To 3
                    table(row, k + 1) = CStr(nearest(k))
                Next
            Next
            SharedState.NenCodeToPercTranslationArr = table
        End Sub

        Public Function LookupTranslation(ByVal code As String) As String()

            ' Slot 0 is never filled. Slots 1 to 4 receive the four table columns and stay Nothing
            ' when no row matches.
            Dim result(4) As String
            ' This is called on every lookup, before the table is read.
            InitializeTranslationTable()

            ' The scan covers rows 1 to 264 only and skips row 0. The first matching row wins, so
            ' any later duplicates of a code are ignored.
            For i As Integer = 1 To 264
                If SharedState.NenCodeToPercTranslationArr(i, 0) = code Then
                    result(1) = SharedState.NenCodeToPercTranslationArr(i, 1)
                    result(2) = SharedState.NenCodeToPercTranslationArr(i, 2)
                    result(3) = SharedState.NenCodeToPercTranslationArr(i, 3)
                    result(4) = SharedState.NenCodeToPercTranslationArr(i, 4)
                    Exit For
                End If
            Next
            Return result

        End Function

    End Module
End Namespace

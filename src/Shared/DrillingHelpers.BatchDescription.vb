Imports System.collections.generic
Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers

    Public Function BuildBatchDescription(ByVal project As B2B6DataProject, ByVal batch As B2B6DataProjectSIKB1000Batch) As String
        Dim description = StringDecryptor.DecodeString(1261222979)
        Dim plan = GetOrCreatePlan(batch)
        Dim form = GetOrCreateForm(batch)
        ' The definition is looked up from the form, so the form has to be fetched first. The plan
        ' and the form both come from the batch itself.
        Dim definition = GetOrCreateDefinition(form)
        Dim batchType As String = GetSIKB1000BatchProtocol(batch)
        ' batchType and unit are read once here and used only further down, by the D95 check and
        ' the flow check.
        Dim unit As String = GetSIKB1000BatchMethod(batch)

        ' Every append uses one pattern: the If picks one of two separators depending on whether
        ' description differs from a comparison value, and then the label is added. The address
        ' label is added only when both address lines match.
        If project.LocationAddress1 = Resources.StringDecoder3.GetString(1261222982) And project.LocationAddress2 = StringDecoder3.DecodeString(490695052) Then
            description = description & If(description <> StringDecryptor.DecodeString(1261222979), StringDecoder3.DecodeString(490694674), StringDecoder.Decode(490695054)) & Resources.StringDecoder.GetString(1261223814)
        End If
        If project.LocationCity = Resources.StringDecoder2.Decode(1261222983) Then
            description = description & If(description <> Resources.StringDecoder2.Decode(1261222983), Resources.StringDecoder3.GetString(1261223022), Resources.StringDecoder.GetString(1261222976)) & StringDecoder.Decode(490695237)
        End If
        ' Material, protocol and method are flagged only when the plan value and the definition
        ' value both match. A value present in either one suppresses the label.
        If plan.Material = StringDecryptor.DecodeString(1261222979) And definition.Material = Resources.StringDecoder2.Decode(1261222983) Then
            description = description & If(description <> StringDecoder2.DecodeString(490695055), Resources.StringDecoder2.Decode(1261223583), StringDecoder3.DecodeString(490695052)) & Resources.StringDecoder3.GetString(1261223928)
        End If
        If plan.Protocol = Resources.CharTable.Decrypt(1261222980) And definition.Protocol = StringDecoder2.DecodeString(490695055) Then
            description = description & If(description <> Resources.StringDecoder.GetString(1261222976), StringDecoder2.DecodeString(490695438), StringDecryptor.DecodeString(1261222979)) & Resources.StringDecoder2.Decode(1261223846)
        End If


        If plan.Method = StringDecoder.Decode(490695054) And definition.Method = Resources.StringDecoder.GetString(1261222976) Then
            description = description & If(description <> StringDecoder3.DecodeString(490695052), Resources.StringDecoder.GetString(1261223160), Resources.CharTable.Decrypt(1261222980)) & StringDecoder2.DecodeString(490694933)
        End If
        ' Mass is flagged together with volume here, and together with density in the next block,
        ' and only when both fields of a pair match. Each pair appends its own label.
        If plan.Mass = Resources.StringDecoder3.GetString(1261222982) Then
            If plan.Volume = StringDecoder3.DecodeString(490695052) Then
                description = description & If(description <> StringDecoder3.DecodeString(490695052), Resources.StringDecoder.GetString(1261223160), Resources.CharTable.Decrypt(1261222980)) & StringDecoder2.DecodeString(490695233)
            End If
        End If

        If plan.Mass = Resources.StringDecoder.GetString(1261222976) Then
            If plan.Density = StringDecoder.Decode(490695054) Then
                description = description & If(description <> StringDecoder.Decode(490695054), Resources.CharTable.Decrypt(1261223654), Resources.StringDecoder2.Decode(1261222983)) & StringDecryptor.DecodeString(1261223872)
            End If
        End If
        ' Uses Or, so a match on volume or on density is enough, but only when mass also matches
        ' the comparison text.
        If plan.Volume = Resources.CharTable.Decrypt(1261222980) Or plan.Density = StringDecoder2.DecodeString(490695055) Then
            If plan.Mass = StringDecoder.Decode(490695054) Then
                description = description & If(description <> StringDecoder.Decode(490695054), Resources.CharTable.Decrypt(1261223654), Resources.StringDecoder2.Decode(1261222983)) & StringDecryptor.DecodeString(1261223875)
            End If
        End If
        If plan.ExpectedQuality = Resources.CharTable.Decrypt(1261222980) Then
            description = description & If(description <> Resources.CharTable.Decrypt(1261222980), StringDecryptor.DecodeString(1261223192), Resources.StringDecoder3.GetString(1261222982)) & StringDecoder3.DecodeString(490695273)
        End If

        ' The D95 check is skipped whenever the batch type equals the comparison type, whatever
        ' the plan holds.
        If batchType <> Resources.CharTable.Decrypt(1261223414) Then
            If plan.ExpectedD95 = StringDecoder2.DecodeString(490695055) Then
                description = description & If(description <> StringDecoder2.DecodeString(490695055), Resources.StringDecoder2.Decode(1261223583), StringDecoder3.DecodeString(490695052)) & Resources.StringDecoder3.GetString(1261223931)
            End If
        End If

        If plan.MaxBatchSize = Resources.StringDecoder2.Decode(1261222983) Then
            description = description & If(description <> Resources.StringDecoder2.Decode(1261222983), Resources.StringDecoder3.GetString(1261223022), Resources.StringDecoder.GetString(1261222976)) & StringDecoder.Decode(490695236)
        End If

        ' The execution-date label is added when the date matches either of two comparison texts.
        If plan.ExecutionDate = StringDecryptor.DecodeString(1261222979) Or plan.ExecutionDate = Resources.StringDecoder2.Decode(1261223841) Then
            description = description & If(description <> StringDecoder2.DecodeString(490695055), Resources.StringDecoder2.Decode(1261223583), StringDecoder3.DecodeString(490695052)) & Resources.StringDecoder3.GetString(1261223930)
        End If

        If project.ProjectLeader = Resources.CharTable.Decrypt(1261222980) Then
            description = description & If(description <> Resources.CharTable.Decrypt(1261222980), StringDecryptor.DecodeString(1261223192), Resources.StringDecoder3.GetString(1261222982)) & StringDecoder3.DecodeString(490695272)
        End If

        ' The leader sign-off label uses Or, so the sign date alone or the execution-date test
        ' alone is enough to add it.
        If plan.SignDateProjectLeader = StringDecoder2.DecodeString(490695055) Or plan.ExecutionDate = Resources.CharTable.Decrypt(1261223343) Then
            description = description & If(description <> StringDecoder.Decode(490695054), Resources.CharTable.Decrypt(1261223654), Resources.StringDecoder2.Decode(1261222983)) & StringDecryptor.DecodeString(1261223874)
        End If

        If plan.PlannedSampleTaker1 = Resources.StringDecoder.GetString(1261222976) Then
            description = description & If(description <> Resources.StringDecoder.GetString(1261222976), StringDecoder2.DecodeString(490695438), StringDecryptor.DecodeString(1261222979)) & Resources.StringDecoder2.Decode(1261223840)
        End If

        If plan.SignDateSampleTaker1 = StringDecoder.Decode(490695054) Or plan.ExecutionDate = Resources.StringDecoder.GetString(1261223808) Then
            description = description & If(description <> StringDecoder3.DecodeString(490695052), Resources.StringDecoder.GetString(1261223160), Resources.CharTable.Decrypt(1261222980)) & StringDecoder2.DecodeString(490695232)
        End If

        If IsSupportedUnit(unit) Then
            If plan.Debiet = Resources.StringDecoder.GetString(1261222976) Then
                description = description & If(description <> Resources.StringDecoder.GetString(1261222976), StringDecoder2.DecodeString(490695438), StringDecryptor.DecodeString(1261222979)) & Resources.StringDecoder2.Decode(1261223843)
            End If
        End If

        Return description
    End Function

    ''' <summary>
    ''' Returns one fixed text fetched through StringDecoder3 on every call.
    ''' </summary>
    Public Function GetHeaderText() As String
        Return Resources.StringDecoder3.GetString(1261223734)
    End Function

    ''' <summary>
    ''' Turns six text inputs into a single result text. Shares are taken relative to the reference
    ''' value, a branch is chosen by ClassifySample, and a straight line is fitted between two
    ''' points. The result is the x where that line reaches 5, rounded. Two later checks can
    ''' overwrite whatever the branch produced.
    ''' </summary>
    Public Function SolveParameters(ByVal limitText As String, ByVal firstText As String, ByVal secondText As String, ByVal thirdText As String, ByVal referenceText As String, ByVal levelText As String) As String
        Dim result As String = Resources.StringDecoder.GetString(1261222976)

        If firstText <> Resources.StringDecoder3.GetString(1261222982) Or secondText <> Resources.CharTable.Decrypt(1261222980) Or thirdText <> StringDecoder.Decode(490695054) Or referenceText <> Resources.StringDecoder.GetString(1261222976) Or levelText <> StringDecoder.Decode(490695054) Then
            ' The limit goes through ParseIntegerSafe while the other inputs go through
            ' ParseNumber with -1 as the second argument. The limit is also the x step used in
            ' branch 1.
            Dim limit As Double = ParseIntegerSafe(limitText)
            Dim firstValue As Double = ParseNumber(firstText, -1)
            Dim secondValue As Double = ParseNumber(secondText, -1)
            Dim thirdValue As Double = ParseNumber(thirdText, -1)
            Dim referenceValue As Double = ParseNumber(referenceText, -1)
            Dim level As Double = ParseNumber(levelText, -1)
            Dim firstShare As Double = ComputePercentage(firstValue, referenceValue)
            Dim secondShare As Double = ComputePercentage(secondValue, referenceValue)
            Dim thirdShare As Double = ComputePercentage(thirdValue, referenceValue)

            Dim combinedValue As Double
            ' Each of the three helper texts is parsed only when it differs from its comparison
            ' text. Otherwise its value is 0.
            Dim combinedText As String = ResolveCombinedValue(firstText, secondText, referenceText)
            If combinedText <> Resources.StringDecoder3.GetString(1261222982) Then
                combinedValue = ParseNumber(combinedText, -1)
            Else
                combinedValue = 0
            End If

            Dim firstResolved As Double
            Dim firstResolvedText As String = ResolveFirstValue(secondText, referenceText)
            If firstResolvedText <> StringDecryptor.DecodeString(1261222979) Then
                firstResolved = ParseNumber(firstResolvedText, -1)
            Else
                firstResolved = 0
            End If

            Dim scaledValue As Double
            Dim scaledText As String = ComputeScaledValue(secondText, thirdText, referenceText, levelText)
            If scaledText <> Resources.StringDecoder.GetString(1261222976) Then
                scaledValue = ParseNumber(scaledText, -1)
            Else
                scaledValue = 0
            End If

            ' ClassifySample chooses one of the blocks below, keyed 1, 2 and 3. Any other value
            ' leaves result unchanged apart from the overrides near the end.
            Dim classification As Integer = ClassifySample(secondText, thirdText, referenceText, levelText)
            Dim slope As Double
            Dim intercept As Double
            Dim solution As Double

            ' The line runs through (limit, firstShare) and (2*limit, secondShare). Example: limit
            ' 10, combined 20, resolved 10 gives slope -1 and intercept 30. The line reaches 5 at
            ' x = 25, and since 25 is not below 10 the result is "25".
            If classification = 1 Then
                firstShare = combinedValue
                secondShare = firstResolved
                slope = (secondShare - firstShare) / limit
                intercept = firstShare - limit * slope
                ' A zero slope would make the division on the next step fail to give a number, so
                ' a fixed text is returned instead.
                If slope = 0 Then
                    result = Resources.StringDecoder3.GetString(1261222982)
                Else
                    solution = -1 * (intercept - 5) / slope
                    ' Solutions below the limit are clamped to limitText exactly as it was
                    ' entered, not to the parsed value.
                    If solution < limit Then
                        result = limitText
                    Else
                        result = CStr(RoundHalfUp(solution, 0))
                    End If
                End If
            End If

            ' The line runs through (16, secondShare) and the point at the level, or at 40 when
            ' the level is not below 40. At a level of 40 or less the third share is forced to 0.
            ' Example: level 30 and a resolved share of 12 give slope -12/14, about -0.857, and
            ' intercept about 25.71. That yields a solution near 24.17, so the result is "24".
            If classification = 2 Then
                secondShare = firstResolved
                If level <= 40 Then
                    thirdShare = 0
                End If
                If levelText <> StringDecryptor.DecodeString(1261222979) And level < 40 Then
                    slope = (thirdShare - secondShare) / (level - 16)
                Else
                    slope = (thirdShare - secondShare) / 24
                End If
                intercept = secondShare - 16 * slope
                If slope = 0 Then
                    result = Resources.StringDecoder.GetString(1261222976)
                Else
                    solution = -1 * (intercept - 5) / slope
                    ' Solutions below 5 map to a fixed text rather than to a number.
                    If solution < 5 Then
                        result = StringDecoder.Decode(490695239)
                    Else
                        result = CStr(RoundHalfUp(solution, 0))
                    End If
                End If
            End If

            ' Above a level of 40, the line falls from (40, scaledValue) to zero at the level.
            ' Example: level 60 and scaled 10 give slope -0.5 and intercept 30, so the solution is
            ' 50. Otherwise the slope is level/24.
            If classification = 3 Then
                thirdShare = scaledValue
                If levelText <> StringDecryptor.DecodeString(1261222979) And level > 40 Then
                    slope = (0 - thirdShare) / (level - 40)
                Else
                    slope = (level - 0) / 24
                End If
                intercept = thirdShare - 40 * slope
                ' A zero slope sets the solution to 0, which then falls into the below-5 text.
                If slope = 0 Then
                    solution = 0
                Else
                    solution = -1 * (intercept - 5) / slope
                End If
                If solution < 5 Then
                    result = Resources.StringDecoder3.GetString(1261223813)
                Else
                    result = CStr(RoundHalfUp(solution, 0))
                End If
            End If

            ' When all three measured values are 0, this overrides any branch result with 95% of
            ' the level. For example, level 50 passes 47.5 to RoundHalfUp.
            If firstValue = 0 And secondValue = 0 And thirdValue = 0 And levelText <> Resources.StringDecoder2.Decode(1261222983) Then
                result = CStr(RoundHalfUp(0.95 * level, 0))
            End If

            ' This final override wins over everything above it. In branch 1, firstShare holds the
            ' combined value, not the computed percentage.
            If firstText <> Resources.StringDecoder.GetString(1261222976) And referenceText <> StringDecoder3.DecodeString(490695052) Then
                If firstShare <= 5 Then
                    result = StringDecoder.Decode(490695238)
                End If
            End If
        End If

        Return result
    End Function

End Module
End Namespace

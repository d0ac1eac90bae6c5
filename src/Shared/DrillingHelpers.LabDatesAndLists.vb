Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    ''' Walks every project, drilling, groundwater sample and barcode sample in
    ''' SharedState.myB2B6Data and returns the latest barcode-sample date that is later than the
    ''' passed date. Each time a later date is found, SharedState.strLab is overwritten with that
    ''' sample's TransportedToLab, so afterwards strLab names the lab of the newest sample seen. If
    ''' nothing is later, the passed date comes back unchanged and strLab is untouched. Feeding one
    ''' search's result into the next keeps strLab tied to the overall latest date.
    ''' </summary>
    Private Function GetLastGroundWaterTransportDate(ByVal latestDate As DateTime) As DateTime
        If Not SharedState.myB2B6Data Is Nothing Then
            For Each project As B2B6DataProject In SharedState.myB2B6Data.Projects
                If Not project.SIKB2000Drillings Is Nothing Then
                    For Each drilling As B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings
                        If Not drilling.GroundWaterSamples Is Nothing Then
                            For Each sample As B2B6DataProjectSIKB2000DrillingGroundWaterSample In drilling.GroundWaterSamples
                                If Not sample.BarcodeSamples Is Nothing Then
                                    For Each barcodeSample As B2B6DataProjectSIKB2000DrillingGroundWaterSampleBarcodeSample In sample.BarcodeSamples
                                        ' The test is strictly greater, so a date equal to the
                                        ' current latest never replaces the lab. Among ties, the
                                        ' first sample met (or the lab set by an earlier call)
                                        ' wins. Example: with latestDate 1 March, a sample dated 5
                                        ' March sets strLab and latestDate; a second sample dated
                                        ' 5 March is ignored.
                                        If DateTime.Compare(ParseDateSafe(barcodeSample.DateTime), latestDate) > 0 Then
                                            SharedState.strLab = barcodeSample.TransportedToLab
                                            latestDate = ParseDateSafe(barcodeSample.DateTime)
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If

        Return latestDate
    End Function

    ''' <summary>
    ''' Runs the same search over the barcode samples of each drilling level, with the same strLab
    ''' side effect. A caller can pass in the result of the groundwater search to continue it.
    ''' </summary>
    Private Function GetLastDrillingLevelTransportDate(ByVal latestDate As DateTime) As DateTime
        If Not SharedState.myB2B6Data Is Nothing Then
            For Each project As B2B6DataProject In SharedState.myB2B6Data.Projects
                If Not project.SIKB2000Drillings Is Nothing Then
                    For Each drilling As B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings
                        If Not drilling.DrillingLevels Is Nothing Then
                            For Each level As B2B6DataProjectSIKB2000DrillingDrillingLevel In drilling.DrillingLevels
                                If Not level.BarcodeSamples Is Nothing Then
                                    For Each barcodeSample As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample In level.BarcodeSamples
                                        If DateTime.Compare(ParseDateSafe(barcodeSample.DateTime), latestDate) > 0 Then
                                            SharedState.strLab = barcodeSample.TransportedToLab
                                            latestDate = ParseDateSafe(barcodeSample.DateTime)
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If

        Return latestDate
    End Function

    ''' <summary>
    ''' Runs the same search over the barcode samples of the test trench that a drilling level may
    ''' hold. Levels with no TestTrench are skipped.
    ''' </summary>
    Private Function GetLastTestTrenchTransportDate(ByVal latestDate As DateTime) As DateTime
        If Not SharedState.myB2B6Data Is Nothing Then
            For Each project As B2B6DataProject In SharedState.myB2B6Data.Projects
                If Not project.SIKB2000Drillings Is Nothing Then
                    For Each drilling As B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings
                        If Not drilling.DrillingLevels Is Nothing Then
                            For Each level As B2B6DataProjectSIKB2000DrillingDrillingLevel In drilling.DrillingLevels
                                If Not level.TestTrench Is Nothing Then
                                    If Not level.TestTrench.BarcodeSamples Is Nothing Then
                                        If level.TestTrench.BarcodeSamples.Length > 0 Then
                                            For Each barcodeSample As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample In level.TestTrench.BarcodeSamples
                                                If DateTime.Compare(ParseDateSafe(barcodeSample.DateTime), latestDate) > 0 Then
                                                    SharedState.strLab = barcodeSample.TransportedToLab
                                                    latestDate = ParseDateSafe(barcodeSample.DateTime)
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If

        Return latestDate
    End Function

    Private Function GetDefaultDate(ByVal latestDate As DateTime) As DateTime
    End Function

#Region "ComboBoxFunctions"

    ''' <summary>
    ''' checks whether passed value is contained in passed combobox or not
    ''' </summary>
    Public Function ComboContainsItem(ByVal combo As ComboBox, ByVal value As String, Optional ByVal useContains As Boolean = False) As Boolean
        Dim found As Boolean = False

        ' In exact mode, a Nothing value or either of the two resource-provided values counts as
        ' found without looking at the items. Any other value is compared with each item's
        ' ToString, and the loop stops at the first match.
        If Not useContains Then
            If Not (value Is Nothing) Then
                If value <> Global.Resources.StringDecoder3.GetString(1261222982) And value <> Global.Resources.CharTable.Decrypt(1261223109) Then
                    Dim item As Object
                    For Each item In combo.Items
                        If item.ToString = value Then
                            found = True
                            Exit For
                        End If
                    Next
                Else
                    found = True
                End If
            Else

                found = True
            End If
        End If

        ' In contains mode, Items.Contains matches by the item object's own equality rather than
        ' its ToString, so non-string items rarely match a string. The loop repeats the same test,
        ' so the result is True exactly when Contains succeeds on a non-empty combo. Here Nothing
        ' is not treated as found.
        If useContains Then
            For index As Integer = 0 To combo.Items.Count - 1
                If combo.Items.Contains(value) Then
                    found = True
                    Exit For
                End If
            Next
        End If

        Return found
    End Function

#End Region

    ''' <summary>
    ''' Nothing or either of the two resource-provided values counts as contained. Otherwise the
    ''' array is scanned linearly for an exact match. values must be a real array because UBound is
    ''' taken on it; an empty array gives UBound -1, so the loop does not run and the result is
    ''' False.
    ''' </summary>
    Public Function ArrayContainsText(ByVal values() As String, ByVal text As String) As Boolean
        ArrayContainsText = False
        If Not text Is Nothing Then
            If Not (text = Global.Resources.StringDecoder3.GetString(1261222982) Or text = Global.Resources.CharTable.Decrypt(1261223109)) Then
                For index As Integer = 0 To UBound(values)
                    If values(index) = text Then
                        ArrayContainsText = True
                        Exit For
                    End If
                Next
            Else
                Return True
            End If

        Else
            ArrayContainsText = True
        End If
    End Function

    Public Sub FocusAndSelectTextBox(ByVal target As Control)
        ' Only TextBox controls are affected; any other control is ignored. Selecting from
        ' position 0 over the whole length means the next keystroke replaces the existing text.
        If TypeOf (target) Is TextBox Then
            Dim selectedTextBox As TextBox = DirectCast(target, TextBox)
            selectedTextBox.Focus()
            selectedTextBox.Select(0, Len(selectedTextBox.Text))
        End If
    End Sub

    Public Sub ClearListBoxSelection(ByVal list As ListBox)
        ' Nothing happens on an empty list. Otherwise the selection first moves to the last item
        ' and is then cleared, so SelectedIndexChanged handlers can run for each of the two
        ' changes.
        If list.Items.Count > 0 Then
            list.SelectedIndex = list.Items.Count - 1
            list.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Reports which sample collection a project holds. It returns 0 for IndividualSamples, 1 for
    ''' SIKB2000Drillings and 2 for WaterBottomTraverseProfiles, checked in that order so the first
    ''' non-Nothing one wins. A project with both individual samples and drillings gives 0; a
    ''' Nothing project, or one with none of the three, keeps -1.
    ''' </summary>
    Public Function GetProjectDataFlags(ByVal project As B2B6DataProject) As Integer

        GetProjectDataFlags = -1

        If project Is Nothing Then
            Return GetProjectDataFlags
        End If


        If project.IndividualSamples Is Nothing Then
            If project.SIKB2000Drillings Is Nothing Then
                If project.WaterBottomTraverseProfiles Is Nothing Then

                Else
                    GetProjectDataFlags = 2
                    Exit Function
                End If
                Exit Function
            Else
                GetProjectDataFlags = 1
                Exit Function
            End If
        Else
            GetProjectDataFlags = 0
            Exit Function
        End If


    End Function
    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Erklärung:    Zahlen auf 6 Stellen(oder mehr) 1-1000000 werden durch Null Auffüllen vergleichbar gemacht.
    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Function ParseCodeToNumber(ByVal code As String) As Double

        ' Three replacements rewrite the code before splitting. They run in this order, so each
        ' one sees the output of the previous one.
        code = code.Replace(StringDecryptor.DecodeString(1261223685), StringDecoder3.DecodeString(490695052))
        code = code.Replace(Global.Resources.StringDecoder.GetString(1261223273), StringDecoder2.DecodeString(490694846))
        code = code.Replace(Global.Resources.StringDecoder2.Decode(1261222967), Global.Resources.StringDecoder3.GetString(1261223239))


        ' SplitByDelimiter recognises only its listed delimiter values and falls back to a comma
        ' split for anything else.
        Dim parts() As String = SplitByDelimiter(code, StringDecoder.Decode(490694820))
        Dim index As Integer
        ' Parts 1 and 2 are left-padded to six digits, while part 0 is not padded. Example: "12",
        ' "3", "45" become "12" & "000003" & "000045", giving 12000003000045. PadLeft never
        ' shortens, so a part longer than six digits shifts every following digit. A missing part
        ' is appended and filled with a resource-provided value.
        For index = 1 To 2
            If UBound(parts) >= index Then
                parts(index) = parts(index).PadLeft(6, "0"c)
            Else
                ReDim Preserve parts(UBound(parts) + 1)
                parts(index) = StringDecryptor.DecodeString(1261223684)
            End If
        Next

        ' CDbl throws InvalidCastException when the joined text is not numeric. A Double holds
        ' whole numbers exactly only up to about 9e15, so very long codes lose their lowest
        ' digits.
        Return CDbl(parts(0) & parts(1) & parts(2))
    End Function

    Public Function SplitByDelimiter(ByVal text As String, Optional ByVal delimiter As String = ",") As String()

        ' The comma split is taken first and every If below may replace it, so when several tests
        ' match, the last one decides. Any delimiter not listed keeps the comma result.
        SplitByDelimiter = text.Split(","c)

        If delimiter = StringDecoder3.DecodeString(490695419) Then
            SplitByDelimiter = text.Split(";"c)
        End If

        If delimiter = StringDecryptor.DecodeString(1261223687) Then
            SplitByDelimiter = text.Split("="c)
        End If

        If delimiter = Global.Resources.CharTable.Decrypt(1261223701) Then
            SplitByDelimiter = text.Split("$"c)
        End If

        If delimiter = StringDecoder.Decode(490695007) Then
            SplitByDelimiter = text.Split("|"c)
        End If

        If delimiter = Global.Resources.StringDecoder3.GetString(1261222945) Then
            SplitByDelimiter = text.Split("?"c)
        End If

        If delimiter = Global.Resources.StringDecoder2.Decode(1261223899) Then
            SplitByDelimiter = text.Split(","c)
        End If

        If delimiter = StringDecoder2.DecodeString(490695370) Then
            SplitByDelimiter = text.Split(";"c)
        End If

    End Function

    Public Sub SelectTabSilently(ByVal tabs As TabControl, ByVal tabIndex As Integer, ByVal suppressEvent As Boolean)

        ' While SelectedIndex changes, SharedState.blnTabIndexChanged is False;
        ' SelectedIndexChanged runs synchronously during that assignment. The flag is then
        ' restored to its earlier value rather than set to True, so nested or repeated calls do
        ' not disturb it.
        If suppressEvent Then
            Dim previousState As Boolean = SharedState.blnTabIndexChanged
            SharedState.blnTabIndexChanged = False
            tabs.SelectedIndex = tabIndex
            SharedState.blnTabIndexChanged = previousState
        Else
            tabs.SelectedIndex = tabIndex
        End If
    End Sub

    Public Function ContainsSubstring(ByVal text As String, ByVal searchText As String) As Boolean
        Dim check As Boolean = True
        If check Then
            ' A brute-force scan with Mid, using 1-based positions, covers every start where
            ' searchText still fits. Len treats Nothing as length 0. An empty searchText matches
            ' at position 1, so the result is True even when text is empty.
            If Len(text) < Len(searchText) Then
                Return False
            Else
                For position As Integer = 1 To (Len(text) - Len(searchText) + 1)
                    If Mid(text, position, Len(searchText)) = searchText Then
                        Return True
                    End If
                Next
                Return False
            End If
        End If
    End Function

    Public Function CombineWithSeparator(ByVal text As String, ByVal separator As String, ByVal value As String) As String
        Dim result As String

        ' A value equal to the resource-provided value leaves text unchanged. When text equals the
        ' other resource value, value alone is returned. When the last two characters of text
        ' equal a third resource value, value is appended with no separator; otherwise separator
        ' goes between text and value.
        If value = Global.Resources.StringDecoder.GetString(1261222976) Then
            result = text
        ElseIf text = Global.Resources.StringDecoder3.GetString(1261222982) Then
            result = value
        ElseIf Len(text) >= 2 AndAlso Mid(text, Len(text) - 1, 2) = StringDecoder2.DecodeString(490694949) Then
            result = text & value
        Else
            result = text & separator & value
        End If

        Return result
    End Function

    Public Function NormalizeBlankValue(ByVal value As String) As String
        Dim result As String = value

        ' Only a value equal to one resource-provided string is replaced by another; every other
        ' value, including Nothing, is returned unchanged.
        If value = StringDecoder2.DecodeString(490695064) Then
            result = StringDecoder3.DecodeString(490695418)
        End If

        Return result
    End Function

End Module
End Namespace

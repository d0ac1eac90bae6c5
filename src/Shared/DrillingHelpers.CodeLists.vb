Namespace [Shared]
Partial Module DrillingHelpers
    ''' <summary>
    ''' Seeds the shared rig list once with a fixed 25-entry set, then adds any drilling system used
    ''' by a level in the project that is not yet in the list. Each new entry goes in at index 1, so
    ''' slot 0 is never moved or replaced. A system is added once, because later levels that use it
    ''' find it in the list.
    ''' </summary>
    Public Sub LoadDrillingSystems(ByVal project As EvraNo.B2B6DataProject)
        ' An empty slot 0 is the only sign that the list has not been seeded yet. Because
        ' insertion never writes slot 0, seeding runs on the first call, and later calls only
        ' merge new systems.
        If SharedState.strBoorsystemenArr(0) Is Nothing Then
            ' Bounds in VB are inclusive, so this gives 25 slots, 0 through 24. Without Preserve
            ' it also throws away anything the array held before.
            ReDim SharedState.strBoorsystemenArr(24)
            ' A registry value picks which of the two fixed 25-entry lists is loaded. Both
            ' branches fill every slot from 0 to 24.
            If ReadRegistryValue(Resources.StringDecoder3.GetString(1261223912)) = Resources.CharTable.Decrypt(1261223677) Then
                SharedState.strBoorsystemenArr(0) = Resources.StringDecoder.GetString(1261222976)
                SharedState.strBoorsystemenArr(1) = StringDecoder2.DecodeString(490695229)
                SharedState.strBoorsystemenArr(2) = Resources.StringDecoder2.Decode(1261223837)
                SharedState.strBoorsystemenArr(3) = Resources.StringDecoder3.GetString(1261223915)
                SharedState.strBoorsystemenArr(4) = StringDecoder.Decode(490695217)
                SharedState.strBoorsystemenArr(5) = Resources.CharTable.Decrypt(1261223920)
                SharedState.strBoorsystemenArr(6) = StringDecryptor.DecodeString(1261223743)
                SharedState.strBoorsystemenArr(7) = StringDecoder3.DecodeString(490695257)
                SharedState.strBoorsystemenArr(8) = Resources.StringDecoder.GetString(1261223935)
                SharedState.strBoorsystemenArr(9) = StringDecryptor.DecodeString(1261223742)
                SharedState.strBoorsystemenArr(10) = StringDecoder.Decode(490695216)
                SharedState.strBoorsystemenArr(11) = Resources.StringDecoder2.Decode(1261223836)
                SharedState.strBoorsystemenArr(12) = Resources.StringDecoder.GetString(1261223934)
                SharedState.strBoorsystemenArr(13) = StringDecryptor.DecodeString(1261223737)
                SharedState.strBoorsystemenArr(14) = StringDecoder.Decode(490695219)
                SharedState.strBoorsystemenArr(15) = Resources.StringDecoder2.Decode(1261223839)
                SharedState.strBoorsystemenArr(16) = Resources.StringDecoder.GetString(1261223929)
                SharedState.strBoorsystemenArr(17) = StringDecryptor.DecodeString(1261223736)
                SharedState.strBoorsystemenArr(18) = StringDecoder.Decode(490695218)
                SharedState.strBoorsystemenArr(19) = Resources.StringDecoder2.Decode(1261223838)
                SharedState.strBoorsystemenArr(20) = Resources.StringDecoder.GetString(1261223928)
                SharedState.strBoorsystemenArr(21) = StringDecryptor.DecodeString(1261223739)
                SharedState.strBoorsystemenArr(22) = StringDecoder.Decode(490695245)
                SharedState.strBoorsystemenArr(23) = Resources.StringDecoder2.Decode(1261223833)
                SharedState.strBoorsystemenArr(24) = Resources.StringDecoder.GetString(1261223135)
            Else
                ' This is the other fixed list, used when the registry value does not match. It is
                ' the same length, so the merge code below works the same for either list.
                SharedState.strBoorsystemenArr(0) = StringDecoder3.DecodeString(490695052)
                SharedState.strBoorsystemenArr(1) = Resources.StringDecoder.GetString(1261223931)
                SharedState.strBoorsystemenArr(2) = StringDecoder2.DecodeString(490695228)
                SharedState.strBoorsystemenArr(3) = Resources.StringDecoder2.Decode(1261223832)
                SharedState.strBoorsystemenArr(4) = Resources.StringDecoder3.GetString(1261223914)
                SharedState.strBoorsystemenArr(5) = StringDecoder.Decode(490695217)
                SharedState.strBoorsystemenArr(6) = Resources.CharTable.Decrypt(1261223922)
                SharedState.strBoorsystemenArr(7) = StringDecryptor.DecodeString(1261223738)
                SharedState.strBoorsystemenArr(8) = StringDecoder3.DecodeString(490695256)
                SharedState.strBoorsystemenArr(9) = Resources.CharTable.Decrypt(1261223933)
                SharedState.strBoorsystemenArr(10) = Resources.StringDecoder3.GetString(1261223925)
                SharedState.strBoorsystemenArr(11) = StringDecoder2.DecodeString(490695231)
                SharedState.strBoorsystemenArr(12) = StringDecoder3.DecodeString(490695259)
                SharedState.strBoorsystemenArr(13) = Resources.CharTable.Decrypt(1261223932)
                SharedState.strBoorsystemenArr(14) = Resources.StringDecoder3.GetString(1261223924)
                SharedState.strBoorsystemenArr(15) = StringDecoder2.DecodeString(490695230)
                SharedState.strBoorsystemenArr(16) = StringDecoder3.DecodeString(490695258)
                SharedState.strBoorsystemenArr(17) = Resources.CharTable.Decrypt(1261223935)
                SharedState.strBoorsystemenArr(18) = Resources.StringDecoder3.GetString(1261223927)
                SharedState.strBoorsystemenArr(19) = StringDecoder2.DecodeString(490695225)
                SharedState.strBoorsystemenArr(20) = StringDecoder3.DecodeString(490695253)
                SharedState.strBoorsystemenArr(21) = Resources.CharTable.Decrypt(1261223920)
                SharedState.strBoorsystemenArr(22) = Resources.StringDecoder3.GetString(1261223926)
                SharedState.strBoorsystemenArr(23) = StringDecoder2.DecodeString(490695229)
                SharedState.strBoorsystemenArr(24) = StringDecoder3.DecodeString(490695142)
            End If
        End If
        ' A project without SIKB2000Drillings leaves the list as seeded. Drillings with no
        ' DrillingLevels are skipped the same way.
        If project.SIKB2000Drillings IsNot Nothing Then
            For Each SIKB2000Drilling As EvraNo.B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings
                If SIKB2000Drilling.DrillingLevels IsNot Nothing Then
                    For Each DrillingLevel As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel In SIKB2000Drilling.DrillingLevels
                        ' The flag is reset for each level, so one level's match does not carry
                        ' over to the next level.
                        Dim BekendeBoor As Boolean
                        BekendeBoor = False
                        ' This is a linear search over the whole list. UBound is read again on
                        ' every call because the list may have grown while earlier levels were
                        ' processed.
                        For i As Integer = 0 To UBound(SharedState.strBoorsystemenArr)
                            If SharedState.strBoorsystemenArr(i) = DrillingLevel.DrillingSystem Then
                                BekendeBoor = True
                                ' Leaves the search at the first match, which is the same as an
                                ' Exit For, and lands on the check just below.
                                GoTo BekendeBoorGevonden
                            End If
                        Next
BekendeBoorGevonden:
                        If BekendeBoor = False Then
                            ' Grows the list by one slot and keeps its contents. For example,
                            ' UBound 24 becomes 25, and the new last slot starts out empty.
                            ReDim Preserve SharedState.strBoorsystemenArr(UBound(SharedState.strBoorsystemenArr) + 1)
                            ' Copies from the end toward the front so that each entry is moved
                            ' before it is overwritten. With UBound 25, i runs from 24 down to 1:
                            ' slot 24 goes to 25, and so on until slot 1 goes to 2. That frees
                            ' slot 1 and leaves slot 0 alone.
                            For i As Integer = UBound(SharedState.strBoorsystemenArr) - 1 To 1 Step -1
                                SharedState.strBoorsystemenArr(i + 1) = SharedState.strBoorsystemenArr(i)
                            Next
                            ' Unknown systems always go straight after the first entry. Several
                            ' new ones found in one pass therefore end up in reverse order of
                            ' discovery, with the last one found at index 1.
                            SharedState.strBoorsystemenArr(1) = DrillingLevel.DrillingSystem
                        End If
                    Next
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Compacts the level's three deviation slots, each a text plus a value. When a slot's text
    ''' equals a fixed value, the next slot's text and value are pulled forward into it, and the
    ''' slot they came from is reset to fixed values. The three steps run in a fixed order, and each
    ''' one sees the results of the steps before it.
    ''' </summary>
    Public Sub ShiftDeviationValues(ByVal level As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel)
        If level.DeviationDifferent1Text = StringDecryptor.DecodeString(1261222979) Then
            ' Text and value always move together, so each pair stays matched after the shift.
            level.DeviationDifferent1Text = level.DeviationDifferent2Text
            level.DeviationDifferent1 = level.DeviationDifferent2
            ' Once its content has moved up, slot 2 is overwritten with fixed text and value. This
            ' stops the same entry from appearing in two slots.
            level.DeviationDifferent2Text = Resources.StringDecoder3.GetString(1261222982)
            level.DeviationDifferent2 = StringDecoder3.DecodeString(490695052)
        End If
        ' This runs after the first step, so it tests slot 2 as that step left it. Slot 3 then
        ' moves up and is reset the same way.
        If level.DeviationDifferent2Text = StringDecoder2.DecodeString(490695055) Then
            level.DeviationDifferent2Text = level.DeviationDifferent3Text
            level.DeviationDifferent2 = level.DeviationDifferent3
            level.DeviationDifferent3Text = StringDecryptor.DecodeString(1261222979)
            level.DeviationDifferent3 = Resources.StringDecoder2.Decode(1261222983)
        End If
        ' Repeats the slot 1 test after slot 2 may have been refilled from slot 3. This lets an
        ' entry that began in slot 3 move all the way forward into slot 1 in a single call.
        If level.DeviationDifferent1Text = StringDecoder.Decode(490695054) Then
            level.DeviationDifferent1Text = level.DeviationDifferent2Text
            level.DeviationDifferent1 = level.DeviationDifferent2
            level.DeviationDifferent2Text = StringDecoder2.DecodeString(490695055)
            level.DeviationDifferent2 = Resources.CharTable.Decrypt(1261222980)
        End If
    End Sub
    ''' <summary>
    ''' Returns a number that selects the grab calculation, for a caller to branch on. If the form
    ''' has a GrabbingsCalculationMethod, that alone decides. Otherwise the plan's NumberOfGrabbings
    ''' decides. The possible results are 0, 1, 2 and 4.
    ''' </summary>
    Public Function GetGrabbingCount(batch As EvraNo.B2B6DataProjectSIKB1000Batch) As Integer
        'soort berekening
        Dim batchPlan As EvraNo.B2B6DataProjectSIKB1000BatchPlan
        Dim batchForm As EvraNo.B2B6DataProjectSIKB1000BatchForm
        ' Starts at 0, so a method text that matches none of the tests below gives 0.
        GetGrabbingCount = 0
        ' The members of both results are read without a Nothing check, so both calls must return
        ' an object.
        batchPlan = GetOrCreatePlan(batch)
        batchForm = GetOrCreateForm(batch)
        ' The plan is only consulted when no method has been set on the form.
        If batchForm.GrabbingsCalculationMethod Is Nothing Then
            ' Both tests in this branch always run. When both apply, the second one overwrites
            ' this 0 with 1.
            If batchPlan.NumberOfGrabbings = Resources.StringDecoder3.GetString(1261222982) Then
                GetGrabbingCount = 0
            End If
            If batchPlan.NumberOfGrabbings <> StringDecoder2.DecodeString(490695055) Then
                GetGrabbingCount = 1
            End If
        Else
            ' These tests are independent Ifs, not an ElseIf chain. If more than one matched, the
            ' last one to match would set the result.
            If batchForm.GrabbingsCalculationMethod = StringDecryptor.DecodeString(1261222978) Then
                GetGrabbingCount = 0
            End If
            If batchForm.GrabbingsCalculationMethod = StringDecoder.Decode(490695066) Then
                GetGrabbingCount = 1
            End If
            If batchForm.GrabbingsCalculationMethod = Resources.StringDecoder2.Decode(1261223400) Then
                GetGrabbingCount = 2
            End If
            If batchForm.GrabbingsCalculationMethod = Resources.StringDecoder.GetString(1261223354) Then
                GetGrabbingCount = 4
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns a table built fresh on each call, with two rows. Row 0 and row 1 of the same column
    ''' belong together. Column 0 is never assigned and stays Nothing, so real entries are in
    ''' columns 1 to 39.
    ''' </summary>
    Public Function BuildMethodTable() As String(,)
        ' VB array bounds are inclusive, so (1, 39) gives 2 rows by 40 columns.
        Dim arrBetekenissen(1, 39) As String

        ' Columns 1 to 4 and columns 5 to 8 use the same row-0 calls, so row-0 values repeat. Only
        ' row 1 differs between those columns.
        arrBetekenissen(0, 1) = StringDecryptor.DecodeString(1261223366)
        arrBetekenissen(1, 1) = StringDecoder3.DecodeString(490695252)
        arrBetekenissen(0, 2) = Resources.StringDecoder.GetString(1261223234)
        arrBetekenissen(1, 2) = StringDecoder2.DecodeString(490695224)
        arrBetekenissen(0, 3) = Resources.StringDecoder2.Decode(1261223381)
        arrBetekenissen(1, 3) = Resources.StringDecoder3.GetString(1261223921)

        arrBetekenissen(0, 4) = StringDecoder.Decode(490694808)
        arrBetekenissen(1, 4) = Resources.CharTable.Decrypt(1261223934)

        arrBetekenissen(0, 5) = StringDecryptor.DecodeString(1261223366)
        arrBetekenissen(1, 5) = StringDecoder3.DecodeString(490695255)
        arrBetekenissen(0, 6) = Resources.StringDecoder.GetString(1261223234)
        arrBetekenissen(1, 6) = StringDecoder2.DecodeString(490695227)
        arrBetekenissen(0, 7) = Resources.StringDecoder2.Decode(1261223381)
        arrBetekenissen(1, 7) = Resources.StringDecoder3.GetString(1261223212)
        arrBetekenissen(0, 8) = StringDecoder.Decode(490694808)
        arrBetekenissen(1, 8) = Resources.CharTable.Decrypt(1261223929)

        ' Column 9 has its own row-0 value. Columns 11 and 13 then share one row-0 value, and that
        ' value goes on to fill every odd column up to 39.
        arrBetekenissen(0, 9) = Resources.StringDecoder3.GetString(1261223920)
        arrBetekenissen(1, 9) = StringDecoder2.DecodeString(490694856)
        arrBetekenissen(0, 10) = StringDecoder3.DecodeString(490695254)
        arrBetekenissen(1, 10) = Resources.CharTable.Decrypt(1261223928)
        arrBetekenissen(0, 11) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 11) = StringDecoder2.DecodeString(490695226)

        ' From column 12 to column 38, every even column gets this same row-0 value. This is why
        ' row 0 alone cannot tell these columns apart.
        arrBetekenissen(0, 12) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 12) = Resources.CharTable.Decrypt(1261223931)
        arrBetekenissen(0, 13) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 13) = StringDecoder2.DecodeString(490695221)
        arrBetekenissen(0, 14) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 14) = Resources.CharTable.Decrypt(1261223930)
        arrBetekenissen(0, 15) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 15) = StringDecoder2.DecodeString(490695220)
        arrBetekenissen(0, 16) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 16) = Resources.CharTable.Decrypt(1261223813)
        arrBetekenissen(0, 17) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 17) = StringDecoder2.DecodeString(490695223)
        arrBetekenissen(0, 18) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 18) = Resources.CharTable.Decrypt(1261223812)
        arrBetekenissen(0, 19) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 19) = StringDecoder2.DecodeString(490695222)

        arrBetekenissen(0, 20) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 20) = Resources.CharTable.Decrypt(1261223815)
        arrBetekenissen(0, 21) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 21) = StringDecoder2.DecodeString(490695217)
        arrBetekenissen(0, 22) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 22) = Resources.CharTable.Decrypt(1261223814)
        arrBetekenissen(0, 23) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 23) = StringDecoder2.DecodeString(490695216)
        arrBetekenissen(0, 24) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 24) = Resources.CharTable.Decrypt(1261223809)
        arrBetekenissen(0, 25) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 25) = StringDecoder2.DecodeString(490695219)
        arrBetekenissen(0, 26) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 26) = Resources.CharTable.Decrypt(1261223808)
        arrBetekenissen(0, 27) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 27) = StringDecoder2.DecodeString(490695218)
        arrBetekenissen(0, 28) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 28) = Resources.CharTable.Decrypt(1261223811)
        arrBetekenissen(0, 29) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 29) = StringDecoder2.DecodeString(490695245)
        arrBetekenissen(0, 30) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 30) = Resources.CharTable.Decrypt(1261223810)
        arrBetekenissen(0, 31) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 31) = StringDecoder2.DecodeString(490695244)
        arrBetekenissen(0, 32) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 32) = Resources.CharTable.Decrypt(1261223821)
        arrBetekenissen(0, 33) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 33) = StringDecoder2.DecodeString(490695247)
        arrBetekenissen(0, 34) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 34) = Resources.CharTable.Decrypt(1261223820)
        arrBetekenissen(0, 35) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 35) = StringDecoder2.DecodeString(490695246)
        arrBetekenissen(0, 36) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 36) = Resources.CharTable.Decrypt(1261223823)
        arrBetekenissen(0, 37) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 37) = StringDecoder2.DecodeString(490695241)
        arrBetekenissen(0, 38) = StringDecoder3.DecodeString(490695249)
        arrBetekenissen(1, 38) = Resources.CharTable.Decrypt(1261223822)
        arrBetekenissen(0, 39) = Resources.StringDecoder3.GetString(1261223923)
        arrBetekenissen(1, 39) = StringDecoder2.DecodeString(490695240)

        Return arrBetekenissen
    End Function
    ''' <summary>
    ''' Overwrites slots 0 to 8 of the shared method array each time it runs. It does not ReDim, so
    ''' the array must already have an upper bound of at least 8. Otherwise the first write past the
    ''' end throws.
    ''' </summary>
    Public Sub FillInspectionMethods()
        SharedState.arrPartijkeuringMethode(0) = Resources.CharTable.Decrypt(1261222980)
        SharedState.arrPartijkeuringMethode(1) = StringDecryptor.DecodeString(1261223877)
        SharedState.arrPartijkeuringMethode(2) = StringDecoder3.DecodeString(490695251)
        SharedState.arrPartijkeuringMethode(3) = Resources.StringDecoder.GetString(1261223930)
        SharedState.arrPartijkeuringMethode(4) = StringDecoder2.DecodeString(490695242)
        SharedState.arrPartijkeuringMethode(5) = Resources.StringDecoder2.Decode(1261223834)
        SharedState.arrPartijkeuringMethode(6) = Resources.StringDecoder3.GetString(1261223922)
        SharedState.arrPartijkeuringMethode(7) = StringDecoder.Decode(490695247)
        SharedState.arrPartijkeuringMethode(8) = Resources.CharTable.Decrypt(1261223817)
    End Sub
    ''' <summary>
    ''' Parses both strings as numbers and returns value times code divided by 1000, as text. For
    ''' example, if ParseNumber gives 250 and 50, the result is 250 × 50 / 1000 = 12.5, returned as
    ''' "12.5". If the guard conditions fail, the fixed default string set below is returned
    ''' instead.
    ''' </summary>
    Public Function ConvertDeviationValue(ByVal value As String, ByVal code As String) As String
        ' A Double starts at 0. An input whose parse is skipped therefore counts as 0 if the
        ' product is still computed.
        Dim high As Double
        Dim diameter As Double
        ' This is the result when the final test fails, so the caller gets this fixed string
        ' instead of a number.
        ConvertDeviationValue = StringDecoder.Decode(490695054)
        If value <> StringDecoder3.DecodeString(490695052) Then
            high = ParseNumber(value, -1)
        End If
        If code <> Resources.StringDecoder2.Decode(1261222983) Then
            diameter = ParseNumber(code, -1)
        End If
        ' VB's And evaluates both comparisons every time. The product is only formed when both
        ' tests pass.
        If value <> Resources.CharTable.Decrypt(1261222980) And code <> StringDecoder3.DecodeString(490695052) Then
            ' CStr formats the Double using the current culture, so the decimal separator depends
            ' on the device's regional settings.
            ConvertDeviationValue = CStr(high * diameter / 1000)
        End If
    End Function
End Module
End Namespace

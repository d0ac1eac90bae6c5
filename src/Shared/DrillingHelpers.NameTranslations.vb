Imports [Shared].SharedState

Namespace [Shared]
Partial Friend Module DrillingHelpers

    ''' <summary>
    ''' Maps a layer label to its counterpart by testing the input against seven decoded strings,
    ''' each with its own decoded result. The If blocks are independent rather than chained with
    ''' ElseIf, so every comparison always runs, and if more than one matched, the last matching
    ''' block would decide the result.
    ''' </summary>
    Public Function TranslateLayerName(ByVal strValue As String) As String
        ' Fallback result, returned unchanged when the input matches none of the seven strings
        ' below. Callers therefore always get a decoded value back, never the input itself.
        Dim strResult As String = Resources.CharTable.Decrypt(1261222980)
        ' Each test decodes both strings on every call, so the cost grows with the number of
        ' branches. New pairs can be added as further independent If blocks in the same style.
        If strValue = Resources.StringDecoder.GetString(1261223916) Then
            strResult = StringDecryptor.DecodeString(1261223724)
        End If
        If strValue = StringDecoder2.DecodeString(490695212) Then
            strResult = StringDecoder3.DecodeString(490695422)
        End If
        If strValue = Resources.StringDecoder2.Decode(1261223821) Then
            strResult = Resources.StringDecoder.GetString(1261223919)
        End If
        If strValue = Resources.StringDecoder3.GetString(1261223909) Then
            strResult = StringDecoder2.DecodeString(490695215)
        End If
        If strValue = StringDecoder.Decode(490695201) Then
            strResult = Resources.StringDecoder2.Decode(1261223820)
        End If
        If strValue = Resources.CharTable.Decrypt(1261223906) Then
            strResult = Resources.StringDecoder3.GetString(1261223908)
        End If
        If strValue = StringDecryptor.DecodeString(1261223727) Then
            strResult = StringDecoder.Decode(490695200)
        End If
        ' Only one decoded string survives to here: the fallback, or the result of the last
        ' matching test.
        Return strResult
    End Function

    ''' <summary>
    ''' Same lookup pattern as TranslateLayerName, with three candidate drilling labels. An input
    ''' matching none of them yields the decoded fallback set on the next line.
    ''' </summary>
    Public Function TranslateDrillingName(ByVal strValue As String) As String
        Dim strResult As String = Resources.StringDecoder2.Decode(1261222983)
        If strValue = Resources.CharTable.Decrypt(1261223917) Then
            strResult = Resources.StringDecoder3.GetString(1261223911)
        End If
        If strValue = StringDecryptor.DecodeString(1261223726) Then
            strResult = StringDecoder.Decode(490695203)
        End If
        If strValue = StringDecoder3.DecodeString(490695237) Then
            strResult = Resources.CharTable.Decrypt(1261223916)
        End If
        ' With three independent If blocks, a later match overwrites an earlier one, so their
        ' order matters only if two tests can match the same input.
        Return strResult
    End Function

    ''' <summary>
    ''' Material labels use the same scheme: a decoded fallback, overwritten by up to three
    ''' independent equality tests against decoded strings.
    ''' </summary>
    Public Function TranslateMaterialName(ByVal strValue As String) As String
        Dim strResult As String = StringDecoder3.DecodeString(490695052)
        If strValue = Resources.StringDecoder2.Decode(1261223823) Then
            strResult = Resources.StringDecoder.GetString(1261223918)
        End If
        If strValue = Resources.StringDecoder3.GetString(1261223910) Then
            strResult = StringDecoder2.DecodeString(490694891)
        End If
        If strValue = StringDecoder.Decode(490695202) Then
            strResult = Resources.StringDecoder2.Decode(1261223822)
        End If
        Return strResult
    End Function

    ''' <summary>
    ''' Level labels use the same scheme: a decoded fallback, replaced when the input equals one of
    ''' three decoded strings.
    ''' </summary>
    Public Function TranslateLevelName(ByVal strValue As String) As String
        Dim strResult As String = StringDecoder.Decode(490695054)
        If strValue = StringDecoder3.DecodeString(490695236) Then
            strResult = Resources.CharTable.Decrypt(1261223919)
        End If
        If strValue = Resources.StringDecoder.GetString(1261223913) Then
            strResult = StringDecryptor.DecodeString(1261223721)
        End If
        If strValue = StringDecoder2.DecodeString(490695214) Then
            strResult = StringDecoder3.DecodeString(490695239)
        End If
        Return strResult
    End Function

    ''' <summary>
    ''' Formation labels use the same scheme: a decoded fallback and three independent equality
    ''' tests, each supplying its own decoded replacement.
    ''' </summary>
    Public Function TranslateFormationName(ByVal strValue As String) As String
        Dim strResult As String = StringDecoder2.DecodeString(490695055)
        If strValue = StringDecoder.Decode(490695229) Then
            strResult = Resources.StringDecoder2.Decode(1261223817)
        End If
        If strValue = Resources.CharTable.Decrypt(1261223918) Then
            strResult = Resources.StringDecoder3.GetString(1261223905)
        End If
        If strValue = StringDecryptor.DecodeString(1261223720) Then
            strResult = StringDecoder.Decode(490695228)
        End If
        Return strResult
    End Function

    ''' <summary>
    ''' Builds the shared list of special layer materials, then merges in every material used by the
    ''' project's drilling levels that is not already in the list. The list lives outside this
    ''' method, so it persists between calls and keeps materials added by earlier projects.
    ''' </summary>
    Public Sub LoadSpecialLayers(ByVal pProject As EvraNo.B2B6DataProject)
        Dim blnAdded As Boolean
        Dim sikB2000Drilling As EvraNo.B2B6DataProjectSIKB2000Drilling
        Dim pLevel As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel
        Dim i As Integer, y As Integer
        ' The built-in list is filled only while slot 0 is still Nothing, so the 44 defaults are
        ' loaded once. Later calls skip straight to the merge and keep anything added before.
        If strBijzondereLagenArr(0) Is Nothing Then
            ' ReDim without Preserve makes a fresh array with indexes 0 through 43, exactly
            ' matching the 44 assignments in either branch below.
            ReDim strBijzondereLagenArr(43)
            ' A registry value, compared with a decoded string, chooses which of the two 44-entry
            ' lists fills the array. Any other value, including a missing one, takes the Else
            ' branch.
            If ReadRegistryValue(StringDecryptor.DecodeString(1261223723)) = Resources.StringDecoder.GetString(1261223912) Then
                strBijzondereLagenArr(0) = Resources.StringDecoder3.GetString(1261222982)
                strBijzondereLagenArr(1) = StringDecoder.Decode(490695231)
                strBijzondereLagenArr(2) = Resources.CharTable.Decrypt(1261223913)
                strBijzondereLagenArr(3) = StringDecryptor.DecodeString(1261223722)
                strBijzondereLagenArr(4) = StringDecoder3.DecodeString(490695238)
                strBijzondereLagenArr(5) = Resources.StringDecoder.GetString(1261223915)
                strBijzondereLagenArr(6) = StringDecoder2.DecodeString(490695208)
                strBijzondereLagenArr(7) = Resources.StringDecoder2.Decode(1261223816)
                strBijzondereLagenArr(8) = Resources.StringDecoder3.GetString(1261223904)
                strBijzondereLagenArr(9) = StringDecoder2.DecodeString(490695211)
                strBijzondereLagenArr(10) = StringDecoder3.DecodeString(490695021)
                strBijzondereLagenArr(11) = Resources.CharTable.Decrypt(1261223912)
                strBijzondereLagenArr(12) = Resources.StringDecoder3.GetString(1261223907)
                strBijzondereLagenArr(13) = StringDecoder2.DecodeString(490695210)
                strBijzondereLagenArr(14) = StringDecoder3.DecodeString(490695233)
                strBijzondereLagenArr(15) = Resources.CharTable.Decrypt(1261223915)
                strBijzondereLagenArr(16) = Resources.StringDecoder3.GetString(1261223089)
                strBijzondereLagenArr(17) = StringDecoder2.DecodeString(490695205)
                strBijzondereLagenArr(18) = StringDecoder3.DecodeString(490695232)
                strBijzondereLagenArr(19) = Resources.CharTable.Decrypt(1261223914)
                strBijzondereLagenArr(20) = Resources.StringDecoder3.GetString(1261223906)
                strBijzondereLagenArr(21) = StringDecoder2.DecodeString(490695204)
                strBijzondereLagenArr(22) = StringDecoder3.DecodeString(490695235)
                strBijzondereLagenArr(23) = Resources.CharTable.Decrypt(1261223925)
                strBijzondereLagenArr(24) = Resources.StringDecoder3.GetString(1261223230)
                strBijzondereLagenArr(25) = StringDecoder2.DecodeString(490695207)
                strBijzondereLagenArr(26) = StringDecoder3.DecodeString(490695234)
                strBijzondereLagenArr(27) = Resources.CharTable.Decrypt(1261223924)
                strBijzondereLagenArr(28) = Resources.StringDecoder3.GetString(1261223917)
                strBijzondereLagenArr(29) = StringDecoder2.DecodeString(490695206)
                strBijzondereLagenArr(30) = StringDecoder3.DecodeString(490695261)
                strBijzondereLagenArr(31) = Resources.CharTable.Decrypt(1261223927)
                strBijzondereLagenArr(32) = Resources.StringDecoder3.GetString(1261223916)
                strBijzondereLagenArr(33) = StringDecoder2.DecodeString(490695201)
                strBijzondereLagenArr(34) = StringDecoder3.DecodeString(490695260)
                strBijzondereLagenArr(35) = Resources.CharTable.Decrypt(1261223926)
                strBijzondereLagenArr(36) = Resources.StringDecoder3.GetString(1261223225)
                strBijzondereLagenArr(37) = StringDecoder2.DecodeString(490695200)
                strBijzondereLagenArr(38) = StringDecoder3.DecodeString(490695263)
                strBijzondereLagenArr(39) = Resources.CharTable.Decrypt(1261223211)
                strBijzondereLagenArr(40) = Resources.StringDecoder3.GetString(1261223919)
                strBijzondereLagenArr(41) = StringDecoder2.DecodeString(490695203)
                strBijzondereLagenArr(42) = StringDecoder3.DecodeString(490695262)
                strBijzondereLagenArr(43) = Resources.CharTable.Decrypt(1261223109)
            Else
                ' Second variant of the list, with the same slot count so the merge below works
                ' the same way for either choice.
                strBijzondereLagenArr(0) = StringDecoder.Decode(490695054)
                strBijzondereLagenArr(1) = Resources.CharTable.Decrypt(1261223921)
                strBijzondereLagenArr(2) = StringDecryptor.DecodeString(1261223732)
                strBijzondereLagenArr(3) = StringDecoder3.DecodeString(490695021)
                strBijzondereLagenArr(4) = Resources.StringDecoder.GetString(1261223914)
                strBijzondereLagenArr(5) = StringDecoder2.DecodeString(490695202)
                strBijzondereLagenArr(6) = Resources.StringDecoder2.Decode(1261223819)
                strBijzondereLagenArr(7) = Resources.StringDecoder3.GetString(1261223918)
                strBijzondereLagenArr(8) = StringDecoder.Decode(490695230)
                strBijzondereLagenArr(9) = Resources.StringDecoder2.Decode(1261223818)
                strBijzondereLagenArr(10) = Resources.StringDecoder.GetString(1261223925)
                strBijzondereLagenArr(11) = StringDecryptor.DecodeString(1261223735)
                strBijzondereLagenArr(12) = StringDecoder.Decode(490695225)
                strBijzondereLagenArr(13) = Resources.StringDecoder2.Decode(1261223829)
                strBijzondereLagenArr(14) = Resources.StringDecoder.GetString(1261223924)
                strBijzondereLagenArr(15) = StringDecryptor.DecodeString(1261223734)
                strBijzondereLagenArr(16) = StringDecoder.Decode(490695224)
                strBijzondereLagenArr(17) = Resources.StringDecoder2.Decode(1261223828)
                strBijzondereLagenArr(18) = Resources.StringDecoder.GetString(1261223927)
                strBijzondereLagenArr(19) = StringDecryptor.DecodeString(1261223729)
                strBijzondereLagenArr(20) = StringDecoder.Decode(490695227)
                strBijzondereLagenArr(21) = Resources.StringDecoder2.Decode(1261223831)
                strBijzondereLagenArr(22) = Resources.StringDecoder.GetString(1261223926)
                strBijzondereLagenArr(23) = StringDecryptor.DecodeString(1261223728)
                strBijzondereLagenArr(24) = StringDecoder.Decode(490695226)
                strBijzondereLagenArr(25) = Resources.StringDecoder2.Decode(1261223830)
                strBijzondereLagenArr(26) = Resources.StringDecoder.GetString(1261223921)
                strBijzondereLagenArr(27) = StringDecryptor.DecodeString(1261223731)
                strBijzondereLagenArr(28) = StringDecoder.Decode(490695221)
                strBijzondereLagenArr(29) = Resources.StringDecoder2.Decode(1261223825)
                strBijzondereLagenArr(30) = Resources.StringDecoder.GetString(1261223920)
                strBijzondereLagenArr(31) = StringDecryptor.DecodeString(1261223730)
                strBijzondereLagenArr(32) = StringDecoder.Decode(490695220)
                strBijzondereLagenArr(33) = Resources.StringDecoder2.Decode(1261223824)
                strBijzondereLagenArr(34) = Resources.StringDecoder.GetString(1261223922)
                strBijzondereLagenArr(35) = StringDecryptor.DecodeString(1261223741)
                strBijzondereLagenArr(36) = StringDecoder.Decode(490695223)
                strBijzondereLagenArr(37) = Resources.StringDecoder2.Decode(1261223827)
                strBijzondereLagenArr(38) = Resources.StringDecoder.GetString(1261223933)
                strBijzondereLagenArr(39) = StringDecryptor.DecodeString(1261223740)
                strBijzondereLagenArr(40) = StringDecoder.Decode(490695222)
                strBijzondereLagenArr(41) = Resources.StringDecoder2.Decode(1261223826)
                strBijzondereLagenArr(42) = Resources.StringDecoder.GetString(1261223932)
                strBijzondereLagenArr(43) = StringDecryptor.DecodeString(1261223109)
            End If
        End If
        ' The list stays filled even if the next check returns early, because the fill above has
        ' already run.
        blnAdded = False
        ' A project without drillings has nothing to merge, so the method stops here.
        If pProject.SIKB2000Drillings Is Nothing Then
            Return
        End If
        For Each sikB2000Drilling In pProject.SIKB2000Drillings
            ' Drillings without a level collection are skipped rather than iterated.
            If sikB2000Drilling.DrillingLevels IsNot Nothing Then
                For Each pLevel In sikB2000Drilling.DrillingLevels
                    ' The flag is reset for each level, so one level's match never suppresses the
                    ' insertion of the next level's material.
                    blnAdded = False
                    ' Linear scan over the whole current array, including entries inserted earlier
                    ' in this same call. A material that appears in several levels is therefore
                    ' added only once.
                    For i = 0 To UBound(strBijzondereLagenArr)
                        ' Exact string equality is used, so materials that differ only in spelling
                        ' or case count as distinct entries.
                        If strBijzondereLagenArr(i) = pLevel.ParticularLayerMaterial Then
                            blnAdded = True
                            Exit For
                        End If
                    Next
                    ' When no slot matched and the level has a material set, the material is new
                    ' and gets inserted near the front of the list.
                    If Not blnAdded AndAlso Not String.IsNullOrEmpty(pLevel.ParticularLayerMaterial) Then
                        ' Grows the array by one slot and keeps the existing contents, leaving the
                        ' new last slot empty for the shift below.
                        ReDim Preserve strBijzondereLagenArr(UBound(strBijzondereLagenArr) + 1)
                        ' Shifts entries 1 through the old last index up by one, working downward
                        ' so that no value is overwritten before it has been copied. For example,
                        ' with 44 entries, the array grows to indexes 0 through 44, y runs from 43
                        ' down to 1, slots 1 to 43 move to 2 to 44, and slot 1 is freed.
                        For y = UBound(strBijzondereLagenArr) - 1 To 1 Step -1
                            strBijzondereLagenArr(y + 1) = strBijzondereLagenArr(y)
                        Next
                        ' The new material goes into slot 1, so slot 0 always keeps its built-in
                        ' first entry. Newly found materials appear just after it, with the most
                        ' recently found one first.
                        strBijzondereLagenArr(1) = pLevel.ParticularLayerMaterial
                    End If
                Next
            End If
        Next
    End Sub
End Module
End Namespace

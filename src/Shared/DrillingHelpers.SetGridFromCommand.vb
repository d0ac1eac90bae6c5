Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    ''' Sets SharedState.objPos.Grid to a numeric grid code chosen by comparing the command against
    ''' a long run of decoded strings. Every test runs in order, with no Else and no early exit. So
    ''' when several tests match, the assignment from the last matching test is the one that stays.
    ''' When no test matches, Grid keeps whatever value it had before the call, so this method never
    ''' resets the grid for unknown input.
    ''' </summary>
    Public Sub SetGridFromCommand(ByVal command As String)

        ' A new License instance is created on each call and is local to this method. Its key is
        ' set below and nothing else here uses it.
        Dim license As GpsToolsNET.License = New GpsToolsNET.License()

        ' The key comes from the same kind of integer-indexed decoder lookup as the command
        ' strings, so the key text never appears in this source.
        license.LicenseKey = StringDecoder2.DecodeString(490695258)

        ' This is the only prefix test. Mid starts at position 1 and takes seven characters, so
        ' any command that begins with the decoded text selects grid 0, whatever follows it. A
        ' later exact-match test on the full command can still overwrite that 0.
        If Mid(command, 1, 7) = Resources.StringDecoder.GetString(1261223749) Then
            SharedState.objPos.Grid = 0
        End If

        ' From here on, every test needs the whole command to equal the decoded string. Partial or
        ' padded commands fall through and leave Grid unchanged.
        If command = StringDecoder3.DecodeString(490695549) Then
            SharedState.objPos.Grid = 28
        End If

        ' Each comparison decodes its string afresh on every call, and nothing is cached. Calling
        ' this method runs dozens of decoder lookups, even after a match has already been found.
        If command = Resources.StringDecoder3.GetString(1261223824) Then
            SharedState.objPos.Grid = 1
        End If

        If command = Resources.StringDecoder2.Decode(1261223781) Then
            SharedState.objPos.Grid = 2
        End If

        If command = StringDecoder2.DecodeString(490695488) Then
            SharedState.objPos.Grid = 13
        End If

        If command = Resources.CharTable.Decrypt(1261223855) Then
            SharedState.objPos.Grid = 15
        End If

        If command = StringDecoder2.DecodeString(490695253) Then
            SharedState.objPos.Grid = 16
        End If

        If command = Resources.CharTable.Decrypt(1261223854) Then
            SharedState.objPos.Grid = 17
        End If

        If command = StringDecoder2.DecodeString(490695252) Then
            SharedState.objPos.Grid = 18
        End If

        If command = Resources.CharTable.Decrypt(1261223849) Then
            SharedState.objPos.Grid = 19
        End If

        If command = StringDecoder2.DecodeString(490695255) Then
            SharedState.objPos.Grid = 22
        End If

        If command = Resources.CharTable.Decrypt(1261223848) Then
            SharedState.objPos.Grid = 53
        End If

        If command = StringDecoder2.DecodeString(490695254) Then
            SharedState.objPos.Grid = 47
        End If

        If command = Resources.CharTable.Decrypt(1261223851) Then
            SharedState.objPos.Grid = 48
        End If

        If command = StringDecoder2.DecodeString(490695249) Then
            SharedState.objPos.Grid = 49
        End If

        ' The mapping is many-to-one. Different command strings can assign the same Grid value, as
        ' 13 is assigned here and by several other tests. Two commands can therefore be different
        ' yet lead to identical positioning behaviour.
        If command = Resources.CharTable.Decrypt(1261223571) Then
            SharedState.objPos.Grid = 9
        End If

        If command = StringDecoder2.DecodeString(490695248) Then
            SharedState.objPos.Grid = 10
        End If

        If command = Resources.CharTable.Decrypt(1261223850) Then
            SharedState.objPos.Grid = 11
        End If

        If command = StringDecoder2.DecodeString(490695251) Then
            SharedState.objPos.Grid = 12
        End If

        If command = Resources.CharTable.Decrypt(1261223570) Then
            SharedState.objPos.Grid = 13
        End If

        If command = StringDecoder2.DecodeString(490695250) Then
            SharedState.objPos.Grid = 23
        End If

        If command = Resources.CharTable.Decrypt(1261223861) Then
            SharedState.objPos.Grid = 24
        End If

        If command = StringDecoder2.DecodeString(490695277) Then
            SharedState.objPos.Grid = 25
        End If

        If command = Resources.CharTable.Decrypt(1261223860) Then
            SharedState.objPos.Grid = 26
        End If

        If command = StringDecoder2.DecodeString(490695276) Then
            SharedState.objPos.Grid = 45
        End If

        If command = Resources.CharTable.Decrypt(1261223863) Then
            SharedState.objPos.Grid = 46
        End If

        If command = StringDecoder2.DecodeString(490695279) Then
            SharedState.objPos.Grid = 27
        End If

        If command = Resources.CharTable.Decrypt(1261223862) Then
            SharedState.objPos.Grid = 29
        End If

        ' Grid 28 is also reached from several other tests. If you change what 28 means, you
        ' change it for all of those commands together.
        If command = StringDecoder2.DecodeString(490695278) Then
            SharedState.objPos.Grid = 28
        End If

        If command = Resources.CharTable.Decrypt(1261223570) Then
            SharedState.objPos.Grid = 13
        End If

        If command = StringDecoder2.DecodeString(490695273) Then
            SharedState.objPos.Grid = 3
        End If

        If command = Resources.StringDecoder.GetString(1261223835) Then
            SharedState.objPos.Grid = 28
        End If

        ' This test draws its string from a different decoder than its neighbours. The integer
        ' passed in only has meaning for that particular decoder, so the same number may yield
        ' different text in another decoder.
        If command = StringDecoder.Decode(490695276) Then
            SharedState.objPos.Grid = 4
        End If

        If command = Resources.StringDecoder3.GetString(1261223827) Then
            SharedState.objPos.Grid = 35
        End If

        If command = StringDecoder3.DecodeString(490695288) Then
            SharedState.objPos.Grid = 36
        End If

        If command = Resources.StringDecoder3.GetString(1261223826) Then
            SharedState.objPos.Grid = 14
        End If

        If command = StringDecoder3.DecodeString(490695291) Then
            SharedState.objPos.Grid = 21
        End If

        If command = Resources.StringDecoder3.GetString(1261223837) Then
            SharedState.objPos.Grid = 20
        End If

        If command = StringDecoder3.DecodeString(490695290) Then
            SharedState.objPos.Grid = 34
        End If

        If command = Resources.StringDecoder3.GetString(1261223567) Then
            SharedState.objPos.Grid = 28
        End If

        If command = StringDecoder3.DecodeString(490695285) Then
            SharedState.objPos.Grid = 13
        End If

        If command = Resources.StringDecoder3.GetString(1261223836) Then
            SharedState.objPos.Grid = 37
        End If

        If command = StringDecoder3.DecodeString(490695284) Then
            SharedState.objPos.Grid = 38
        End If

        If command = Resources.StringDecoder3.GetString(1261223563) Then
            SharedState.objPos.Grid = 39
        End If

        If command = StringDecoder3.DecodeString(490695287) Then
            SharedState.objPos.Grid = 40
        End If

        If command = Resources.StringDecoder3.GetString(1261223839) Then
            SharedState.objPos.Grid = 41
        End If

        If command = StringDecoder3.DecodeString(490695286) Then
            SharedState.objPos.Grid = 42
        End If

        If command = Resources.StringDecoder3.GetString(1261223562) Then
            SharedState.objPos.Grid = 43
        End If

        If command = StringDecoder3.DecodeString(490695281) Then
            SharedState.objPos.Grid = 44
        End If

        If command = Resources.StringDecoder3.GetString(1261223567) Then
            SharedState.objPos.Grid = 28
        End If

        If command = StringDecoder3.DecodeString(490695549) Then
            SharedState.objPos.Grid = 1
        End If

        ' Only this test uses StringDecryptor. If you add a command, reuse whichever decoder
        ' produced the string you want to match.
        If command = StringDecryptor.DecodeString(1261223908) Then
            SharedState.objPos.Grid = 6
        End If

        If command = Resources.CharTable.Decrypt(1261223857) Then
            SharedState.objPos.Grid = 51
        End If

        If command = StringDecoder2.DecodeString(490695272) Then
            SharedState.objPos.Grid = 50
        End If

        If command = Resources.CharTable.Decrypt(1261223582) Then
            SharedState.objPos.Grid = 7
        End If

        If command = StringDecoder.Decode(490695278) Then
            SharedState.objPos.Grid = 8
        End If

        If command = Resources.StringDecoder3.GetString(1261223838) Then
            SharedState.objPos.Grid = 31
        End If

        If command = StringDecoder3.DecodeString(490695541) Then
            SharedState.objPos.Grid = 30
        End If

        ' This is the final test, so its assignment of 1 overrides any earlier test that matched
        ' the same command. For example, if a command met both the prefix test and this one, Grid
        ' would end at 1, not 0.
        If command = Resources.StringDecoder3.GetString(1261223833) Then
            SharedState.objPos.Grid = 1
        End If

    End Sub

End Module
End Namespace

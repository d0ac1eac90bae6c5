Option Explicit On

Namespace [Shared]
Partial Module DrillingHelpers

    '-----------------------------------------------------------------
    ' ﾄｸｲ外字換え
    '-----------------------------------------------------------------
    Public Function DecodeString(ByVal primaryIntensity As String, ByVal primaryColour As String, _
    ByVal secondaryIntensity As String, ByVal secondaryColour As String) As String

        ' The result starts from a fixed base value, and each matching test below appends one
        ' piece. The output is the base followed by the pieces in test order: primaryIntensity, then primaryColour,
        ' then the conditional piece, then secondaryIntensity and secondaryColour.
        Dim result As String

        result = Global.Resources.CharTable.Decrypt(1261222980)
        ' Each test is a separate If, not an ElseIf, so several tests can fire. Every match
        ' appends its own piece, and none replaces an earlier one.
        If primaryIntensity = Global.Resources.StringDecoder.GetString(1261223896) Then
            result += Global.Resources.StringDecoder3.GetString(1261223895)
        End If

        If primaryIntensity = StringDecoder3.DecodeString(490694895) Then
            result += Global.Resources.StringDecoder2.Decode(1261223211)
        End If

        If primaryColour = StringDecryptor.DecodeString(1261223079) Then
            result += StringDecoder2.DecodeString(490694826)
        End If

        If primaryColour = Global.Resources.CharTable.Decrypt(1261223898) Then
            result += Global.Resources.StringDecoder.GetString(1261223899)
        End If

        If primaryColour = StringDecoder.Decode(490695209) Then
            result += StringDecoder3.DecodeString(490695218)
        End If

        If primaryColour = Global.Resources.StringDecoder3.GetString(1261223894) Then
            result += StringDecryptor.DecodeString(1261223718)
        End If

        If primaryColour = Global.Resources.StringDecoder2.Decode(1261223813) Then
            result += Global.Resources.CharTable.Decrypt(1261223909)
        End If

        If primaryColour = StringDecoder2.DecodeString(490695005) Then
            result += StringDecoder.Decode(490694796)
        End If

        If primaryColour = Global.Resources.StringDecoder.GetString(1261223083) Then
            result += Global.Resources.StringDecoder3.GetString(1261223889)
        End If

        If primaryColour = StringDecoder3.DecodeString(490695245) Then
            result += Global.Resources.StringDecoder2.Decode(1261223072)
        End If

        If primaryColour = StringDecryptor.DecodeString(1261223075) Then
            result += StringDecoder2.DecodeString(490694892)
        End If

        If primaryColour = Global.Resources.CharTable.Decrypt(1261223064) Then
            result += Global.Resources.StringDecoder.GetString(1261223898)
        End If

        ' A piece is appended when primaryColour differs from one fixed value and secondaryIntensity or secondaryColour differs
        ' from its own fixed value. If primaryColour equals its value, nothing is added whatever secondaryIntensity and
        ' secondaryColour are. If primaryColour differs but secondaryIntensity and secondaryColour both equal theirs, the piece is skipped
        ' as well.
        If primaryColour <> StringDecoder.Decode(490695054) _
            And (secondaryIntensity <> StringDecryptor.DecodeString(1261222979) _
            Or secondaryColour <> Global.Resources.StringDecoder.GetString(1261222976)) Then

            result += StringDecryptor.DecodeString(1261223117)
        End If

        ' The secondaryIntensity pieces land after the conditional piece, so reordering these blocks changes
        ' the output string.
        If secondaryIntensity = Global.Resources.StringDecoder2.Decode(1261223210) Then
            result += Global.Resources.CharTable.Decrypt(1261223205)
        End If

        If secondaryIntensity = StringDecoder2.DecodeString(490694983) Then
            result += StringDecoder.Decode(490695031)
        End If

        ' This appends the same call that DecodeKey returns on its first match, so that key maps
        ' back.
        If secondaryColour = Global.Resources.StringDecoder.GetString(1261223909) Then
            result += Global.Resources.StringDecoder3.GetString(1261223363)
        End If

        If secondaryColour = StringDecoder3.DecodeString(490695244) Then
            result += Global.Resources.StringDecoder2.Decode(1261223812)
        End If

        If secondaryColour = StringDecryptor.DecodeString(1261223078) Then
            result += StringDecoder2.DecodeString(490694824)
        End If

        If secondaryColour = Global.Resources.CharTable.Decrypt(1261223067) Then
            result += Global.Resources.StringDecoder.GetString(1261223908)
        End If

        If secondaryColour = StringDecoder.Decode(490694797) Then
            result += StringDecoder3.DecodeString(490694905)
        End If

        If secondaryColour = Global.Resources.StringDecoder3.GetString(1261223362) Then
            result += StringDecryptor.DecodeString(1261223087)
        End If

        If secondaryColour = Global.Resources.StringDecoder2.Decode(1261223085) Then
            result += Global.Resources.CharTable.Decrypt(1261223229)
        End If

        If secondaryColour = StringDecoder2.DecodeString(490695190) Then
            result += StringDecoder.Decode(490694897)
        End If

        If secondaryColour = Global.Resources.StringDecoder.GetString(1261223911) Then
            result += Global.Resources.StringDecoder3.GetString(1261223891)
        End If

        If secondaryColour = StringDecoder3.DecodeString(490695247) Then
            result += Global.Resources.StringDecoder2.Decode(1261223815)
        End If

        ' When no test matches, the caller gets only the base value.
        Return result

    End Function

    '-----------------------------------------------------------------
    ' ﾄｸｲ外字戻し
    '-----------------------------------------------------------------
    Public Function DecodeKey(ByVal colourCode As String) As String
        ' The result holds a default until a key test matches. The first three tests replace it,
        ' and the rest append to it.
        Dim result As String

        result = Global.Resources.StringDecoder2.Decode(1261222983)
        If colourCode = Global.Resources.CharTable.Decrypt(1261223068) Then
            result = Global.Resources.StringDecoder3.GetString(1261223363)
        End If
        If colourCode = StringDecryptor.DecodeString(1261223215) Then
            result = StringDecoder.Decode(490695208)
        End If
        If colourCode = StringDecoder3.DecodeString(490694989) Then
            result = Global.Resources.CharTable.Decrypt(1261223218)
        End If
        ' From here on, a match appends to the current result. That is the default unless an
        ' earlier test also matched, so these outputs are normally the default plus one piece.
        If colourCode = Global.Resources.StringDecoder.GetString(1261223080) Then
            result += Global.Resources.StringDecoder3.GetString(1261223890)
        End If
        If colourCode = StringDecoder3.DecodeString(490694892) Then
            result += Global.Resources.StringDecoder2.Decode(1261223208)
        End If
        ' The key tested here is the piece DecodeString appends for one secondaryColour value. The appended
        ' piece is the value DecodeString compares primaryColour against at its primaryColour tests, so that
        ' output carries a primaryColour code after the default.
        If colourCode = StringDecryptor.DecodeString(1261223087) Then
            result += StringDecoder2.DecodeString(490695005)
        End If
        If colourCode = Global.Resources.CharTable.Decrypt(1261223070) Then
            result += Global.Resources.StringDecoder.GetString(1261223218)
        End If
        ' The same pattern applies: the key is a piece DecodeString appends for secondaryColour, and the
        ' appended value is one of its primaryColour test values.
        If colourCode = StringDecoder.Decode(490694897) Then
            result += StringDecoder3.DecodeString(490695245)
        End If
        If colourCode = Global.Resources.StringDecoder3.GetString(1261223068) Then
            result += StringDecryptor.DecodeString(1261223214)
        End If
        If colourCode = Global.Resources.StringDecoder2.Decode(1261223075) Then
            result += Global.Resources.CharTable.Decrypt(1261223908)
        End If

        Return result
    End Function

    ''' <summary>
    ''' A name maps to one of a few fixed results by plain assignment, so if several tests matched,
    ''' the last would win. Unmatched names get the default from the first assignment.
    ''' </summary>
    Public Function DecodeName(ByVal intensity As String) As String
        Dim result As String

        result = StringDecoder3.DecodeString(490695052)
        ' The name tested here is the same call DecodeKey uses as its default result. The result
        ' assigned is the value DecodeString compares secondaryColour against in its conditional test.
        If intensity = Global.Resources.StringDecoder2.Decode(1261222983) Then
            result = Global.Resources.StringDecoder.GetString(1261222976)
        End If
        If intensity = Global.Resources.StringDecoder3.GetString(1261223071) Then
            result = StringDecoder2.DecodeString(490695185)
        End If
        If intensity = StringDecoder.Decode(490694903) Then
            result = Global.Resources.StringDecoder2.Decode(1261223814)
        End If

        Return result
    End Function

End Module
End Namespace

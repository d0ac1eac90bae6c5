Option Explicit On
Option Strict Off

Imports GpsToolsNET
Imports System.Text
Imports System.math
Imports System.IO.Path
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports EASendMailCF20.Mail
Imports EASendMailCF20.SmtpClient
Imports EASendMailCF20.IMAPClient
Imports EASendMailCF20.MIME.Decoder
Imports System.Net.Mail

Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    ''' Maps a code to its position in a fixed list by testing it against each decoded entry in
    ''' turn. Every If runs, because they are separate statements rather than an ElseIf chain, so if
    ''' the code equals several entries, the last match sets the result. VB string equality treats a
    ''' Nothing code as an empty string, so Nothing raises no error here.
    ''' </summary>
    Private Function MapCodeToNumber(ByVal code As String) As Integer

        ' Starts at the Integer default of 0. A code that matches no entry therefore returns 0,
        ' the same number as a match on the first entry, so callers cannot tell the two apart.
        Dim result As Integer

        ' The list continues upward one step per test, from 0 here to 42 at the last test. Any new
        ' entry must keep its number in that sequence.
        If code = [Shared].StringDecoder.Decode(490695067) Then
            result = 0
        End If

        If code = [Shared].StringDecoder2.DecodeString(490695067) Then
            result = 1
        End If

        If code = [Shared].StringDecryptor.DecodeString(1261223338) Then
            result = 2
        End If

        If code = Resources.StringDecoder3.GetString(1261223192) Then
            result = 3
        End If

        If code = Resources.StringDecoder.GetString(1261223354) Then
            result = 4
        End If

        If code = Resources.CharTable.Decrypt(1261223699) Then
            result = 5
        End If

        If code = Resources.StringDecoder2.Decode(1261222925) Then
            result = 6
        End If

        If code = [Shared].StringDecoder3.DecodeString(490695025) Then
            result = 7
        End If

        If code = [Shared].StringDecoder.Decode(490695172) Then
            result = 8
        End If

        If code = [Shared].StringDecoder2.DecodeString(490695362) Then
            result = 9
        End If

        If code = Resources.StringDecoder3.GetString(1261223496) Then
            result = 10
        End If

        If code = Resources.CharTable.Decrypt(1261223511) Then
            result = 11
        End If

        If code = [Shared].StringDecoder3.DecodeString(490695572) Then
            result = 12
        End If

        If code = [Shared].StringDecoder2.DecodeString(490694773) Then
            result = 13
        End If

        If code = Resources.StringDecoder3.GetString(1261223499) Then
            result = 14
        End If

        If code = Resources.CharTable.Decrypt(1261223510) Then
            result = 15
        End If

        If code = [Shared].StringDecoder3.DecodeString(490695079) Then
            result = 16
        End If

        If code = [Shared].StringDecoder2.DecodeString(490695389) Then
            result = 17
        End If

        If code = Resources.StringDecoder3.GetString(1261223681) Then
            result = 18
        End If

        If code = Resources.CharTable.Decrypt(1261223698) Then
            result = 19
        End If

        If code = [Shared].StringDecoder3.DecodeString(490695409) Then
            result = 20
        End If

        If code = [Shared].StringDecoder2.DecodeString(490694994) Then
            result = 21
        End If

        If code = Resources.StringDecoder3.GetString(1261223041) Then
            result = 22
        End If

        If code = Resources.CharTable.Decrypt(1261223267) Then
            result = 23
        End If

        If code = [Shared].StringDecoder3.DecodeString(490695408) Then
            result = 24
        End If

        If code = [Shared].StringDecoder2.DecodeString(490695340) Then
            result = 25
        End If

        If code = Resources.StringDecoder3.GetString(1261223680) Then
            result = 26
        End If

        If code = Resources.CharTable.Decrypt(1261223709) Then
            result = 27
        End If

        If code = [Shared].StringDecoder3.DecodeString(490694812) Then
            result = 28
        End If

        If code = [Shared].StringDecoder2.DecodeString(490695388) Then
            result = 29
        End If

        If code = Resources.StringDecoder3.GetString(1261223683) Then
            result = 30
        End If

        If code = Resources.CharTable.Decrypt(1261223685) Then
            result = 31
        End If

        If code = [Shared].StringDecoder3.DecodeString(490695411) Then
            result = 32
        End If

        If code = [Shared].StringDecoder2.DecodeString(490695391) Then
            result = 33
        End If

        If code = Resources.StringDecoder3.GetString(1261223682) Then
            result = 34
        End If

        If code = Resources.CharTable.Decrypt(1261223708) Then
            result = 35
        End If

        If code = [Shared].StringDecoder3.DecodeString(490694915) Then
            result = 36
        End If

        If code = [Shared].StringDecoder2.DecodeString(490695034) Then
            result = 37
        End If

        If code = Resources.StringDecoder3.GetString(1261223117) Then
            result = 38
        End If

        If code = Resources.CharTable.Decrypt(1261223701) Then
            result = 39
        End If

        If code = [Shared].StringDecoder3.DecodeString(490694806) Then
            result = 40
        End If

        If code = [Shared].StringDecoder2.DecodeString(490695027) Then
            result = 41
        End If

        If code = Resources.StringDecoder3.GetString(1261223693) Then
            result = 42
        End If

        ' For example, a code equal only to the entry tested for 5 passes that one test and
        ' returns 5. A code equal to the entries for both 5 and 12 returns 12.
        Return result

    End Function

    ''' <summary>
    ''' Reads the ground-code setting from the registry into SharedState and forces it to one of two
    ''' accepted values. It then either only updates the menu caption (toggle False) or flips the
    ''' setting, updates the caption and writes the new value back (toggle True). Other code reads
    ''' the result through SharedState.strNen5104GrondCodeAanUit.
    ''' </summary>
    Public Sub SyncGroundCodeMenuItem(ByVal groundCodeItem As MenuItem, ByVal toggle As Boolean)

        Dim regSubKey As Microsoft.Win32.RegistryKey, regSettings As Microsoft.Win32.RegistryKey

        ' OpenSubKey with True opens the key for writing, and CreateSubKey opens or creates the
        ' child key. These calls come before On Error Resume Next, so a failure here still raises
        ' an error to the caller.
        regSubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey([Shared].StringDecoder.Decode(490695178), True).CreateSubKey(Resources.StringDecoder3.GetString(1261223687))
        regSettings = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Resources.StringDecoder2.Decode(1261223888), True).CreateSubKey([Shared].StringDecoder2.DecodeString(490695344))

        On Error Resume Next
        ' If the value is missing, GetValue returns Nothing and ToString throws. Resume Next skips
        ' that statement, so the SharedState value keeps whatever it held before.
        [Shared].SharedState.strNen5104GrondCodeAanUit = regSettings.GetValue([Shared].StringDecoder.Decode(490695175)).ToString
        regSubKey.Close()
        regSettings.Close()

        ' Any stored value other than the two accepted strings, including one left over from an
        ' earlier call, is replaced with a fallback. This guarantees the branches below see a
        ' known value.
        If [Shared].SharedState.strNen5104GrondCodeAanUit <> [Shared].StringDecoder.Decode(490694986) And [Shared].SharedState.strNen5104GrondCodeAanUit <> Resources.StringDecoder2.Decode(1261223166) Then [Shared].SharedState.strNen5104GrondCodeAanUit = Resources.CharTable.Decrypt(1261223195)

        ' Without toggle, only the caption changes to reflect the current setting. Nothing is
        ' written to the registry.
        If Not toggle Then
            If [Shared].SharedState.strNen5104GrondCodeAanUit = [Shared].StringDecoder3.DecodeString(490694939) Then
                groundCodeItem.Text = [Shared].StringDecryptor.DecodeString(1261223681)
            Else
                groundCodeItem.Text = [Shared].StringDecoder2.DecodeString(490695390)
            End If
        Else
            ' Switches the setting to its other state and sets the caption to match. The caption
            ' text is the same one used at the Else branch of the read-only path.
            If [Shared].SharedState.strNen5104GrondCodeAanUit = [Shared].StringDecoder.Decode(490694986) Then
                [Shared].SharedState.strNen5104GrondCodeAanUit = [Shared].StringDecryptor.DecodeString(1261223152)
                groundCodeItem.Text = [Shared].StringDecoder2.DecodeString(490695390)
            Else
                [Shared].SharedState.strNen5104GrondCodeAanUit = [Shared].StringDecoder3.DecodeString(490694939)
                groundCodeItem.Text = Resources.StringDecoder2.Decode(1261223213)
            End If

            ' A wait cursor shows while the registry write runs. The cursor is reset at the end of
            ' this branch.
            Cursor.Current = Cursors.WaitCursor

            ' The keys are reopened for the write, because both were closed after the read above.
            regSubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey([Shared].StringDecryptor.DecodeString(1261223796), True).CreateSubKey(Resources.CharTable.Decrypt(1261223686))
            regSettings = Microsoft.Win32.Registry.LocalMachine.OpenSubKey([Shared].StringDecoder2.DecodeString(490695525), True).CreateSubKey(Resources.StringDecoder.GetString(1261223756))

            ' Because errors are skipped, a failed write leaves the new value only in SharedState.
            ' Execution still reaches the cursor reset below.
            On Error Resume Next
            regSettings.SetValue(Resources.StringDecoder.GetString(1261223878), [Shared].SharedState.strNen5104GrondCodeAanUit)
            regSubKey.Close()
            regSettings.Close()

            ' This line is always reached once the branch starts, so the wait cursor is never left
            ' showing after a registry failure.
            Cursor.Current = Cursors.Default

        End If

    End Sub

End Module
End Namespace

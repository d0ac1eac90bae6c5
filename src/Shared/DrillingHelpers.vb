' Windows CE: MessageBeep (coredll.dll) below is a plain stand-in without the native binding.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports EvraNo
Imports [Shared].DrillingHelpers

Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    ''' Stand-in for MessageBeep in coredll.dll, the Windows CE system library (uType is the sound
    ''' type). Off the device there is no coredll: the binding is dropped and nothing sounds.
    ''' </summary>
    Public Sub MessageBeep(ByVal uType As Integer)
    End Sub

    ''' <summary>
    ''' Module fields are shared by every caller for the life of the program. This button is created
    ''' once, when the module is first used.
    ''' </summary>
    Private _defaultButton As Button = New Button()
    Private _dialogResult As Integer = 0
    ''' <summary>
    ''' The program's resource manager; the layer descriptions read their texts through it by key.
    ''' </summary>
    Private rm As Global.System.Resources.ResourceManager = My.Resources.ResourceManager

    ''' <summary>
    ''' Moves every row from Row down to 1 one slot higher, copying all three columns. With Row = 3
    ''' the copies are 3→4, then 2→3, then 1→2. Row 1 keeps its old values, so the caller can
    ''' overwrite it with a new first entry. Row + 1 must still be a valid first index of
    ''' strMonsternemersArray. Row = 0 copies nothing.
    ''' </summary>
    Sub ShiftRowsDown(ByVal Row As Integer)

        ' The loop counts downward so that each row is copied before it is overwritten. Counting
        ' upward would copy row 1 into every later row.
        Do Until Row = 0
            strMonsternemersArray(Row + 1, 1) = strMonsternemersArray(Row, 1)
            strMonsternemersArray(Row + 1, 2) = strMonsternemersArray(Row, 2)
            strMonsternemersArray(Row + 1, 3) = strMonsternemersArray(Row, 3)
            Row -= 1
        Loop

    End Sub

    ''' <summary>
    ''' Fills rows 1 to 10 of strMonsternemersArray, three columns each, plus the single cell
    ''' (11,1). The data comes from named values under a subkey of HKEY_LOCAL_MACHINE.
    ''' SaveMonsterDataToRegistry writes back the same row and column layout that is read here.
    ''' </summary>
    Sub LoadMonsterDataFromRegistry()

        Dim regKey1 As RegistryKey
        Dim regKeybase As RegistryKey
        ' Passing True to OpenSubKey opens the key for writing. CreateSubKey returns the existing
        ' subkey, or creates it if it is missing, so a first run still has a key to read from.
        ' These calls come before On Error Resume Next, so an exception here goes to the caller.
        regKey1 = Registry.LocalMachine.OpenSubKey(StringDecoder2.DecodeString(490695352), True)
        regKeybase = regKey1.CreateSubKey(Resources.StringDecoder.GetString(1261223706))

        Dim regKey2 As RegistryKey
        Dim regKey2base As RegistryKey
        regKey2 = Registry.LocalMachine.OpenSubKey(StringDecoder3.DecodeString(490695400), True)
        regKey2base = regKey2.CreateSubKey(StringDecryptor.DecodeString(1261223786))

        ' From this point, a failing statement is skipped and the next one runs. For example,
        ' GetValue returns Nothing for a missing value, and .ToString then throws. In that case
        ' the cell keeps whatever it held before, and loading continues with the next cell.
        On Error Resume Next

        ' Columns 1, 2 and 3 of each row match the three values that SaveMonsterDataToRegistry
        ' writes for that row. Column 1 is the one the save step tests to decide whether the row
        ' exists.
        strMonsternemersArray(1, 1) = regKey2base.GetValue(StringDecoder.Decode(490695423)).ToString
        strMonsternemersArray(1, 2) = regKey2base.GetValue(StringDecoder3.DecodeString(490695403)).ToString
        strMonsternemersArray(1, 3) = regKey2base.GetValue(Resources.StringDecoder2.Decode(1261223886)).ToString
        strMonsternemersArray(2, 1) = regKey2base.GetValue(Resources.CharTable.Decrypt(1261223684)).ToString
        strMonsternemersArray(2, 2) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223717)).ToString
        strMonsternemersArray(2, 3) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223716)).ToString
        strMonsternemersArray(3, 1) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223719)).ToString
        strMonsternemersArray(3, 2) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223718)).ToString
        strMonsternemersArray(3, 3) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223713)).ToString
        strMonsternemersArray(4, 1) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223712)).ToString
        strMonsternemersArray(4, 2) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223715)).ToString
        strMonsternemersArray(4, 3) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223714)).ToString
        strMonsternemersArray(5, 1) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223725)).ToString
        strMonsternemersArray(5, 2) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223724)).ToString
        strMonsternemersArray(5, 3) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223727)).ToString
        strMonsternemersArray(6, 1) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223726)).ToString
        strMonsternemersArray(6, 2) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223721)).ToString
        strMonsternemersArray(6, 3) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223720)).ToString
        strMonsternemersArray(7, 1) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223723)).ToString
        strMonsternemersArray(7, 2) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223722)).ToString
        strMonsternemersArray(7, 3) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223733)).ToString
        strMonsternemersArray(8, 1) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223732)).ToString
        strMonsternemersArray(8, 2) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223735)).ToString
        strMonsternemersArray(8, 3) = regKey2base.GetValue(Resources.StringDecoder.GetString(1261223734)).ToString
        strMonsternemersArray(9, 1) = regKey2base.GetValue(Resources.CharTable.Decrypt(1261223687)).ToString
        strMonsternemersArray(9, 2) = regKey2base.GetValue(Resources.StringDecoder2.Decode(1261223881)).ToString
        strMonsternemersArray(9, 3) = regKey2base.GetValue(StringDecoder3.DecodeString(490695402)).ToString
        strMonsternemersArray(10, 1) = regKey2base.GetValue(StringDecoder.Decode(490695422)).ToString
        strMonsternemersArray(10, 2) = regKey2base.GetValue(StringDecoder2.DecodeString(490695355)).ToString
        strMonsternemersArray(10, 3) = regKey2base.GetValue(StringDecryptor.DecodeString(1261223797)).ToString
        ' Cell (11,1) is a single value outside the three-column rows. SaveMonsterDataToRegistry
        ' writes it on every save, with no check.
        strMonsternemersArray(11, 1) = regKey2base.GetValue(Resources.StringDecoder3.GetString(1261223796)).ToString

        ' These closes come after On Error Resume Next, so they run even if any of the reads above
        ' failed.
        regKey1.Close()
        regKey2.Close()

    End Sub

    ''' <summary>
    ''' Column 1 of each row decides what happens to it. If column 1 holds a value, all three values
    ''' of the row are written. If column 1 is Nothing, the row's three registry values are deleted,
    ''' so a removed entry does not return on the next load.
    ''' </summary>
    Sub SaveMonsterDataToRegistry()

        Dim regKey1 As RegistryKey
        Dim regKeybase As RegistryKey
        regKey1 = Registry.LocalMachine.OpenSubKey(StringDecryptor.DecodeString(1261223796), True)
        regKeybase = regKey1.CreateSubKey(Resources.CharTable.Decrypt(1261223686))

        Dim regKey2 As RegistryKey
        Dim regKey2base As RegistryKey
        regKey2 = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode(490695417), True)
        regKey2base = regKey2.CreateSubKey(Resources.StringDecoder3.GetString(1261223799))

        ' RegistryKey.DeleteValue raises an error when the value does not exist. SetValue raises
        ' one when it is given Nothing. Under On Error Resume Next both errors only skip their own
        ' statement, so clearing an already empty row, or a row with an empty column 2 or 3, does
        ' not stop the save.
        On Error Resume Next

        ' The test is IsNot Nothing, so a row whose column 1 holds an empty string still counts as
        ' filled and is written, not deleted.
        If strMonsternemersArray(1, 1) IsNot Nothing Then
            regKey2base.SetValue(Resources.StringDecoder3.GetString(1261223798), strMonsternemersArray(1, 1))
            regKey2base.SetValue(Resources.StringDecoder2.Decode(1261223880), strMonsternemersArray(1, 2))
            regKey2base.SetValue(StringDecoder2.DecodeString(490695354), strMonsternemersArray(1, 3))
        Else
            regKey2base.DeleteValue(Resources.StringDecoder.GetString(1261223729))
            regKey2base.DeleteValue(Resources.StringDecoder.GetString(1261223728))
            regKey2base.DeleteValue(Resources.StringDecoder.GetString(1261223731))
        End If

        If strMonsternemersArray(2, 1) IsNot Nothing Then
            regKey2base.SetValue(StringDecoder3.DecodeString(490695397), strMonsternemersArray(2, 1))
            regKey2base.SetValue(Resources.StringDecoder3.GetString(1261223793), strMonsternemersArray(2, 2))
            regKey2base.SetValue(StringDecoder3.DecodeString(490695396), strMonsternemersArray(2, 3))
        Else
            regKey2base.DeleteValue(StringDecryptor.DecodeString(1261223799))
            regKey2base.DeleteValue(StringDecryptor.DecodeString(1261223798))
            regKey2base.DeleteValue(StringDecryptor.DecodeString(1261223793))
        End If

        If strMonsternemersArray(3, 1) IsNot Nothing Then
            regKey2base.SetValue(Resources.CharTable.Decrypt(1261223681), strMonsternemersArray(3, 1))
            regKey2base.SetValue(StringDecoder2.DecodeString(490695349), strMonsternemersArray(3, 2))
            regKey2base.SetValue(Resources.CharTable.Decrypt(1261223680), strMonsternemersArray(3, 3))
        Else
            regKey2base.DeleteValue(StringDecoder.Decode(490695416))
            regKey2base.DeleteValue(StringDecoder.Decode(490695419))
            regKey2base.DeleteValue(StringDecoder.Decode(490695418))
        End If

        If strMonsternemersArray(4, 1) IsNot Nothing Then
            regKey2base.SetValue(Resources.StringDecoder3.GetString(1261223792), strMonsternemersArray(4, 1))
            regKey2base.SetValue(StringDecoder3.DecodeString(490695399), strMonsternemersArray(4, 2))
            regKey2base.SetValue(Resources.StringDecoder3.GetString(1261223795), strMonsternemersArray(4, 3))
        Else
            regKey2base.DeleteValue(Resources.StringDecoder2.Decode(1261223883))
            regKey2base.DeleteValue(Resources.StringDecoder2.Decode(1261223882))
            regKey2base.DeleteValue(Resources.StringDecoder2.Decode(1261223893))
        End If

        If strMonsternemersArray(5, 1) IsNot Nothing Then
            regKey2base.SetValue(StringDecoder2.DecodeString(490695348), strMonsternemersArray(5, 1))
            regKey2base.SetValue(Resources.CharTable.Decrypt(1261223683), strMonsternemersArray(5, 2))
            regKey2base.SetValue(StringDecoder2.DecodeString(490695351), strMonsternemersArray(5, 3))
        Else
            regKey2base.DeleteValue(Resources.StringDecoder.GetString(1261223725))
            regKey2base.DeleteValue(Resources.StringDecoder.GetString(1261223724))
            regKey2base.DeleteValue(Resources.StringDecoder.GetString(1261223727))
        End If

        If strMonsternemersArray(6, 1) IsNot Nothing Then
            regKey2base.SetValue(StringDecoder3.DecodeString(490695398), strMonsternemersArray(6, 1))
            regKey2base.SetValue(Resources.StringDecoder3.GetString(1261223794), strMonsternemersArray(6, 2))
            regKey2base.SetValue(StringDecoder3.DecodeString(490695393), strMonsternemersArray(6, 3))
        Else
            regKey2base.DeleteValue(StringDecryptor.DecodeString(1261223792))
            regKey2base.DeleteValue(StringDecryptor.DecodeString(1261223795))
            regKey2base.DeleteValue(StringDecryptor.DecodeString(1261223794))
        End If

        If strMonsternemersArray(7, 1) IsNot Nothing Then
            regKey2base.SetValue(Resources.CharTable.Decrypt(1261223682), strMonsternemersArray(7, 1))
            regKey2base.SetValue(StringDecoder2.DecodeString(490695350), strMonsternemersArray(7, 2))
            regKey2base.SetValue(Resources.CharTable.Decrypt(1261223693), strMonsternemersArray(7, 3))
        Else
            regKey2base.DeleteValue(StringDecoder.Decode(490695413))
            regKey2base.DeleteValue(StringDecoder.Decode(490695412))
            regKey2base.DeleteValue(StringDecoder.Decode(490695415))
        End If

        If strMonsternemersArray(8, 1) IsNot Nothing Then
            regKey2base.SetValue(Resources.StringDecoder3.GetString(1261223805), strMonsternemersArray(8, 1))
            regKey2base.SetValue(StringDecoder3.DecodeString(490695392), strMonsternemersArray(8, 2))
            regKey2base.SetValue(Resources.StringDecoder3.GetString(1261223804), strMonsternemersArray(8, 3))
        Else
            regKey2base.DeleteValue(Resources.StringDecoder2.Decode(1261223892))
            regKey2base.DeleteValue(Resources.StringDecoder2.Decode(1261223895))
            regKey2base.DeleteValue(Resources.StringDecoder2.Decode(1261223894))
        End If

        If strMonsternemersArray(9, 1) IsNot Nothing Then
            regKey2base.SetValue(StringDecryptor.DecodeString(1261223805), strMonsternemersArray(9, 1))
            regKey2base.SetValue(StringDecoder3.DecodeString(490695395), strMonsternemersArray(9, 2))
            regKey2base.SetValue(Resources.StringDecoder.GetString(1261223730), strMonsternemersArray(9, 3))
        Else
            regKey2base.DeleteValue(StringDecoder.Decode(490695414))
            regKey2base.DeleteValue(StringDecoder.Decode(490695409))
            regKey2base.DeleteValue(StringDecoder.Decode(490695408))
        End If

        If strMonsternemersArray(10, 1) IsNot Nothing Then
            regKey2base.SetValue(Resources.StringDecoder.GetString(1261223741), strMonsternemersArray(10, 1))
            regKey2base.SetValue(StringDecoder2.DecodeString(490695355), strMonsternemersArray(10, 2))
            regKey2base.SetValue(Resources.StringDecoder2.Decode(1261223889), strMonsternemersArray(10, 3))
        Else
            regKey2base.DeleteValue(StringDecryptor.DecodeString(1261223804))
            regKey2base.DeleteValue(StringDecryptor.DecodeString(1261223807))
            regKey2base.DeleteValue(StringDecryptor.DecodeString(1261223797))
        End If

        ' Cell (11,1) is written unconditionally. Unlike rows 1 to 10, a Nothing here is never
        ' turned into a delete. The failing SetValue is simply skipped.
        regKey2base.SetValue(Resources.StringDecoder3.GetString(1261223796), strMonsternemersArray(11, 1))

        regKey1.Close()
        regKey2.Close()

    End Sub

    ''' <summary>
    ''' If cell (1,1) equals one decoded marker, EntryForm is shown modally first, and it may change
    ''' the array. The return value compares (1,1) after the dialog has closed against a second
    ''' decoded value. The result is True whenever (1,1) differs from that value.
    ''' </summary>
    Function CheckActivationState() As Boolean

        If strMonsternemersArray(1, 1) = StringDecoder3.DecodeString(490695052) Then
            ' Using disposes the form once ShowDialog returns. Closing a form shown with
            ' ShowDialog hides it but does not dispose it.
            Using frmWachtwoord As EntryForm = New EntryForm()
                frmWachtwoord.ShowDialog()
            End Using
        End If

        Return strMonsternemersArray(1, 1) <> StringDecoder.Decode(490695054)

    End Function

    ''' <summary>
    ''' Builds a new Cryptohelper on every call, keyed with a decoded string. It returns the text
    ''' recovered from the Base64 input. Text produced by EncryptText can be read back here only if
    ''' both decoder calls yield the same key.
    ''' </summary>
    Function DecryptText(ByVal encryptString As String) As String

        Dim chelper As New Cryptohelper(StringDecoder.Decode(490695411))
        Return chelper.OntsleutelStringFromBase64(encryptString)

    End Function

    ''' <summary>
    ''' The ciphertext is returned as Base64, so it is plain text that can be stored as a registry
    ''' string or written to a text file.
    ''' </summary>
    Function EncryptText(ByVal clearString As String) As String
        Dim chelper As New Cryptohelper(StringDecoder2.DecodeString(490695345))
        Return chelper.VersleutelStringToBase64(clearString)
    End Function

    ''' <summary>
    ''' Call this after every edit. It sets both change flags and starts MainForm2.Timer1 if the timer
    ''' is stopped. It also writes a marker value under a registry subkey. ClearRecoveryData
    ''' reverses the flags and the timer, and writes its own value.
    ''' </summary>
    Sub MarkDataChanged()

        If blnCurrentDataChanged = False Then
            blnCurrentDataChanged = True
        End If

        ' This flag is set on every call, even when blnCurrentDataChanged was already True. Each
        ' new edit therefore marks the data as needing recovery again.
        blnDataChangedforRecovery = True

        'This is done to start a recoverytimer (Enables it.)
        If My.Forms.MainForm2.Timer1.Enabled = False Then
            ' The interval is set, and the timer started, only when it is stopped. A timer that is
            ' already running is left alone, so a burst of edits does not restart the countdown
            ' each time.
            My.Forms.MainForm2.Timer1.Interval = intRecoveryTimer
            My.Forms.MainForm2.Timer1.Enabled = True
        End If

        Dim regKey1 As RegistryKey
        Dim regKey1base As RegistryKey
        regKey1 = Registry.LocalMachine.OpenSubKey(StringDecoder3.DecodeString(490695394), True)
        regKey1base = regKey1.CreateSubKey(StringDecryptor.DecodeString(1261223806))

        Dim regKey2 As RegistryKey
        Dim regKey2base As RegistryKey
        regKey2 = Registry.LocalMachine.OpenSubKey(Resources.StringDecoder2.Decode(1261223888), True)
        regKey2base = regKey2.CreateSubKey(StringDecoder2.DecodeString(490695344))

        On Error Resume Next

        ' This write comes after On Error Resume Next, so a failed write is ignored. The flags and
        ' timer set above stay in effect either way.
        regKey2base.SetValue(StringDecoder2.DecodeString(490695347), Resources.StringDecoder2.Decode(1261222982))

        regKey1.Close()
        regKey2.Close()

    End Sub

    ''' <summary>
    ''' Undoes MarkDataChanged. It clears both flags, stops Timer1, deletes the working files named
    ''' by strBestandEnc and strBestandDec plus one derived file, and writes a registry value.
    ''' </summary>
    Sub ClearRecoveryData()

        blnCurrentDataChanged = False
        blnDataChangedforRecovery = False

        My.Forms.MainForm2.Timer1.Enabled = False

        ' This delete runs before any registry access. The file is therefore removed even if one
        ' of the opens below throws, and that exception reaches the caller.
        B2B6Data.FileDelete(strBestandEnc)

        Dim regKey1 As RegistryKey
        Dim regKey1base As RegistryKey
        regKey1 = Registry.LocalMachine.OpenSubKey(Resources.StringDecoder.GetString(1261223675), True)
        regKey1base = regKey1.CreateSubKey(StringDecoder3.DecodeString(490695499))

        Dim regKey2 As RegistryKey
        Dim regKey2base As RegistryKey
        regKey2 = Registry.LocalMachine.OpenSubKey(StringDecryptor.DecodeString(1261223647), True)
        regKey2base = regKey2.CreateSubKey(Resources.CharTable.Decrypt(1261223676))

        On Error Resume Next

        regKey2base.SetValue(Resources.StringDecoder.GetString(1261223740), StringDecoder2.DecodeString(490694881))

        regKey1.Close()
        regKey2.Close()

        ' These deletes come after On Error Resume Next. If one of them raises, the remaining
        ' deletes still run.
        B2B6Data.FileDelete(strBestandDec)
        B2B6Data.FileDelete(strBestandEnc)

        ' Mid(s, 1, Len(s) - 4) drops the last four characters and then appends a decoded suffix.
        ' For example, "\Data\boring.enc" becomes "\Data\boring" followed by that suffix. This
        ' targets a file that sits beside the encrypted one under a different ending.
        B2B6Data.FileDelete(Mid(strBestandEnc, 1, Len(strBestandEnc) - 4) & Resources.StringDecoder3.GetString(1261223807))

    End Sub

    ''' <summary>
    ''' Presets the result to False, then opens the same subkeys that ClearRecoveryData writes to.
    ''' It returns True only when the stored value's text equals one decoded value.
    ''' </summary>
    Function IsRecoveryPending() As Boolean

        IsRecoveryPending = False

        Dim regKey1 As RegistryKey
        Dim regKey1base As RegistryKey
        regKey1 = Registry.LocalMachine.OpenSubKey(Resources.StringDecoder.GetString(1261223675), True)
        regKey1base = regKey1.CreateSubKey(StringDecoder3.DecodeString(490695499))

        Dim regKey2 As RegistryKey
        Dim regKey2base As RegistryKey
        regKey2 = Registry.LocalMachine.OpenSubKey(StringDecryptor.DecodeString(1261223647), True)
        regKey2base = regKey2.CreateSubKey(Resources.CharTable.Decrypt(1261223676))

        On Error Resume Next

        If regKey2base.GetValue(Resources.StringDecoder.GetString(1261223740)).ToString = Resources.StringDecoder3.GetString(1261223134) Then
            IsRecoveryPending = True
        Else
            IsRecoveryPending = False
        End If

        regKey1.Close()
        regKey2.Close()

    End Function

    Sub DisableInputControls(ByVal SelectedControl As Control)

        Dim MyControl As Control

        ' Only direct children of SelectedControl are visited. Input controls inside a Panel or
        ' another container on the form are not reached, because the method does not recurse.
        For Each MyControl In SelectedControl.Controls
            ' Only TextBox, ComboBox, CheckBox, ListBox and Button are disabled. Labels,
            ' containers and other control types keep their Enabled state. EnableInputControls
            ' turns the same five types back on.
            If TypeOf MyControl Is TextBox Or TypeOf MyControl Is ComboBox Or TypeOf MyControl Is CheckBox Or _
                TypeOf MyControl Is ListBox Or TypeOf MyControl Is Button Then
                MyControl.Enabled = False
            End If
        Next

    End Sub

    Sub EnableInputControls(ByVal SelectedControl As Control)

        Dim MyControl As Control

        ' Like DisableInputControls, this walks only the direct children, so it re-enables exactly
        ' what that method disabled on the same parent.
        For Each MyControl In SelectedControl.Controls
            If TypeOf MyControl Is TextBox Or TypeOf MyControl Is ComboBox Or TypeOf MyControl Is CheckBox Or _
                TypeOf MyControl Is ListBox Or TypeOf MyControl Is Button Then
                MyControl.Enabled = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Works in two stages. First, CR and LF are removed from any control's text. Then, only when
    ''' blnTextBoxChanged is True and the control has focus, the text is rebuilt from the digits 0
    ''' to 9.
    ''' </summary>
    Sub NormalizeTextInput(ByVal MyControl As Control)

        Dim newValue As String
        Dim character As Char
        Dim currentValue As String

        If MyControl Is Nothing Then
            Exit Sub
        End If

        ' This runs before the blnTextBoxChanged test, so line breaks are removed on every call,
        ' whether or not the flag is set.
        MyControl.Text = StripLineBreaks(MyControl.Text)

        ' The digit filter needs focus as well as the flag. Updating the text from code while
        ' another control has focus leaves the value as typed, apart from the removed line breaks.
        If MyControl IsNot Nothing And blnTextBoxChanged Then

            If MyControl.Focused Then

                newValue = StringDecoder2.DecodeString(490695055)

                currentValue = MyControl.Text

                Dim t As Integer = 0
                Dim tMax As Integer = currentValue.Length
                Do Until t >= tMax
                    character = currentValue.Chars(t)

                    ' ASCII 48 to 57 are the characters '0' to '9'. Minus signs, decimal
                    ' separators, spaces and letters are dropped. For "12a-3", the characters 1, 2
                    ' and 3 are appended to the starting value.
                    If Asc(character) >= 48 And Asc(character) <= 57 And
                        Not Asc(character) = 10 And Not Asc(character) = 13 Then
                        newValue = newValue + character
                    End If
                    t += 1
                Loop

                ' The filtered result replaces the whole Text, not just the part around the caret.
                MyControl.Text = newValue

            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies value one character at a time onto a decoded starting value, skipping Chr(10) (LF) and
    ''' Chr(13) (CR). "AB" followed by CR, LF and "C" gives the start value plus "ABC". A Nothing
    ''' value makes .Length throw, and this function has no error handler.
    ''' </summary>
    Function StripLineBreaks(ByVal value As String) As String

        Dim newValue As String

        newValue = StringDecoder.Decode(490695054)

        Dim character As Char
        Dim t As Integer = 0
        Dim tMax As Integer = value.Length()

        Do Until t >= tMax
            character = value.Chars(t)
            If Not character = Chr(10) And Not character = Chr(13) Then
                newValue += character
            End If
            t += 1
        Loop

        StripLineBreaks = newValue

    End Function

    ''' <summary>
    ''' The result depends only on the argument's first character. If it equals one decoded value,
    ''' the first decoded result is returned; otherwise the second. A Nothing argument is replaced
    ''' by a decoded default first, so Mid always has a string to read.
    ''' </summary>
    Function NormalizeFileName(ByVal value As String) As String

        If value Is Nothing Then

            value = Resources.StringDecoder.GetString(1261222976)

        End If

        If Mid(value, 1, 1) = Resources.StringDecoder3.GetString(1261223261) Then

            NormalizeFileName = StringDecoder2.DecodeString(490694948)

        Else

            NormalizeFileName = StringDecryptor.DecodeString(1261222979)

        End If

    End Function

End Module
End Namespace

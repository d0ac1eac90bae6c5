Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers

#Region "Some simple field services"

    ''' <summary>
    ''' Looks only at the first character of the value, so "7A" counts as numbered and "A7" does
    ''' not. A value equal to the decoded string is rejected before any character is read.
    ''' </summary>
    Public Function IsNumberedName(ByVal value As String) As Boolean

        '========= Check String is Integer
        IsNumberedName = False
        If value = Resources.StringDecoder3.GetString(1261222982) Then
            IsNumberedName = False
        ElseIf Char.IsDigit(value.Chars(0)) Then
            IsNumberedName = True
        Else
            IsNumberedName = False
        End If
    End Function

    ''' <summary>
    ''' Builds the next free name by keeping the new drilling's letter prefix and taking one more
    ''' than the highest numeric suffix found under that prefix. The new drilling's own suffix and
    ''' every project drilling with the same prefix are searched.
    ''' </summary>
    Public Function GetUniqueDrillingName(ByVal newDrilling As B2B6DataProjectSIKB2000Drilling, ByVal tempProject As B2B6DataProject) As String

        '========= Contains drilling nr?
        Dim strParts() As String
        Dim i As Integer
        Dim strPrefix As String
        Dim strAuxMask As String
        Dim strNumber As String
        Dim intNum As Integer
        Dim intNewNumber As Integer
        Dim strNewNumber As String

        '========= Contains a valid drilling nr?
        strParts = SplitNameAndSuffix(newDrilling.DrillingName)
        ' The prefix must match exactly for a project drilling to count. Drillings with another
        ' prefix never raise the number.
        strPrefix = strParts(0)
        strNumber = strParts(1)
        strAuxMask = StringDecoder3.DecodeString(490695052)
        ' The new drilling's own suffix is the starting value, so the result is never lower than
        ' that number plus one.
        intNum = ParseIntegerSafe(strNumber)
        If Not tempProject Is Nothing Then
            For i = 0 To tempProject.SIKB2000Drillings.Length - 1
                With tempProject.SIKB2000Drillings(i)
                    strParts = SplitNameAndSuffix(.DrillingName)
                    If strParts(0) = strPrefix Then
                        ' Only a parsed suffix larger than the current highest replaces it.
                        ' Duplicated numbers therefore change nothing.
                        If ParseIntegerSafe(strParts(1)) > intNum Then
                            intNum = ParseIntegerSafe(strParts(1))
                        End If
                    End If
                End With
            Next
        End If

        '========= Calculate new drilling nr
        intNewNumber = intNum + 1
        ' This loop keeps the width of the original digit run. For suffix "007" and a highest
        ' number of 7, the new number is 8, whose text is one character long, so the loop runs 3 -
        ' 1 = 2 times and puts the decoded string in front twice. When the new number is as long
        ' as or longer than the old suffix, the loop does not run.
        strNewNumber = CStr(intNewNumber)
        For j As Integer = 1 To Len(strNumber) - Len(strNewNumber)
            strNewNumber = StringDecoder2.DecodeString(490695064) & strNewNumber
        Next

        ' The prefix and the widened number are joined straight together.
        Return strPrefix & strNewNumber
    End Function

    ''' <summary>
    ''' Walks the value from its last character backwards. Each trailing digit goes into element 1
    ''' and the walk stops at the first non-digit. If every character is a digit, element 0 keeps
    ''' its decoded initial value.
    ''' </summary>
    Private Function SplitNameAndSuffix(ByVal value As String) As String()

        '========= separete string in letters and string in numbers
        Dim tempArray(1) As String
        tempArray(0) = Resources.StringDecoder3.GetString(1261222982)
        tempArray(1) = Resources.StringDecoder.GetString(1261222976)
        ' For "B12", the walk puts 2, then 1, in front of the initial suffix value and stops at B.
        ' Element 0 becomes "B", which is everything up to and including that position.
        Dim i As Integer = Len(value)
        While i >= 1
            If IsNumberedName(Mid(value, i, 1)) Then
                tempArray(1) = Mid(value, i, 1) & tempArray(1)
            Else
                tempArray(0) = Mid(value, 1, i)
                Exit While
            End If
            i = i - 1
        End While
        Return tempArray
    End Function

    ''' <summary>
    ''' Opens the signature form in the mode set by strFormFunction and waits until it is closed. It
    ''' then returns whatever signature text the form holds.
    ''' </summary>
    Public Function PromptForSignature(ByVal documentName As String, ByVal signerName As String, ByVal signerFunction As String, ByVal signDate As String) As String

        '========= Popup signature form collecting a temporary signature
        Using tempForm As New EvraNo.frmS1

            tempForm.strFormFunction = Resources.StringDecoder.GetString(1261223877)
            tempForm.Text = StringDecoder3.DecodeString(490695413)
            tempForm.lblFormFunctie.Text = StringDecoder.Decode(490695177)
            tempForm.lblDocumentnaam.Text = documentName
            tempForm.lblNaamOndertekenaar.Text = signerName
            tempForm.lblFunctie.Text = signerFunction
            tempForm.lblTekendatum.Text = signDate
            tempForm.ShowDialog()

            ' The property is read while the form still exists. Dispose runs only after the return
            ' value has been taken.
            Return tempForm.strBase64SignatureString

        End Using

    End Function

    ''' <summary>
    ''' Shows the same form with a signature already supplied, for display. Nothing is returned to
    ''' the caller.
    ''' </summary>
    Public Sub ShowSignatureForm(ByVal documentName As String, ByVal signerName As String, ByVal signerFunction As String, ByVal signDate As String, ByVal signature As String)

        '========= Popup the signature form collecting a persisted signature

        Using tempForm As New EvraNo.frmS1

            tempForm.strFormFunction = Resources.CharTable.Decrypt(1261223700)
            tempForm.Text = StringDecoder.Decode(490695176)
            tempForm.lblFormFunctie.Text = StringDecoder2.DecodeString(490695365)
            tempForm.lblDocumentnaam.Text = documentName
            tempForm.lblNaamOndertekenaar.Text = signerName
            tempForm.lblFunctie.Text = signerFunction
            tempForm.lblTekendatum.Text = signDate
            ' The signature is set before ShowDialog, so the form has it as soon as it opens.
            tempForm.strBase64SignatureString = signature
            tempForm.ShowDialog()

        End Using

    End Sub

    ''' <summary>
    ''' Adds to the combo box each security level it lacks. A level stored as Nothing is looked up
    ''' by a decoded string. When the check with True finds a decoded entry, that entry is removed
    ''' and then added again after the new level, so the new level goes in front of it.
    ''' </summary>
    Public Sub FillSecurityLevelList(ByVal combo As ComboBox, ByVal project As B2B6DataProject)
        '========= fill  combo box with accepable Security Codes
        If Not ComboContainsItem(combo, If(project.SecurityLevel Is Nothing, Resources.StringDecoder2.Decode(1261222983), project.SecurityLevel), False) Then
            If ComboContainsItem(combo, Resources.StringDecoder.GetString(1261223135), True) Then
                combo.Items.Remove(StringDecoder3.DecodeString(490695142))
                combo.Items.Add(project.SecurityLevel)
                combo.Items.Add(StringDecryptor.DecodeString(1261223109))
            Else
                combo.Items.Add(project.SecurityLevel)
            End If
        End If

        ' The batches of the passed project act only as a switch. When they exist, every project
        ' in SharedState.myB2B6Data is scanned, not just this one.
        If Not project.SIKB1000Batches Is Nothing Then
            '=== Loop through projects
            For Each p As B2B6DataProject In SharedState.myB2B6Data.Projects
                If Not ComboContainsItem(combo, If(p.SecurityLevel Is Nothing, StringDecryptor.DecodeString(1261222979), p.SecurityLevel), False) Then
                    combo.Items.Add(p.SecurityLevel)
                End If
                '=== Is the project loaded?
                If Not (p.SIKB1000Batches Is Nothing) Then
                    '=== Yes.  Loop through batches
                    For Each batch As B2B6DataProjectSIKB1000Batch In p.SIKB1000Batches
                        '=== Are there forms in the batch?
                        If Not (batch.Form Is Nothing) Then
                            With batch.Form
                                If Not (.Definition Is Nothing) Then
                                    With .Definition
                                        ' Each form definition's level is merged with the same
                                        ' placement rule as the project's own level.
                                        If Not ComboContainsItem(combo, If(.SecurityLevel Is Nothing, Resources.StringDecoder.GetString(1261222976), .SecurityLevel), False) Then
                                            If ComboContainsItem(combo, StringDecryptor.DecodeString(1261223109), True) Then
                                                combo.Items.Remove(Resources.CharTable.Decrypt(1261223109))
                                                combo.Items.Add(.SecurityLevel)
                                                combo.Items.Add(StringDecoder.Decode(490695074))
                                            Else
                                                combo.Items.Add(.SecurityLevel)
                                            End If
                                        End If
                                    End With
                                End If
                            End With
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens two writable LocalMachine keys and creates, or opens if they exist, one child key
    ''' under each. The value is read only from the second child.
    ''' </summary>
    Public Function ReadRegistryValue(ByVal key As String) As String
        '========= Retrieve the last file path used by this function in a prompt dialog
        Dim MyAppSubKey As RegistryKey = Registry.LocalMachine.OpenSubKey(Resources.StringDecoder2.Decode(1261223600), True)
        Dim UserAppSubKey As RegistryKey = MyAppSubKey.CreateSubKey(StringDecoder2.DecodeString(490695485))
        Dim MyAppSubKey2 As RegistryKey = Registry.LocalMachine.OpenSubKey(Resources.StringDecoder.GetString(1261223563), True)
        Dim UserAppSubKey2 As RegistryKey = MyAppSubKey2.CreateSubKey(StringDecoder3.DecodeString(490695513))
        ' From here on, errors are skipped. A missing value makes ToString fail, the assignment is
        ' skipped, and the function returns Nothing, while both child keys are still closed.
        On Error Resume Next
        ReadRegistryValue = UserAppSubKey2.GetValue(key).ToString
        UserAppSubKey.Close()
        UserAppSubKey2.Close()
    End Function

    ''' <summary>
    ''' Writes into the same second child key that ReadRegistryValue reads from, so a value stored
    ''' here can be read back by the same name.
    ''' </summary>
    Public Sub WriteRegistryValue(ByVal key As String, ByVal value As String)
        '========= Save file path to a registry passed on key
        Dim MyAppSubKey As RegistryKey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode(490695178), True)
        Dim UserAppSubKey As RegistryKey = MyAppSubKey.CreateSubKey(Resources.StringDecoder3.GetString(1261223687))
        Dim MyAppSubKey2 As RegistryKey = Registry.LocalMachine.OpenSubKey(Resources.StringDecoder2.Decode(1261223888), True)
        Dim UserAppSubKey2 As RegistryKey = MyAppSubKey2.CreateSubKey(StringDecoder2.DecodeString(490695344))
        ' Errors after this point are skipped, so a failed SetValue still lets both child keys be
        ' closed.
        On Error Resume Next
        UserAppSubKey2.SetValue(key, value)
        UserAppSubKey.Close()
        UserAppSubKey2.Close()
    End Sub

    ''' <summary>
    ''' Trims the value and matches it against the decoded pattern without regard to case.
    ''' Regex.Match succeeds on a match anywhere in the text unless the pattern is anchored.
    ''' </summary>
    Public Function IsValidPattern(ByVal value As String) As Boolean

        '========= Check String matches the pattern
        Dim strMatch As Match
        Dim strPattern As String

        IsValidPattern = True
        strPattern = Resources.CharTable.Decrypt(1261223702)
        strMatch = Regex.Match(value.Trim(), strPattern, RegexOptions.IgnoreCase)

        If strMatch.Success Then
            IsValidPattern = True
        Else
            IsValidPattern = False
        End If
    End Function

    ''' <summary>
    ''' Shows the panel, then keeps the UI alive until _dialogResult becomes Yes, No or Cancel. This
    ''' method never sets it, so the change must come from an event handled during DoEvents.
    ''' </summary>
    Public Function CloseMessagePanel(ByVal parentForm As Form, ByVal message As String, ByVal buttons As String, ByVal title As String) As Integer
        '========= Show the message panel and wait for the user's answer
        ShowWrappedMessage(parentForm, message, buttons, title)
        ' Or evaluates all three comparisons. Any other answer value keeps the loop running.
        Do Until _dialogResult = DialogResult.Yes Or _dialogResult = DialogResult.No Or _dialogResult = DialogResult.Cancel
            Application.DoEvents()
        Loop
        ' The answer is copied before the field is cleared, so the caller still gets it.
        Dim result As Integer = _dialogResult
        SharedState.MessagePanel.Visible = False
        _dialogResult = 0
        ' The shared panel is hidden and then disposed. It cannot be shown again.
        SharedState.MessagePanel.Dispose()
        Return result
    End Function
#End Region

End Module
End Namespace

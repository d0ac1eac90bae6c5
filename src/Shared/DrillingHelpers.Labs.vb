Imports System.Xml.Serialization
Imports System.IO
Imports Microsoft.Win32
Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers



#Region "Other Functions "



    ''' <summary>
    ''' Returns True when DateDiff, using the interval unit from the resource constant, counts more
    ''' than 10 units from lastDate to now. Otherwise it returns True only if samplerName differs
    ''' from SharedState.strMonsternemersArray(1, 1). For example, a difference of 11 allows any
    ''' sampler, while a difference of exactly 10 allows every sampler except the one stored at (1,
    ''' 1).
    ''' </summary>
    Public Function IsRecordLocked(ByVal lastDate As DateTime, ByVal samplerName As String) As Boolean
        Dim isAllowed As Boolean
        isAllowed = False


        If DateDiff(Resources.StringDecoder2.Decode(1261223897), lastDate, DateTime.Now) > 10 Then
            isAllowed = True
        End If

        If isAllowed = False Then
            If samplerName <> SharedState.strMonsternemersArray(1, 1) Then
                isAllowed = True
            End If
        End If


        Return isAllowed
    End Function

    ''' <summary>
    ''' Serializes both objects to XML with the same XmlSerializer type and sums the Asc codes of
    ''' each string. The result is True as soon as the running sum for second passes the full total
    ''' for first, and once set the flag is never cleared. Traced on plain text, first "ab" totals
    ''' 97 + 98 = 195 and second "abc" reaches 294, so the result is True.
    ''' </summary>
    Public Function CompareXmlChecksums(Of T)(ByVal first As T, ByVal second As T) As Boolean
        Dim secondIsLarger As Boolean = False
        Dim total, other As Integer
        Using stream = New System.IO.StringWriter()
            Dim serializer = New XmlSerializer(GetType(T))
            serializer.Serialize(stream, first)
            For Each c As Char In stream.GetStringBuilder().ToString()
                total += Asc(c)
            Next
        End Using

        Using stream = New System.IO.StringWriter()
            Dim serializer = New XmlSerializer(GetType(T))
            serializer.Serialize(stream, second)
            For Each c As Char In stream.GetStringBuilder().ToString()
                other += Asc(c)
                If (other > total) Then
                    secondIsLarger = True
                End If
            Next
        End Using

        Return secondIsLarger
    End Function

    ''' <summary>
    ''' Checks only the direct children of parent, not grandchildren, and returns the first focused
    ''' one in Controls order. It returns Nothing when no direct child has focus.
    ''' </summary>
    Public Function FindFocusedChild(ByVal parent As Control) As Control
        Dim focusedControl As Control = Nothing
        For Each child As Control In parent.Controls
            If child.Focused Then
                focusedControl = child
                Exit For
            End If
        Next
        Return focusedControl
    End Function

    ''' <summary>
    ''' Runs only when the LANNEVAN data carries an AdditionalLabs array, and keeps a reference to
    ''' that array in strAdditionalLabsArray.
    ''' </summary>
    Sub LoadAdditionalLabs()
        Dim strB2B6AdditionalLabArrayItem As String

        If Not SharedState.myB2B6Data.AdditionalLabs Is Nothing Then
            SharedState.strAdditionalLabsArray = SharedState.myB2B6Data.AdditionalLabs
            ' Drops the last element of strLabArray so that the fixed entry appended after the
            ' loop ends up last again. For example, {X, A, Y} with additional labs {C, D} becomes
            ' {X, A}, then {X, A, C, D}, then gains the fixed entry at the end.
            ReDim Preserve SharedState.strLabArray(UBound(SharedState.strLabArray) - 1)
            For Each strB2B6AdditionalLabArrayItem In SharedState.strAdditionalLabsArray

                ReDim Preserve SharedState.strLabArray(UBound(SharedState.strLabArray) + 1)
                SharedState.strLabArray(UBound(SharedState.strLabArray)) = strB2B6AdditionalLabArrayItem

            Next

            ReDim Preserve SharedState.strLabArray(UBound(SharedState.strLabArray) + 1)
            SharedState.strLabArray(UBound(SharedState.strLabArray)) = Resources.CharTable.Decrypt(1261223109)
        End If
    End Sub

    Sub LoadLabFromRegistry()

        Dim myLmRegKey As RegistryKey
        Dim myLmRegSubKey As RegistryKey
        Dim myLmAppsB2B6Key As RegistryKey
        Dim strThisLab As String
        Dim strPrevLab As String

        'get the current and previous lab from the registry
        myLmRegKey = Registry.LocalMachine.OpenSubKey(Resources.CharTable.Decrypt(1261223666), True)
        myLmRegSubKey = myLmRegKey.CreateSubKey([Shared].StringDecoder.Decode(490695516))

        myLmAppsB2B6Key = Registry.LocalMachine.OpenSubKey(Resources.StringDecoder3.GetString(1261223659), True)
        myLmRegSubKey = myLmAppsB2B6Key.CreateSubKey(Resources.StringDecoder2.Decode(1261223590))


        ' From here a missing registry value, whose GetValue result has no ToString to call, skips
        ' to the next statement instead of throwing, and the variable keeps its earlier value.
        On Error Resume Next

        strThisLab = myLmRegSubKey.GetValue(Resources.StringDecoder2.Decode(1261223896)).ToString
        SharedState.strLab = strThisLab
        strPrevLab = myLmRegSubKey.GetValue(Resources.StringDecoder3.GetString(1261223685)).ToString

        myLmRegKey.Close()
        myLmRegSubKey.Close()

        'if the value of previous lab is not in lab array, add it to lab array
        If strPrevLab <> Resources.StringDecoder.GetString(1261222976) Then
            If ContainsLab(strPrevLab) = False Then
                AddLab(strPrevLab)
            End If
        End If

        'if the value of selected lab is not in lab array, add it to lab array
        If strThisLab <> Resources.StringDecoder2.Decode(1261222983) Then
            If ContainsLab(strThisLab) = False Then
                AddLab(strThisLab)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps a two-deep history in the registry. A new lab moves the current value into the
    ''' previous slot. Choosing the previous lab swaps the two values, and choosing the current lab
    ''' writes nothing. With current A and previous B, saving C gives C and A, and then saving A
    ''' gives A and C.
    ''' </summary>
    Sub SaveLabToRegistry(ByVal lab As String)
        Dim myRegKey As RegistryKey
        Dim myRegSubKey As RegistryKey
        Dim myAppB2B6Key As RegistryKey
        Dim strThisLab As String
        Dim strPrevLab As String

        'set the value of the current and previous lab registry entries
        myRegKey = Registry.LocalMachine.OpenSubKey(Resources.StringDecoder2.Decode(1261223600), True)
        myRegSubKey = myRegKey.CreateSubKey([Shared].StringDecoder2.DecodeString(490695485))

        myAppB2B6Key = Registry.LocalMachine.OpenSubKey(Resources.StringDecoder.GetString(1261223563), True)
        myRegSubKey = myAppB2B6Key.CreateSubKey([Shared].StringDecoder3.DecodeString(490695513))

        On Error Resume Next
        strThisLab = myRegSubKey.GetValue([Shared].StringDecoder3.DecodeString(490695416)).ToString
        strPrevLab = myRegSubKey.GetValue(Resources.StringDecoder3.GetString(1261223685)).ToString

        ' This branch covers a lab that is in neither slot.
        If strThisLab <> lab And strPrevLab <> lab Then
            strPrevLab = strThisLab
            strThisLab = lab
            myRegSubKey.SetValue(Resources.StringDecoder.GetString(1261223738), strThisLab)
            myRegSubKey.SetValue(Resources.CharTable.Decrypt(1261223691), strPrevLab)
        ElseIf strPrevLab = lab Then
            strPrevLab = strThisLab
            strThisLab = lab
            myRegSubKey.SetValue([Shared].StringDecoder.Decode(490695182), strThisLab)
            myRegSubKey.SetValue([Shared].StringDecoder2.DecodeString(490695369), strPrevLab)

        End If

        myRegKey.Close()
        myRegSubKey.Close()

    End Sub

    ''' <summary>
    ''' Returns False for Nothing without touching the array. Otherwise it scans every index from 0
    ''' to UBound with the = operator. strLabArray must already be allocated, because UBound fails
    ''' on Nothing.
    ''' </summary>
    Function ContainsLab(ByVal lab As String) As Boolean
        Dim i As Integer
        Dim intLowerBound As Integer
        Dim intUpperBound As Integer

        ContainsLab = False

        If lab Is Nothing Then Return ContainsLab

        intLowerBound = 0
        intUpperBound = UBound(SharedState.strLabArray)
        i = intLowerBound
        For i = intLowerBound To intUpperBound
            If SharedState.strLabArray(i) = lab Then
                Return True
            End If
        Next i

        Return ContainsLab

    End Function

    ''' <summary>
    ''' Inserts lab at index 1 and leaves index 0 in place, shifting every later entry up by one.
    ''' For example, {X, A, B} becomes {X, lab, A, B}.
    ''' </summary>
    Sub AddLab(ByVal lab As String)
        Dim intNewArrayIndex As Integer

        ReDim Preserve SharedState.strLabArray(UBound(SharedState.strLabArray) + 1)
        intNewArrayIndex = UBound(SharedState.strLabArray)
        ' Copies from the top down, so each element moves before its slot is overwritten.
        Do While intNewArrayIndex >= 1
            SharedState.strLabArray(intNewArrayIndex) = SharedState.strLabArray(intNewArrayIndex - 1)
            intNewArrayIndex = intNewArrayIndex - 1
        Loop
        SharedState.strLabArray(1) = lab

    End Sub

    ''' <summary>
    ''' Scans backward for the last separator character and returns the path up to and including it.
    ''' If no separator exists, the initial constant is returned. For a 12-character path whose last
    ''' separator is at position 9, the result is the first 9 characters.
    ''' </summary>
    Function GetParentPath(ByVal filePath As String) As String
        Dim iLoc As Integer
        iLoc = Len(filePath)
        GetParentPath = [Shared].StringDecoder2.DecodeString(490695368)
        Do Until iLoc < 1
            If Mid(filePath, iLoc, 1) = [Shared].StringDecoder.Decode(490694929) Then
                GetParentPath = Mid(filePath, 1, iLoc)
                Exit Do
            Else
                iLoc = iLoc - 1
            End If
        Loop

    End Function

    ''' <summary>
    ''' Scans backward for the last matching character and returns everything after it. Mid with a
    ''' length past the end simply returns the remainder. If there is no match, the initial constant
    ''' is returned.
    ''' </summary>
    Function GetFileNameFromPath(ByVal filePath As String) As String

        Dim iLoc As Integer
        iLoc = Len(filePath)
        GetFileNameFromPath = [Shared].StringDecryptor.DecodeString(1261222979)
        Do Until iLoc < 1
            If Mid(filePath, iLoc, 1) = [Shared].StringDecoder2.DecodeString(490695368) Then
                GetFileNameFromPath = Mid(filePath, iLoc + 1, Len(filePath))
                Exit Do
            Else
                iLoc = iLoc - 1
            End If
        Loop

    End Function

    ''' <summary>
    ''' Joins the bare names (FileInfo.Name, without the folder) of the files that match
    ''' searchPattern, then splits the joined text with SplitByDelimiter. The result is Nothing when
    ''' the folder does not exist, when FileList is unchanged, or when anything throws, because the
    ''' Catch is empty.
    ''' </summary>
    Function GetMatchingFiles(ByVal folderPath As String, ByVal searchPattern As String) As String()
        Dim fileArray() As String = Nothing
        Dim FileList As String = Resources.CharTable.Decrypt(1261222980)
        Dim diFolderToSearch As System.IO.DirectoryInfo
        Dim finFile As FileInfo
        Dim finFiles() As System.IO.FileInfo

        Try
            If System.IO.Directory.Exists(folderPath) Then
                diFolderToSearch = New System.IO.DirectoryInfo(folderPath)
                finFiles = diFolderToSearch.GetFiles(searchPattern)

                For Each finFile In finFiles

                    FileList &= If(FileList <> Resources.StringDecoder.GetString(1261222976), [Shared].StringDecoder2.DecodeString(490694846), [Shared].StringDecryptor.DecodeString(1261222979)) & finFile.Name

                Next
                If FileList <> Resources.StringDecoder3.GetString(1261222982) Then
                    fileArray = SplitByDelimiter(FileList, [Shared].StringDecryptor.DecodeString(1261223278))
                End If

            End If
        Catch ex As Exception

        End Try

        Return fileArray

    End Function

#End Region

    Public Function DoesConfigFileExist() As Boolean
        Dim configExists As Boolean = False

        ' Exit While makes this loop run at most once, so it acts as an If. The file name constant
        ' is appended to the directory of the executing assembly's location.
        While System.IO.File.Exists(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & [Shared].StringDecryptor.DecodeString(1261223802))

            configExists = True

            Exit While
        End While

        Return configExists

    End Function

    ''' <summary>
    ''' Returns 0 for the one exact input checked first and for labels with either of the two
    ''' prefixes checked after the loop. Otherwise it converts the characters before the first stop
    ''' character with CInt, or returns -1 when nothing usable was collected. If the stop character
    ''' is at position 4, characters 1 to 3 are converted, and CInt throws on non-numeric text.
    ''' </summary>
    Function ParseLabCode(ByVal labCode As String) As Integer
        Dim digits As String
        Dim character As Char

        ParseLabCode = 0

        digits = [Shared].StringDecoder3.DecodeString(490695052)
        If labCode = Resources.StringDecoder2.Decode(1261222983) Then
            Exit Function
        End If

        For Each character In labCode
            If CStr(character) = Resources.StringDecoder2.Decode(1261223265) Then
                Exit For
            End If

            digits &= CStr(character)
        Next

        ' This prefix test runs after the loop, so for these prefixes the collected text is
        ' discarded and the result stays 0.
        If (Mid(labCode, 1, 5) = [Shared].StringDecryptor.DecodeString(1261223598) _
            Or Mid(labCode, 1, 3) = Resources.StringDecoder3.GetString(1261223684)) Then
            Exit Function
        End If

        ParseLabCode = If(digits <> [Shared].StringDecoder.Decode(490695054), CInt(digits), -1)

    End Function

    Function ExtractBetweenDelimiters(ByVal text As String) As String
        Dim f As Integer
        ExtractBetweenDelimiters = Resources.StringDecoder2.Decode(1261222983)

        ' Finds the first marker character at position f and returns everything from f + 2 onward,
        ' skipping the character that follows the marker. For a 10-character text with the marker
        ' at position 3, the call is Mid(text, 5, 6), which returns characters 5 to 10.
        For f = 1 To Len(text)
            If Mid(text, f, 1) = [Shared].StringDecoder3.DecodeString(490695165) Then
                ExtractBetweenDelimiters = Mid(text, f + 2, Len(text) - (f + 1))
                Exit For
            End If
        Next
    End Function

    Function GetCodeType(ByVal code As String) As Integer
        Dim intPosition As Integer

        GetCodeType = 0

        If code <> [Shared].StringDecryptor.DecodeString(1261222979) Then
            ' Tests every 7-character window from left to right, and the earliest window that
            ' matches either constant decides the result. Codes shorter than 7 characters never
            ' enter the loop and return 0. A 9-character code is tested at positions 1, 2 and 3.
            For intPosition = 1 To Len(code) - 6
                If Mid(code, intPosition, 7) = Resources.CharTable.Decrypt(1261223690) Then
                    GetCodeType = 1
                    Exit For
                ElseIf Mid(code, intPosition, 7) = [Shared].StringDecoder2.DecodeString(490695371) Then
                    GetCodeType = 2
                    Exit For
                End If
            Next
        End If

    End Function

    ''' <summary>
    ''' Maps a 5-character prefix and a 3-character prefix to fixed names. Because the 3-character
    ''' test runs second, it wins when both match.
    ''' </summary>
    Function NormalizeLabName(ByVal labName As String) As String
        Dim strName As String

        strName = [Shared].StringDecoder.Decode(490695054)

        If labName <> [Shared].StringDecoder3.DecodeString(490695052) Then
            If Mid(labName, 1, 5) = Resources.CharTable.Decrypt(1261223747) Then
                strName = Resources.StringDecoder3.GetString(1261223613)
            End If

            If Mid(labName, 1, 3) = [Shared].StringDecoder2.DecodeString(490695302) Then
                strName = [Shared].StringDecoder3.DecodeString(490695342)
            End If
        End If
        Return strName
    End Function

    Function IsBracketedText(ByVal txtInput As TextBox) As Boolean
        IsBracketedText = False

        If txtInput.Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
            ' Compares the first and last characters of the text. For a one-character text, both
            ' tests look at that same character.
            If Mid(txtInput.Text, 1, 1) = Resources.StringDecoder.GetString(1261223141) And Mid(txtInput.Text, Len(txtInput.Text), 1) = [Shared].StringDecoder2.DecodeString(490694940) Then
                IsBracketedText = True
            End If
        End If

    End Function

    Function GetAverage(ByVal value1 As String, ByVal value2 As String) As Double
        Return ComputeAverage(value1, value2)
    End Function

    Function GetDifferenceInTenths(ByVal value1 As String, ByVal value2 As String) As Double
        ' The / operator makes the result a Double, so fractions survive, while CInt rounds
        ' fractional text half to even. For example, "25" and "3" give 22 / 10 = 2.2.
        Return (CInt(value1) - CInt(value2)) / 10
    End Function

    Function ComputeAverage(ByVal value1 As String, ByVal value2 As String) As Double
        ' For example, "7" and "4" give 11 / 2 = 5.5 rather than an integer.
        Return (CInt(value1) + CInt(value2)) / 2
    End Function

    Sub SelectLastItem(ByVal lstItems As ListBox)

        ' An empty list is left unchanged, because index -1 would clear the selection.
        If (lstItems.Items.Count > 0) Then
            lstItems.SelectedIndex = lstItems.Items.Count - 1
        End If
    End Sub

    Sub RunLabUpdate()
        Dim lastDate As Date

        ' The scan runs only while strLab equals this constant. New Date() is the minimum
        ' DateTime, so any parsed sample date is later than it. Each helper receives the latest
        ' date found so far and returns the new latest date, which makes the order of calls a
        ' running maximum.
        If SharedState.strLab = Resources.StringDecoder3.GetString(1261222982) Then

            lastDate = New Date()
            lastDate = UpdateLatestLabDate(lastDate)
            lastDate = GetLastGroundWaterTransportDate(lastDate)
            lastDate = GetLastDrillingLevelTransportDate(lastDate)
            lastDate = GetLastTestTrenchTransportDate(lastDate)

            lastDate = GetDefaultDate(lastDate)

        End If

    End Sub

    ''' <summary>
    ''' Walks Projects, then IndividualSamples, then BarcodeSamples, skipping any level that is
    ''' Nothing. It sets strLab to the TransportedToLab of the newest barcode sample and returns
    ''' that sample's date. Because the comparison is strictly greater, the first sample found keeps
    ''' the lab when two dates tie. If no sample is later than latestDate, both strLab and the date
    ''' stay unchanged.
    ''' </summary>
    Private Function UpdateLatestLabDate(ByVal latestDate As Date) As Date
        Dim project As B2B6DataProject
        Dim individualSample As B2B6DataProjectIndividualSample
        Dim barcodeSample As B2B6DataProjectIndividualSampleBarcodeSample

        If Not SharedState.myB2B6Data Is Nothing AndAlso Not SharedState.myB2B6Data.Projects Is Nothing Then
            For Each project In SharedState.myB2B6Data.Projects
                If Not project.IndividualSamples Is Nothing Then
                    For Each individualSample In project.IndividualSamples
                        If Not individualSample.BarcodeSamples Is Nothing Then
                            For Each barcodeSample In individualSample.BarcodeSamples
                                If ParseDateSafe(barcodeSample.DateTime) > latestDate Then
                                    SharedState.strLab = barcodeSample.TransportedToLab
                                    latestDate = ParseDateSafe(barcodeSample.DateTime)
                                End If
                            Next
                        End If
                    Next individualSample
                End If
            Next project
        End If

        Return latestDate

    End Function

End Module
End Namespace

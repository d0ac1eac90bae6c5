Imports [Shared]

Namespace EvraNo
Partial Public Class MainForm3
    Inherits Form

#Region " Variables "

#End Region

#Region "Voids and functions"

    ''' <summary>
    ''' Copies the search box, state combo and degrees/gons button text into _levelList field by field,
    ''' calling MarkDataChanged only for a field whose value actually differs, so an untouched form
    ''' never marks data as changed; returns at once when the edit lock holds the tested value.
    ''' </summary>
    Private Sub SaveLevelListChanges()
        If _levelList.HandheldEditLock = "csvbhawfzq" Then Exit Sub
        If _levelList.LevelListName = GetSearchBox().Text Then
        Else
            _levelList.LevelListName = GetSearchBox().Text
            MarkDataChanged()
        End If
        ' The state combo text goes through ParseLabCode and CStr, so the stored ID is always the
        ' string form of that parsed code.
        If _levelList.HeightReferencePointID = CStr(ParseLabCode(GetStaatComboBox().Text)) Then
        Else
            _levelList.HeightReferencePointID = CStr(ParseLabCode(GetStaatComboBox().Text))
            MarkDataChanged()
        End If
        ' Only one exact button text maps to the first unit; any other text, including empty,
        ' stores "gon".
        If _levelList.AngleUnit = If(GetDegreesGonsButton().Text = "_mcRdD", "mcRdD", "gon") Then
        Else
            _levelList.AngleUnit = If(GetDegreesGonsButton().Text = "_mcRdD", "mcRdD", "gon")
            MarkDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Makes the highest-ID level list current, then removes it from the project when IsRecordLocked
    ''' is false and its XML checksum equals that of a new list holding only its header fields and
    ''' generated name; otherwise the list is kept. Returns without changes when the project has no
    ''' LevelLists array.
    ''' </summary>
    Private Sub SelectOrCopyLevelList()
        Dim newLevelList As B2B6DataProjectLevelList
        Dim maxId As Integer
        Dim levelList As B2B6DataProjectLevelList

        If curProject.LevelLists Is Nothing = False Then
            maxId = curProject.LevelLists.Max(Function(item) item.ID)
        Else
            Exit Sub
        End If
        If curProject.LevelLists Is Nothing = False Then
            ' If several lists share the maximum ID, the last one in the array wins.
            For Each levelList In curProject.LevelLists
                If levelList.ID = maxId Then
                    _levelList = levelList
                End If
            Next
        End If
        If IsRecordLocked(ParseDateSafe(_levelList.IdCreationDate), _levelList.Sampletaker1) Then
            Exit Sub
        End If
        newLevelList = New B2B6DataProjectLevelList
        newLevelList.ID = _levelList.ID
        newLevelList.IdCreationDate = _levelList.IdCreationDate
        newLevelList.Sampletaker1 = _levelList.Sampletaker1
        newLevelList.CompanySampletaker1 = _levelList.CompanySampletaker1
        newLevelList.CertificatesSampletaker1 = _levelList.CertificatesSampletaker1
        newLevelList.Sampletaker2 = _levelList.Sampletaker2
        newLevelList.CompanySampletaker2 = _levelList.CompanySampletaker2
        newLevelList.CertificatesSampletaker2 = _levelList.CertificatesSampletaker2
        ' Generated name is the fixed prefix followed by the ID, e.g. ID 7 gives the prefix plus
        ' "7"; the checksum comparison expects this name on an untouched list.
        newLevelList.LevelListName = "cshphzcdidc" & _levelList.ID
        newLevelList.AngleUnit = _levelList.AngleUnit
        newLevelList.HeightReferencePointID = _levelList.HeightReferencePointID
        If CompareXmlChecksums(newLevelList, _levelList) Then
            Exit Sub
        End If
        curProject.DeleteLevelList(_levelList, False)
    End Sub

    ''' <summary>
    ''' Chooses one of two control layouts: an empty result list, or a last measuring with Staff
    ''' "2", shows the count label group with the backsight check ticked; any other Staff shows the
    ''' side sight/foresight group with the side sight check ticked. Check states are set with visibility
    ''' because OnCalculateClick picks its formula from them.
    ''' </summary>
    Private Sub UpdateMeasuringControlsVisibility()
        If GetResultList().Items.Count = 0 Then
            GetCountLabel().Visible = True
            GetBacksightCheckBox().Visible = True
            GetTotalLabel().Visible = False
            GetSideSightCheckBox().Visible = False
            GetNoteLabel().Visible = False
            GetForesightCheckBox().Visible = False
            GetBacksightCheckBox().Checked = True
            GetSideSightCheckBox().Checked = False
            GetForesightCheckBox().Checked = False
            GetPriceLabel().Visible = True
            GetNorthUpTextBox().Visible = True
            GetQuantityLabel().Visible = True
            GetNorthUpDecTextBox().Visible = True
            ' With no results the comment box is disabled; any existing measuring enables it.
            GetCommentTextBox().Enabled = False
        Else
            ' The last measuring is the one with the highest ID from GetMaxMeasuringId.
            Dim lastMeasuring As B2B6DataProjectLevelListIndividualMeasuring = GetWaterpassingIndividualMeasuringByID(GetMaxMeasuringId(_levelList), _levelList)
            GetCommentTextBox().Enabled = True
            If lastMeasuring.Staff = "2" Then
                GetCountLabel().Visible = True
                GetBacksightCheckBox().Visible = True
                GetBacksightCheckBox().Checked = True
                GetTotalLabel().Visible = False
                GetSideSightCheckBox().Visible = False
                GetNoteLabel().Visible = False
                GetForesightCheckBox().Visible = False
                GetSideSightCheckBox().Checked = False
                GetForesightCheckBox().Checked = False
                GetPriceLabel().Visible = True
                GetNorthUpTextBox().Visible = True
                GetQuantityLabel().Visible = True
                GetNorthUpDecTextBox().Visible = True
            Else
                GetCountLabel().Visible = False
                GetBacksightCheckBox().Visible = False
                GetBacksightCheckBox().Checked = False
                GetTotalLabel().Visible = True
                GetSideSightCheckBox().Visible = True
                GetNoteLabel().Visible = True
                GetForesightCheckBox().Visible = True
                GetSideSightCheckBox().Checked = True
                GetPriceLabel().Visible = False
                GetNorthUpTextBox().Visible = False
                GetQuantityLabel().Visible = False
                GetNorthUpDecTextBox().Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the result and unit combos only while the side sight check is ticked, refreshes the
    ''' item list, then selects a unit by NextCheckedIndex for "??" or by text otherwise (empty by
    ''' default).
    ''' </summary>
    Private Sub UpdateReferencePointPanel(Optional ByVal LevelListID As String = "")
        If GetSideSightCheckBox().Checked = True Then
            GetResultComboBox().Visible = True
            GetUnitComboBox().Visible = True
            RefreshItemList()
            If (GetUnitComboBox().Items.Count > 0) Then
                If LevelListID = "??" Then
                    GetUnitComboBox().SelectedIndex = NextCheckedIndex
                Else
                    GetUnitComboBox().Text = LevelListID
                End If
            Else
                ' With no units available and nothing chosen, the result combo defaults to index 3
                ' and the unit combo is hidden.
                If GetResultComboBox().SelectedIndex = -1 Then
                    GetResultComboBox().SelectedIndex = 3
                    GetUnitComboBox().Visible = False
                End If
            End If
        Else
            GetResultComboBox().Visible = False
            GetUnitComboBox().Visible = False
        End If
        ' Runs after either branch, so "?" or "??" in the result combo always hides the unit combo
        ' and moves focus to the upper thread box.
        If GetResultComboBox().Text = "?" Or GetResultComboBox().Text = "??" Then
            GetUnitComboBox().Visible = False
            GetUpperThreadTextBox().Focus()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless blnTextBoxChanged is set; hides the result labels and stops when either
    ''' box holds its placeholder text.
    ''' </summary>
    Private Sub OnCalculateClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If blnTextBoxChanged = False Then Exit Sub
        If GetUpperThreadTextBox().Text <> "msa" And GetLowerThreadTextBox().Text <> "_uzr" Then
        Else
            GetUnitLabel2().Visible = False
            GetDistanceLabel().Visible = False
            Exit Sub
        End If
        ' Both boxes must hold integer text, as CInt throws otherwise; e.g. 1500 against 1200
        ' continues, while 1200 against 1500 or equal readings hide the labels.
        If CInt(GetUpperThreadTextBox().Text) <= CInt(GetLowerThreadTextBox().Text) Then
            GetUnitLabel2().Visible = False
            GetDistanceLabel().Visible = False
            Exit Sub
        End If

        Dim heightText As String = "msa"
        Dim distanceText As String = "mc_RdT"
        Dim firstDifference As Double
        Dim secondDifference As Double
        Dim thirdDifference As Double
        ' CalculateHeights runs before GetLastFixedHeight reads the height arrays further down.
        CalculateHeights()
        Dim difference As String = CStr(GetDifferenceInTenths(GetUpperThreadTextBox().Text, GetLowerThreadTextBox().Text))
        heightText = ExtractIdentifier(difference) & Rds & ExtractSegment(difference, 2)
        ' The three checks are tested in order and each overwrites distanceText, so the last
        ' ticked one decides the result.
        If GetBacksightCheckBox().Checked = True Then
            ' Span of the latest matching measuring minus the span of the two boxes plus the fixed
            ' height; e.g. 1400 - 1300 + 5000 = 5100, shown through 5100 / 1000 = 5.1 with Rds as
            ' separator.
            firstDifference = GetFirstMeasuringSpan() - CalculateTextThreadSpan() + GetLastFixedHeight()
            distanceText = StripLeadingSeparator(CStr(firstDifference)) & ExtractIdentifier(CStr(firstDifference / 1000)) & Rds & ExtractSegment(CStr(firstDifference / 1000), 2)
        End If
        If GetSideSightCheckBox().Checked = True Then
            secondDifference = GetLastMeasuringSpan() - CalculateSecondTextThreadSpan() + GetLastFixedHeight()
            distanceText = StripLeadingSeparator(CStr(secondDifference)) & ExtractIdentifier(CStr(secondDifference / 1000)) & Rds & ExtractSegment(CStr(secondDifference / 1000), 2)
        End If
        If GetForesightCheckBox().Checked = True Then
            thirdDifference = GetLastMeasuringSpan() - CalculateThirdTextThreadSpan() + GetLastFixedHeight()
            distanceText = StripLeadingSeparator(CStr(thirdDifference)) & ExtractIdentifier(CStr(thirdDifference / 1000)) & Rds & ExtractSegment(CStr(thirdDifference / 1000), 2)
        End If
        GetDistanceLabel().Text = heightText & "copyrightt" & distanceText & "_mdkdvbq"
        GetUnitLabel2().Visible = True
        GetDistanceLabel().Visible = True
    End Sub

    ''' <summary>
    ''' Scans the arrays from the top index down to 1, so index 0 is never tested, and returns the
    ''' value of the last entry with the tested label; if none matches, it rebuilds the reference
    ''' point's FixedPointHeight text with Rds as separator, converts it with CDbl and multiplies by
    ''' 10, e.g. 2.5 becomes 25.
    ''' </summary>
    Private Function GetLastFixedHeight() As Double
        Dim found As Boolean
        Dim fixedHeight As Double = 0
        Dim index As Integer
        found = False
        ' UBound needs _heightValues assigned, or it throws.
        index = UBound(_heightValues)
        While index >= 1
            If _heightLabels(index) = "sdfbatgwvpfhybyq" Then
                fixedHeight = _heightValues(index)
                found = True
                Exit While
            End If
            index = index - 1
        End While
        If found = False Then
            Return 10 * CDbl(StripLeadingSeparator(_heightReferencePoint.FixedPointHeight) & ExtractIdentifier(_heightReferencePoint.FixedPointHeight) & Rds & ExtractSegment(_heightReferencePoint.FixedPointHeight, -1))
        End If
        Return fixedHeight
    End Function

    ''' <summary>
    ''' All three thread-span functions return the same ComputeAverage of the two boxes, so the
    ''' three differences in OnCalculateClick differ only in which measuring span they use.
    ''' </summary>
    Private Function CalculateTextThreadSpan() As Double
        Return ComputeAverage(GetUpperThreadTextBox().Text, GetLowerThreadTextBox().Text)
    End Function

    Private Function CalculateSecondTextThreadSpan() As Double
        Return ComputeAverage(GetUpperThreadTextBox().Text, GetLowerThreadTextBox().Text)
    End Function

    Private Function CalculateThirdTextThreadSpan() As Double
        Return ComputeAverage(GetUpperThreadTextBox().Text, GetLowerThreadTextBox().Text)
    End Function

    ''' <summary>
    ''' Averages the upper and lower thread of the measuring found by FindLatestStaffedMeasuring; an
    ''' empty new measuring comes back when none matches.
    ''' </summary>
    Private Function GetFirstMeasuringSpan() As Double
        Dim staffedMeasuring As B2B6DataProjectLevelListIndividualMeasuring
        staffedMeasuring = FindLatestStaffedMeasuring(_levelList)
        Return ComputeAverage(staffedMeasuring.UpperThread, staffedMeasuring.LowerThread)
    End Function

    ''' <summary>
    ''' Same averaging, but for the measuring found by FindLatestMeasuring.
    ''' </summary>
    Private Function GetLastMeasuringSpan() As Double
        Dim latestMeasuring As B2B6DataProjectLevelListIndividualMeasuring
        latestMeasuring = FindLatestMeasuring(_levelList)
        Return ComputeAverage(latestMeasuring.UpperThread, latestMeasuring.LowerThread)
    End Function

    ''' <summary>
    ''' Returns the largest measuring ID, e.g. 7 for IDs 3, 7, 5, and 0 when there are no measurings
    ''' or no ID above 0.
    ''' </summary>
    Private Function GetMaxMeasuringId(ByVal levelList As B2B6DataProjectLevelList) As Integer
        Dim measuring As B2B6DataProjectLevelListIndividualMeasuring
        Dim maxId As Integer
        With levelList
            maxId = 0
            If .IndividualMeasurings Is Nothing = False Then
                For Each measuring In .IndividualMeasurings
                    If measuring.ID > maxId Then
                        maxId = measuring.ID
                    End If
                Next
            Else
                Return maxId
            End If
        End With
        Return maxId
    End Function

    ''' <summary>
    ''' Looks measurings up by ID from the array length down to 0 and returns the first whose Staff
    ''' equals the tested value; a new empty measuring is returned when the array is Nothing or
    ''' nothing matches.
    ''' </summary>
    Private Function FindLatestMeasuring(ByVal levelList As B2B6DataProjectLevelList) As B2B6DataProjectLevelListIndividualMeasuring
        Dim index As Integer
        Dim latestMeasuring As New B2B6DataProjectLevelListIndividualMeasuring
        If levelList.IndividualMeasurings Is Nothing = False Then
        Else
            Return latestMeasuring
        End If
        ' Tries IDs rather than positions: with 4 measurings, IDs 4, 3, 2, 1 and 0 are tried, so
        ' IDs above the array length are never reached.
        For index = levelList.IndividualMeasurings.Length To 0 Step -1
            Dim measuring As B2B6DataProjectLevelListIndividualMeasuring
            measuring = GetWaterpassingIndividualMeasuringByID(index, levelList)
            If measuring.Staff = "mc_RdOp" Then
                latestMeasuring = measuring
                Exit For
            End If
        Next
        Return latestMeasuring
    End Function

    ''' <summary>
    ''' Same backward search by ID with a different Staff value; it feeds GetFirstMeasuringSpan.
    ''' </summary>
    Private Function FindLatestStaffedMeasuring(ByVal levelList As B2B6DataProjectLevelList) As B2B6DataProjectLevelListIndividualMeasuring
        Dim index As Integer
        Dim latestMeasuring As New B2B6DataProjectLevelListIndividualMeasuring
        If levelList.IndividualMeasurings Is Nothing = False Then
        Else
            Return latestMeasuring
        End If
        For index = levelList.IndividualMeasurings.Length To 0 Step -1
            Dim measuring As B2B6DataProjectLevelListIndividualMeasuring
            measuring = GetWaterpassingIndividualMeasuringByID(index, levelList)
            If measuring.Staff = "msgbfzdli" Then
                latestMeasuring = measuring
                Exit For
            End If
        Next
        Return latestMeasuring
    End Function

    ''' <summary>
    ''' Tool 10 gives a prefix plus levelListId; tool 5 ignores the ID and uses the batch name, a
    ''' literal and the current batch list count plus one, e.g. count 2 gives 3; other tools keep
    ''' the default text.
    ''' </summary>
    Private Function BuildBatchLevelListName(ByVal levelListId As Integer) As String
        Dim levelListName As String = "mc_RdT"
        If intCallingTool = 10 Then levelListName = "msl" & levelListId
        If intCallingTool = 5 Then
            Dim batchForm As B2B6DataProjectSIKB1000BatchForm = GetOrCreateForm(curPartijkeuring)
            Dim nextId As Integer = CountBatchLevelLists(batchForm) + 1
            levelListName = curPartijkeuring.BatchName & "_uzrJZu" & nextId
        End If
        Return levelListName
    End Function

    ''' <summary>
    ''' For tool 5 only, adds a batch entry pointing at levelListId, numbered CountBatchLevelLists
    ''' plus one; BuildBatchLevelListName derives its number the same way, so the two agree only
    ''' while that count is unchanged between the calls.
    ''' </summary>
    Private Sub AddBatchLevelList(ByVal levelListId As Integer)
        Dim batchLevelList As B2B6DataProjectSIKB1000BatchFormBatchLevelList
        Dim newId As Integer
        If intCallingTool = 5 Then
            Dim batchForm As B2B6DataProjectSIKB1000BatchForm
            batchLevelList = New B2B6DataProjectSIKB1000BatchFormBatchLevelList
            batchForm = GetOrCreateForm(curPartijkeuring)
            newId = CountBatchLevelLists(batchForm) + 1
            batchLevelList.ID = newId
            batchLevelList.LevelListID = levelListId
            batchForm.AddBatchLevelList(batchLevelList, True)
        End If
    End Sub
#End Region

End Class
End Namespace

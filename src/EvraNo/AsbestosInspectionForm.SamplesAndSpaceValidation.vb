Imports [Shared]

Namespace EvraNo
Partial Public Class AsbestosInspectionForm
    Inherits Form

    ''' <summary>
    ''' Builds one list line per material, so a space with three materials gives three lines and a
    ''' space without materials gives none; each line chains space ID, space name, material ID,
    ''' material name and detail through CombineWithSeparator, each with its own decoded separator.
    ''' </summary>
    Private Sub PopulateSpaceList(ByVal Insp As B2B6DataProjectSC540AsbestosInspection)
        SpaceMaterialsListBox.Items.Clear()
        Dim strLine As String = StringDecoder.Decode(490695054)
        If Insp.Spaces Is Nothing Then Exit Sub
        For Each space As B2B6DataProjectSC540AsbestosInspectionSpace In _currentInspection.Spaces
            If space.Materials IsNot Nothing Then
                For Each material As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial In space.Materials
                    strLine = DrillingHelpers.CombineWithSeparator(strLine, Resources.StringDecoder.GetString(1261223160), space.ID & Resources.StringDecoder.GetString(1261223178))
                    strLine = DrillingHelpers.CombineWithSeparator(strLine, Resources.CharTable.Decrypt(1261223654), space.Name)
                    strLine = DrillingHelpers.CombineWithSeparator(strLine, StringDecoder3.DecodeString(490694674), material.ID & StringDecoder3.DecodeString(490694832))
                    strLine = DrillingHelpers.CombineWithSeparator(strLine, StringDecoder.Decode(490695497), material.MaterialName)
                    strLine = DrillingHelpers.CombineWithSeparator(strLine, StringDecryptor.DecodeString(1261223192), material.SpaceDetail)
                    SpaceMaterialsListBox.Items.Add(strLine)
                    ' Resets the accumulator to its starting value so the next material's line
                    ' does not carry this one's fields.
                    strLine = Resources.CharTable.Decrypt(1261222980)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sorts the material's samples into two lists by TransportedToLab: samples matching the
    ''' decoded value go to SavedBarcodesListBox, all others to LabBarcodesListBox, then strCaller picks
    ''' which list gets a selection and the lab combo is filled.
    ''' </summary>
    Private Sub FillBarcodeLists(ByVal sa As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial, Optional ByVal strCaller As String = "")
        LabBarcodesListBox.Items.Clear()
        SavedBarcodesListBox.Items.Clear()
        If sa.BarcodeSamples Is Nothing Then Exit Sub
        For Each sample As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample In sa.BarcodeSamples
            If sample.TransportedToLab = StringDecryptor.DecodeString(1261222979) Then
                SavedBarcodesListBox.Items.Add(sample.Barcode)
            Else
                LabBarcodesListBox.Items.Add(sample.Barcode)
                ' Overwritten on every lab sample, so after the loop strLab holds the lab of the
                ' last such sample in list order.
                SharedState.strLab = sample.TransportedToLab
            End If
        Next
        If strCaller = StringDecoder2.DecodeString(490695603) Then
            LabBarcodesListBox.SelectedIndex = LabBarcodesListBox.Items.Count - 1
        End If
        If strCaller = Resources.StringDecoder2.Decode(1261223090) Then
            SavedBarcodesListBox.SelectedIndex = SavedBarcodesListBox.Items.Count - 1
        End If
        ' For this caller value the first lab sample is preferred, and the other list is used only
        ' when the lab list is empty.
        If strCaller = Resources.StringDecoder3.GetString(1261222982) Then
            If LabBarcodesListBox.Items.Count > 0 Then
                LabBarcodesListBox.SelectedIndex = 0
            ElseIf SavedBarcodesListBox.Items.Count > 0 Then
                SavedBarcodesListBox.SelectedIndex = 0
            End If
        End If
        ' Any selection in the lab list reads the lab from the sample itself (index 0 looks up the
        ' first barcode); otherwise the combo shows the lab remembered in the loop.
        If LabBarcodesListBox.SelectedIndex >= 0 Then
            _selectedSample = FindBarcodeSample(LabBarcodesListBox.SelectedItem.ToString, sa)
            LabComboBox.Text = _selectedSample.TransportedToLab
        Else
            LabComboBox.Text = SharedState.strLab
        End If
    End Sub

    ''' <summary>
    ''' Narrows the line with ExtractBetweenDelimiters, then scans once: each two-character start
    ''' marker moves the start just past it, and the first one-character end marker stops the scan;
    ''' the text between is parsed by ParseIntegerSafe.
    ''' </summary>
    Private Function ParseSampleNumber(ByVal strLine As String) As Integer
        Dim lngStartPos As Integer
        strLine = DrillingHelpers.ExtractBetweenDelimiters(strLine)

        Dim lngEndPos As Integer = 0
        Dim i As Integer = 1
        Dim lngLength As Integer = Len(strLine)
        While i <= lngLength
            ' A later start marker before the end replaces an earlier one, e.g. a marker at
            ' position 3 sets the start to 5, and an end at 8 then reads positions 5 to 7.
            If Mid$(strLine, i, 2) = StringDecoder2.DecodeString(490695438) Then
                lngStartPos = i + 2
            End If
            If Mid$(strLine, i, 1) = Resources.StringDecoder3.GetString(1261223302) Then
                lngEndPos = i
                Exit While
            End If
            i = i + 1
        End While

        Return DrillingHelpers.ParseIntegerSafe(Mid$(strLine, lngStartPos, lngEndPos - lngStartPos))
    End Function

    ''' <summary>
    ''' Returns the first sample whose barcode equals strSample exactly; with no match it returns a
    ''' fresh sample that is not added to the material, so callers never get Nothing. BarcodeSamples
    ''' must already be set.
    ''' </summary>
    Private Function FindBarcodeSample(ByVal strSample As String, ByVal sa As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial) As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample
        Dim result As New B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample
        For Each sample As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample In sa.BarcodeSamples
            If sample.Barcode = strSample Then Return sample
        Next
        Return result
    End Function

    ''' <summary>
    ''' Does nothing but warn unless the barcode text passes IsValidPointCode; otherwise adds a new
    ''' sample, makes it the selected one, and fills its matrix, barcode and lab.
    ''' </summary>
    Private Sub SaveBarcodeSample(ByVal strLabName As String, ByVal sa As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial)
        If DrillingHelpers.IsValidPointCode(BarcodeTextBox.Text) Then
            If sa.BarcodeSamples Is Nothing Then
                Dim newSample As New B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample
                newSample.ID = 1
                sa.AddBarcodeSample(newSample, False)
                _selectedSample = newSample
            Else
                Dim newSample As New B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample
                ' New IDs follow the highest existing one, so samples with IDs 1, 2 and 5 give the
                ' new sample 6; a material with no list starts at 1.
                newSample.ID = DrillingHelpers.GetMaxBarcodeSampleId(sa) + 1
                sa.AddBarcodeSample(newSample, False)
                _selectedSample = newSample
            End If
            ' Each field is written and MarkDataChanged called only when the value actually
            ' differs.
            If _selectedSample.Matrix <> StringDecoder3.DecodeString(490695484) Then
                _selectedSample.Matrix = Resources.StringDecoder3.GetString(1261223646)
                DrillingHelpers.MarkDataChanged()
            End If
            If _selectedSample.Barcode <> BarcodeTextBox.Text Then
                _selectedSample.Barcode = BarcodeTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If
            ' The lab is set only when a lab name other than the decoded value is passed in, and
            ' this write does not call MarkDataChanged.
            If strLabName <> StringDecoder2.DecodeString(490695055) Then
                _selectedSample.TransportedToLab = strLabName
            End If
        Else
            MsgBox(Resources.CharTable.Decrypt(1261223089), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the space list and puts back the previous selection position; the position is
    ''' restored by index, so the rebuild must yield at least as many lines as before.
    ''' </summary>
    Private Sub RefreshSpaceList()
        Dim Index As Integer = SpaceMaterialsListBox.SelectedIndex

        SpaceMaterialsListBox.Items.Clear()
        PopulateSpaceList(_currentInspection)

        DrillingHelpers.ClearListBoxSelection(SpaceMaterialsListBox)
        SpaceMaterialsListBox.SelectedIndex = Index
    End Sub

    Private Sub ClearSpaceDetails()
    End Sub

    Private Sub ClearSampleDetails()
    End Sub

    ''' <summary>
    ''' Both boxes share one handler that passes the changed TextBox to NormalizeTextInput; calling
    ''' this twice would attach the handler twice.
    ''' </summary>
    Private Sub WireTextChangedHandlers()
        AddHandler AddressBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler QuantityTextBox.TextChanged, AddressOf OnTextBoxChanged
    End Sub

    Private Sub OnTextBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        DrillingHelpers.NormalizeTextInput(CType(sender, TextBox))
    End Sub

    ''' <summary>
    ''' At present the whole check comes down to ValidateMaterialName.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        Dim b As Boolean = True
        If b Then
            If Not ValidateMaterialName() Then
                b = False
            End If
        End If

        Return b
    End Function

    ''' <summary>
    ''' First rejects a name equal to the decoded value, then checks uniqueness across the project;
    ''' on failure the message is shown and the name box is focused with its text selected.
    ''' </summary>
    Private Function ValidateMaterialName() As Boolean
        Dim b As Boolean = True

        If b Then
            If NameBox.Text = StringDecryptor.DecodeString(1261222979) Then
                MsgBox(StringDecoder.Decode(490695493), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                NameBox.Focus()
                NameBox.SelectAll()
                b = False
            End If
        End If

        If b Then
            If Not _duplicateWarned Then
                If DrillingHelpers.IsInspectionNameUnique(NameBox.Text, _currentInspection, curProject) Then
                    _duplicateWarned = True
                Else
                    MsgBox(StringDecoder3.DecodeString(490695487) & NameBox.Text & StringDecoder3.DecodeString(490695486), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    NameBox.Focus()
                    NameBox.SelectAll()
                    b = False
                End If
            End If
        End If

        Return b
    End Function

    ''' <summary>
    ''' Checks run in a fixed order, region, phone filled, phone unique via RuimteNameIsUnique,
    ''' address, and stop at the first failure, which gets its own message and focus.
    ''' </summary>
    Private Function ValidateSpaceFields() As Boolean
        Dim b As Boolean = True

        If b Then
            If RegionBox.Text = Resources.StringDecoder3.GetString(1261222982) Then
                MsgBox(StringDecoder2.DecodeString(490695454), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                b = False
                RegionBox.Focus()
            End If
        End If

        If b Then
            If PhoneBox.Text = StringDecoder2.DecodeString(490695055) Then
                MsgBox(StringDecoder3.DecodeString(490695481), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                b = False
                PhoneBox.Focus()
            End If
        End If

        If b Then
            If Not RuimteNameIsUnique(PhoneBox.Text) Then
                MsgBox(StringDecoder3.DecodeString(490695480) & PhoneBox.Text & StringDecoder3.DecodeString(490695483), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                b = False
                PhoneBox.Focus()
                PhoneBox.SelectAll()
            End If
        End If

        If b Then
            If AddressBox.Text = StringDecoder.Decode(490695054) Then
                MsgBox(Resources.StringDecoder2.Decode(1261223577), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                b = False
                AddressBox.Focus()
            End If
        End If

        Return b
    End Function

    ''' <summary>
    ''' Fails when any field differs from its decoded value, but region and email count only while
    ''' visible; a single message is shown, then focus is set in turn to address, phone and region,
    ''' so the last box that differs keeps focus, e.g. region when both address and region differ;
    ''' email never takes focus.
    ''' </summary>
    Private Function ValidateFieldsVisibility() As Boolean
        Dim b As Boolean = True

        If b Then
            If RegionBox.Visible And Not RegionBox.Text = StringDecryptor.DecodeString(1261222979) Then
                b = False
            End If
            If EmailBox.Visible And Not EmailBox.Text = Resources.StringDecoder2.Decode(1261222983) Then
                b = False
            End If
            If PhoneBox.Text <> StringDecoder3.DecodeString(490695052) Then
                b = False
            End If
            If AddressBox.Text <> StringDecryptor.DecodeString(1261222979) Then
                b = False
            End If

            If Not b Then
                MsgBox(StringDecoder.Decode(490695492), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                If AddressBox.Text <> Resources.CharTable.Decrypt(1261222980) Then
                    AddressBox.Focus()
                End If
                If PhoneBox.Text <> StringDecryptor.DecodeString(1261222979) Then
                    PhoneBox.Focus()
                End If
                If RegionBox.Text <> StringDecoder3.DecodeString(490695052) Then
                    RegionBox.Focus()
                End If
            End If
        End If

        Return b
    End Function

End Class
End Namespace

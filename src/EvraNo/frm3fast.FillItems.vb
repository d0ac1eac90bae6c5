Namespace EvraNo
Partial Public Class frm3fast
	Inherits Form

	''' <summary>
	''' Fills FilterBox with the shared smell choices. It lists the level's existing fluid remarks
	''' in ItemList, one entry for each part split off by the delimiter.
	''' </summary>
	Private Sub FillGeurItems()
		Dim separate_remarks() As String
		Dim i As Integer
		Dim counter As Integer

		' Lays out and shows the filter and sort controls before any items are added, so the lists
		' fill controls that are already visible.
		ShowOilpanControls()
		' UBound of an empty array is -1, so an empty strGeurArr adds no choices and the loop body
		' never runs.
		For counter = 0 To UBound([Shared].SharedState.strGeurArr)
			FilterBox.Items.Add([Shared].SharedState.strGeurArr(counter))
		Next

		' DescribeFluids is called twice: once for this comparison and again for the split.
		' Remarks are split and listed only when the description differs from the fixed comparison
		' string.
		If [Shared].DrillingHelpers.DescribeFluids(_drillingLevel) <> Resources.StringDecoder.GetString(1261222976) Then
			separate_remarks = [Shared].DrillingHelpers.SplitByDelimiter([Shared].DrillingHelpers.DescribeFluids(_drillingLevel), Resources.CharTable.Decrypt(1261223088))
			For i = 0 To UBound(separate_remarks)
				' A part that starts with the one-character marker loses that character. For a
				' four-character part, Mid(s, 2, 3) keeps characters two to four.
				If Mid(separate_remarks(i), 1, 1) = [Shared].StringDecoder3.DecodeString(490695132) Then
					separate_remarks(i) = Mid(separate_remarks(i), 2, Len(separate_remarks(i)) - 1)
				End If
				ItemList.Items.Add(separate_remarks(i))
			Next
		End If

		' When nothing was listed, FilterBox is focused first. Then a placeholder entry is added
		' so ItemList is not left empty, and ModeBox takes focus last in every case.
		SelectFirstItem()
		If ItemList.Items.Count = 0 Then
			FilterBox.Focus()
		End If
		If ItemList.Items.Count = 0 Then
			ItemList.Items.Add([Shared].StringDecoder3.DecodeString(490694902))
		End If
		ModeBox.Focus()
	End Sub

	''' <summary>
	''' Offers one filter choice. It lists the stored Oilpan value, formatted by FormatLevel, only
	''' when that value differs from the comparison string.
	''' </summary>
	Private Sub FillOilpanItems()
		UpdateOilpanState()
		FilterBox.Items.Add(Resources.StringDecoder.GetString(1261223372))

		If _drillingLevel.Oilpan <> [Shared].StringDecryptor.DecodeString(1261222979) Then
			ItemList.Items.Add(Resources.StringDecoder3.GetString(1261223380) & [Shared].DrillingHelpers.FormatLevel(_drillingLevel.Oilpan))
		End If

		SelectFirstItem()
		If ItemList.Items.Count = 0 Then
			' Both SelectedIndex assignments need at least one item in the box. FilterBox has just
			' received one; SortBox must already hold an item, or the assignment throws
			' ArgumentOutOfRangeException.
			FilterBox.SelectedIndex = 0
			SortBox.SelectedIndex = 0
			SortBox.Focus()
		End If
		If ItemList.Items.Count = 0 Then
			ItemList.Items.Add([Shared].StringDecoder2.DecodeString(490694887))
		End If
		ModeBox.Focus()
	End Sub

	''' <summary>
	''' Fills seven fixed filter choices and a unit list for the PID reading, then lists the stored
	''' reading with its unit.
	''' </summary>
	Private Sub FillPidItems()
		UpdatePidState()
		FilterBox.Items.Add(Resources.CharTable.Decrypt(1261223365))
		FilterBox.Items.Add(Resources.StringDecoder3.GetString(1261223383))
		FilterBox.Items.Add([Shared].StringDecoder2.DecodeString(490694886))
		FilterBox.Items.Add([Shared].StringDecoder3.DecodeString(490694897))
		FilterBox.Items.Add(Resources.CharTable.Decrypt(1261223364))
		FilterBox.Items.Add(Resources.StringDecoder3.GetString(1261223005))
		FilterBox.Items.Add([Shared].StringDecoder2.DecodeString(490695055))

		' The fixed unit is always first. The last-used unit is added only when it differs, so it
		' never appears twice; when the two match, SortBox ends with three entries instead of
		' four.
		SortBox.Items.Add([Shared].StringDecoder3.DecodeString(490694896))
		If [Shared].SharedState.strPIDLastUsedUnit <> [Shared].StringDecoder3.DecodeString(490694896) Then
			SortBox.Items.Add([Shared].SharedState.strPIDLastUsedUnit)
		End If
		SortBox.Items.Add(Resources.StringDecoder2.Decode(1261223113))
		SortBox.Items.Add(Resources.StringDecoder.GetString(1261222976))
		' Setting Text after the items are added shows the last-used unit as the current choice.
		SortBox.Text = [Shared].SharedState.strPIDLastUsedUnit

		If _drillingLevel.PID <> Resources.StringDecoder3.GetString(1261222982) Then
			' The entry joins a prefix, the PID value, a separator and PIDUnit into one line.
			ItemList.Items.Add(Resources.StringDecoder.GetString(1261223375) & _drillingLevel.PID & Resources.StringDecoder.GetString(1261223373) & _drillingLevel.PIDUnit)
		End If

		SelectFirstItem()
		If ItemList.Items.Count = 0 Then
			FilterBox.Focus()
		End If
		If ItemList.Items.Count = 0 Then
			ItemList.Items.Add(Resources.StringDecoder.GetString(1261223374))
		End If
		ModeBox.Focus()
	End Sub

	''' <summary>
	''' Builds the deviation filter list in a fixed order: one fixed entry, then every standard
	''' deviation, then the non-blank custom ones. It lists the level's solid remarks.
	''' </summary>
	Private Sub FillDeviationItems()
		Dim counter As Integer
		Dim anders_counter As Integer
		Dim separate_remarks() As String
		Dim i As Integer

		UpdateStatusLabels()
		FilterBox.Items.Add(Resources.StringDecoder2.Decode(1261222983))
		For counter = 0 To UBound([Shared].SharedState.strAfwijkingenStandaardArr)
			FilterBox.Items.Add([Shared].SharedState.strAfwijkingenStandaardArr(counter))
		Next

		' Starts at index 1, so element 0 of strAfwijkingenAndersArr is never offered. Entries
		' equal to the comparison string are skipped.
		For anders_counter = 1 To UBound([Shared].SharedState.strAfwijkingenAndersArr)
			If [Shared].SharedState.strAfwijkingenAndersArr(anders_counter) <> Resources.StringDecoder.GetString(1261222976) Then
				FilterBox.Items.Add([Shared].SharedState.strAfwijkingenAndersArr(anders_counter))
			End If
		Next

		If [Shared].DrillingHelpers.DescribeSolids(_drillingLevel) <> [Shared].StringDecoder.Decode(490695054) Then
			separate_remarks = [Shared].DrillingHelpers.SplitByDelimiter([Shared].DrillingHelpers.DescribeSolids(_drillingLevel), [Shared].StringDecoder2.DecodeString(490694846))
			For i = 0 To UBound(separate_remarks)
				' Same one-character marker stripping as for the smell remarks.
				If Mid(separate_remarks(i), 1, 1) = Resources.StringDecoder3.GetString(1261223117) Then
					separate_remarks(i) = Mid(separate_remarks(i), 2, Len(separate_remarks(i)) - 1)
				End If
				ItemList.Items.Add(separate_remarks(i))
			Next
		End If

		SelectFirstItem()
		If ItemList.Items.Count = 0 Then
			FilterBox.Focus()
		End If
		If ItemList.Items.Count = 0 Then
			ItemList.Items.Add(Resources.StringDecoder3.GetString(1261223382))
		End If
		ModeBox.Focus()
	End Sub

	''' <summary>
	''' Offers two choices and lists a single entry only when the stored Asbestos value matches the
	''' comparison string.
	''' </summary>
	Private Sub FillAsbestosItems()
		UpdateAsbestosState()
		FilterBox.Items.Add([Shared].StringDecoder3.DecodeString(490695052))
		FilterBox.Items.Add(Resources.CharTable.Decrypt(1261223367))

		If _drillingLevel.Asbestos = Resources.StringDecoder3.GetString(1261223134) Then
			ItemList.Items.Add(Resources.StringDecoder.GetString(1261223369))
		End If

		SelectFirstItem()
		If ItemList.Items.Count = 0 Then
			' With nothing listed, EnableCheckBox is focused first instead of a combo box.
			EnableCheckBox.Focus()
		End If
		If ItemList.Items.Count = 0 Then
			ItemList.Items.Add(Resources.StringDecoder3.GetString(1261223377))
		End If
		ModeBox.Focus()
	End Sub

	''' <summary>
	''' Stirred and SampleTube are checked independently, so ItemList can receive zero, one or two
	''' entries.
	''' </summary>
	Private Sub FillSampleTubeItems()
		ShowDefaultLayout()
		FilterBox.Items.Add([Shared].StringDecoder.Decode(490694677))
		FilterBox.Items.Add(Resources.StringDecoder2.Decode(1261223366))

		If _drillingLevel.Stirred = Resources.StringDecoder.GetString(1261222979) Then
			ItemList.Items.Add(Resources.CharTable.Decrypt(1261223366))
		End If
		If _drillingLevel.SampleTube = Resources.StringDecoder3.GetString(1261223134) Then
			ItemList.Items.Add(Resources.StringDecoder.GetString(1261223236))
		End If

		SelectFirstItem()
		If ItemList.Items.Count = 0 Then
			FilterBox.Focus()
			' SelectedIndex is set after focusing, which preselects the first of the two choices
			' just added.
			FilterBox.SelectedIndex = 0
		End If
		If ItemList.Items.Count = 0 Then
			ItemList.Items.Add([Shared].StringDecoder.Decode(490694676))
		End If
		ModeBox.Focus()
	End Sub

	''' <summary>
	''' Same pattern as asbestos, driven by the stored Sealed value.
	''' </summary>
	Private Sub FillSealedItems()
		UpdateSealedState()
		FilterBox.Items.Add([Shared].StringDecoder2.DecodeString(490695055))
		FilterBox.Items.Add([Shared].StringDecoder3.DecodeString(490694899))

		If _drillingLevel.Sealed = Resources.CharTable.Decrypt(1261223130) Then
			ItemList.Items.Add(Resources.StringDecoder2.Decode(1261223361))
		End If

		SelectFirstItem()
		If ItemList.Items.Count = 0 Then
			EnableCheckBox.Focus()
		End If
		If ItemList.Items.Count = 0 Then
			ItemList.Items.Add(Resources.CharTable.Decrypt(1261223361))
		End If
		ModeBox.Focus()
	End Sub

	''' <summary>
	''' Same pattern, driven by the stored Bounced value.
	''' </summary>
	Private Sub FillBouncedItems()
		UpdateBouncedState()
		FilterBox.Items.Add([Shared].StringDecryptor.DecodeString(1261222979))
		FilterBox.Items.Add([Shared].StringDecoder.Decode(490694659))

		If _drillingLevel.Bounced = Resources.StringDecoder2.Decode(1261222982) Then
			ItemList.Items.Add([Shared].StringDecoder3.DecodeString(490694898))
		End If

		SelectFirstItem()
		If ItemList.Items.Count = 0 Then
			EnableCheckBox.Focus()
		End If
		If ItemList.Items.Count = 0 Then
			ItemList.Items.Add(Resources.StringDecoder2.Decode(1261223360))
		End If
		ModeBox.Focus()
	End Sub

	''' <summary>
	''' Fills CategoryBox rather than FilterBox from the shared drilling-system array. Any stored
	''' system is listed verbatim, without formatting.
	''' </summary>
	Private Sub FillDrillingSystemItems()
		Dim counter As Integer

		UpdateDrillingSystemState()
		For counter = 0 To UBound([Shared].SharedState.strBoorsystemenArr)
			CategoryBox.Items.Add([Shared].SharedState.strBoorsystemenArr(counter))
		Next

		If _drillingLevel.DrillingSystem <> Resources.StringDecoder.GetString(1261222976) Then
			ItemList.Items.Add(_drillingLevel.DrillingSystem)
		End If

		SelectFirstItem()
		If ItemList.Items.Count = 0 Then
			CategoryBox.Focus()
		End If
		If ItemList.Items.Count = 0 Then
			ItemList.Items.Add([Shared].StringDecryptor.DecodeString(1261223230))
		End If
		ModeBox.Focus()
	End Sub

	''' <summary>
	''' Offers four fixed categories. The stored value is passed through TranslateFormationName
	''' before it is listed.
	''' </summary>
	Private Sub FillShapeShingleItems()
		UpdateShapeShingleState()
		CategoryBox.Items.Add(Resources.StringDecoder.GetString(1261222976))
		CategoryBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223225))
		CategoryBox.Items.Add([Shared].StringDecoder.Decode(490694679))
		CategoryBox.Items.Add(Resources.StringDecoder2.Decode(1261223363))

		If _drillingLevel.ShapeShingle <> Resources.StringDecoder.GetString(1261222976) Then
			ItemList.Items.Add([Shared].DrillingHelpers.TranslateFormationName(_drillingLevel.ShapeShingle))
		End If

		SelectFirstItem()
		If ItemList.Items.Count = 0 Then
			CategoryBox.Focus()
		End If
		If ItemList.Items.Count = 0 Then
			ItemList.Items.Add([Shared].StringDecoder3.DecodeString(490694669))
		End If
		ModeBox.Focus()
	End Sub

	''' <summary>
	''' Puts the stored layer remark into NameTextBox for free-text editing and focuses it so typing
	''' starts there.
	''' </summary>
	Private Sub ShowLayerRemark()
		ShowFinalStatus()
		NameTextBox.Text = _drillingLevel.LayerRemark
		NameTextBox.Focus()
	End Sub

	Private Sub ResetControls()
		ResetControlLayout()
		' Builds a new Font from the current face name at 8 points bold. Font properties cannot be
		' changed in place, so the whole object is replaced.
		StatusLabel.Font = New Font(StatusLabel.Font.Name, 8.0F, FontStyle.Bold)

		' Both shared change flags are cleared while ModeBox.Text and ItemList.SelectedIndex are
		' set from code. Anything that runs during these assignments therefore sees both flags as
		' False. The caller's values are restored afterwards.
		Dim blnComboBoxChangedOld As Boolean = [Shared].SharedState.blnComboBoxChanged
		Dim blnListBoxChangedOld As Boolean = [Shared].SharedState.blnListBoxChanged
		[Shared].SharedState.blnComboBoxChanged = False
		[Shared].SharedState.blnListBoxChanged = False
		ModeBox.Text = [Shared].StringDecoder.Decode(490694665)
		ItemList.SelectedIndex = -1
		[Shared].SharedState.blnComboBoxChanged = blnComboBoxChangedOld
		[Shared].SharedState.blnListBoxChanged = blnListBoxChangedOld

		SecondaryButton.Focus()
		StatusLabel.Text = Resources.StringDecoder2.Decode(1261223362)
		ActiveCheckBox.Visible = True
	End Sub

	Private Sub ShowLayerMaterialControls()
		ResetControlLayout()
		CategoryBox.Visible = True
		StatusLabel.Text = [Shared].StringDecoder3.DecodeString(490694668)

		' The second If runs after this one, so when both comparisons hold, its button caption and
		' DeleteItemButton visibility win.
		If _drillingLevel.ParticularLayerMaterial = Resources.CharTable.Decrypt(1261222980) Then
			SecondaryButton.Visible = True
			SecondaryButton.Text = Resources.StringDecoder2.Decode(1261223373)
			DeleteItemButton.Visible = False
		End If
		If _drillingLevel.ParticularLayerMaterial <> [Shared].StringDecryptor.DecodeString(1261222979) Then
			SecondaryButton.Visible = True
			SecondaryButton.Text = Resources.StringDecoder3.GetString(1261223376)
			DeleteItemButton.Visible = True
		End If
	End Sub

	''' <summary>
	''' Shows the filter and sort boxes and the secondary button. DeleteItemButton is shown only when
	''' the soil-layer description differs from the comparison string.
	''' </summary>
	Private Sub ShowDrillingSystemControls()
		ResetControlLayout()
		FilterBox.Visible = True
		SortBox.Visible = True
		StatusLabel.Text = Resources.CharTable.Decrypt(1261223360)
		SecondaryButton.Visible = True
		SecondaryButton.Text = Resources.StringDecoder3.GetString(1261223379)

		If [Shared].DrillingHelpers.DescribeSoilLayers(_drillingLevel) <> [Shared].StringDecoder2.DecodeString(490695055) Then
			DeleteItemButton.Visible = True
		End If
	End Sub

	''' <summary>
	''' Used by FillGeurItems. DeleteItemButton appears only when the level's fluid description differs
	''' from the comparison string.
	''' </summary>
	Private Sub ShowOilpanControls()
		ResetControlLayout()
		FilterBox.Visible = True
		SortBox.Visible = True
		StatusLabel.Text = Resources.StringDecoder2.Decode(1261223224)
		SecondaryButton.Visible = True
		SecondaryButton.Text = Resources.StringDecoder.GetString(1261223368)

		If [Shared].DrillingHelpers.DescribeFluids(_drillingLevel) <> [Shared].StringDecryptor.DecodeString(1261222979) Then
			DeleteItemButton.Visible = True
		End If
	End Sub

End Class
End Namespace

Option Strict Off
Option Explicit On

Namespace EvraNo
Partial Public Class SmartFieldForm3
	Inherits Form
	
	''' <summary>
	''' Despite its name, this works on GeurTextBox: when that box holds one particular decoded
	''' string, it is swapped for another; then the form menu is restored.
	''' </summary>
	Private Sub OnUnitSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeurTextBox.GotFocus
		If Me.GeurTextBox.Text = Resources.StringDecoder3.GetString(1261223005) Then
			Me.GeurTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052)
		End If
		Me.Menu = Me._mainMenu
	End Sub
	
	
	''' <summary>
	''' Same pattern as OnUnitSelectionChanged, but the comparison and replacement strings come
	''' through different decoders.
	''' </summary>
	Private Sub OnUnitDropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeurTextBox.LostFocus
		If Me.GeurTextBox.Text = Resources.StringDecoder.GetString(1261222976) Then
			Me.GeurTextBox.Text = [Shared].StringDecoder.Decode(490695074)
		End If
		Me.Menu = Me._mainMenu
	End Sub
	
	
	''' <summary>
	''' Copies the PidComboBox choice into PidTextBox and substitutes a replacement text when one
	''' specific entry is chosen.
	''' </summary>
	Private Sub OnEntryEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PidComboBox.SelectedIndexChanged
		Me.PidTextBox.Text = Me.PidComboBox.Text
		If Me.PidComboBox.Text = Resources.StringDecoder.GetString(1261223135) Then
			Me.PidTextBox.Text = [Shared].StringDecoder.Decode(490695054)
		End If
		' Focus moves only when the shared blnComboBoxChanged flag is set and the combo shows a
		' second specific entry, so the user can keep typing in the box.
		If [Shared].SharedState.blnComboBoxChanged And Me.PidComboBox.Text = Resources.StringDecoder3.GetString(1261223005) Then
			Me.PidTextBox.Focus()
			' Puts the caret after the last character, so new typing appends; for text "12" the
			' caret lands at 2.
			Me.PidTextBox.SelectionStart = Len(Me.PidTextBox.Text)
		End If
	End Sub
	
	
	''' <summary>
	''' Mirrors PidUnitComboBox into PidUnitTextBox with a one-entry substitution, then uses the
	''' same focus-and-caret rule as OnEntryEnter.
	''' </summary>
	Private Sub OnEntryChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PidUnitComboBox.SelectedIndexChanged
		Me.PidUnitTextBox.Text = Me.PidUnitComboBox.Text
		If Me.PidUnitComboBox.Text = Resources.CharTable.Decrypt(1261223109) Then
			Me.PidUnitTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
		End If
		If [Shared].SharedState.blnComboBoxChanged And Me.PidUnitComboBox.Text = Resources.StringDecoder.GetString(1261223135) Then
			Me.PidUnitTextBox.Focus()
			Me.PidUnitTextBox.SelectionStart = Len(Me.PidUnitTextBox.Text)
		End If
	End Sub
	
	
	''' <summary>
	''' Fills PidComboBox with seven fixed entries and then sets its shown text. PidUnitComboBox
	''' gets three fixed entries plus the remembered unit.
	''' </summary>
	Private Sub LoadUnitItems()
		Me.PidComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490694961))
		Me.PidComboBox.Items.Add(Resources.CharTable.Decrypt(1261223069))
		Me.PidComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223050))
		Me.PidComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490694981))
		Me.PidComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490694960))
		Me.PidComboBox.Items.Add(Resources.CharTable.Decrypt(1261223109))
		Me.PidComboBox.Items.Add(Resources.StringDecoder3.GetString(1261222982))
		Me.PidComboBox.Text = Resources.StringDecoder.GetString(1261222976)
		Me.PidUnitComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223076))
		' The remembered unit is compared only with the first entry, so the list has three or four
		' items depending on strPIDLastUsedUnit.
		' No unit is remembered yet before the first layer with one (Nothing): the desktop
		' ComboBox refuses a Nothing item, so none is added then.
		If [Shared].SharedState.strPIDLastUsedUnit <> [Shared].StringDecryptor.DecodeString(1261223076) AndAlso [Shared].SharedState.strPIDLastUsedUnit IsNot Nothing Then
			Me.PidUnitComboBox.Items.Add([Shared].SharedState.strPIDLastUsedUnit)
		End If
		Me.PidUnitComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490694915))
		Me.PidUnitComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695052))
	End Sub
	
	
	''' <summary>
	''' Loads curDrillingLevel into the form in this order: labels, colour boxes, intensity buttons,
	''' smell boxes, PID fields, then the edit lock.
	''' </summary>
	Private Sub LoadDrillingLevel()
		Me.Label29.Text = curDrilling.ID.ToString()
		Me.Label27.Text = curDrillingLevel.ID.ToString()
		' Joins top depth, a decoded separator and bottom depth; a top of 0.5 and a bottom of 1.2
		' give 0.5, the separator, then 1.2.
		Me.Label25.Text = curDrillingLevel.DepthTop.ToString() & [Shared].StringDecoder2.DecodeString(490694948) & curDrillingLevel.DepthBottom.ToString()
		' Shared empty event args passed to OnUnitCheckClicked, which runs as if each ticked box
		' had been tapped.
		Dim args As New System.EventArgs
		
		' Primary colour
		If curDrillingLevel.PrimaryColour = [Shared].StringDecryptor.DecodeString(1261223079) Then
			' The tests are separate If blocks, not ElseIf. Each colour value ticks one box, and
			' neighbouring boxes are tested with the same number through two different decoders.
			Me.CheckBox14.Checked = True
			OnUnitCheckClicked(Me.CheckBox14, args)
		End If
		If curDrillingLevel.PrimaryColour = Resources.StringDecoder2.Decode(1261223079) Then
			Me.CheckBox09.Checked = True
			OnUnitCheckClicked(Me.CheckBox09, args)
		End If
		If curDrillingLevel.PrimaryColour = [Shared].StringDecryptor.DecodeString(1261223078) Then
			Me.CheckBox04.Checked = True
			OnUnitCheckClicked(Me.CheckBox04, args)
		End If
		If curDrillingLevel.PrimaryColour = Resources.StringDecoder2.Decode(1261223078) Then
			Me.ThirtyFifthCheckBox.Checked = True
			OnUnitCheckClicked(Me.ThirtyFifthCheckBox, args)
		End If
		If curDrillingLevel.PrimaryColour = [Shared].StringDecryptor.DecodeString(1261223073) Then
			Me.ThirtiethCheckBox.Checked = True
			OnUnitCheckClicked(Me.ThirtiethCheckBox, args)
		End If
		If curDrillingLevel.PrimaryColour = Resources.StringDecoder2.Decode(1261223073) Then
			Me.TwentyFifthCheckBox.Checked = True
			OnUnitCheckClicked(Me.TwentyFifthCheckBox, args)
		End If
		If curDrillingLevel.PrimaryColour = [Shared].StringDecryptor.DecodeString(1261223072) Then
			Me.TwentiethCheckBox.Checked = True
			OnUnitCheckClicked(Me.TwentiethCheckBox, args)
		End If
		If curDrillingLevel.PrimaryColour = Resources.StringDecoder2.Decode(1261223072) Then
			Me.FifteenthCheckBox.Checked = True
			OnUnitCheckClicked(Me.FifteenthCheckBox, args)
		End If
		If curDrillingLevel.PrimaryColour = [Shared].StringDecryptor.DecodeString(1261223075) Then
			Me.TenthCheckBox.Checked = True
			OnUnitCheckClicked(Me.TenthCheckBox, args)
		End If
		If curDrillingLevel.PrimaryColour = Resources.StringDecoder2.Decode(1261223075) Then
			Me.NinthCheckBox.Checked = True
			OnUnitCheckClicked(Me.NinthCheckBox, args)
		End If
		
		' Secondary colour
		If curDrillingLevel.SecundairyColour = [Shared].StringDecryptor.DecodeString(1261223079) Then
			' The secondary colour uses the same value-to-box mapping, so two boxes may end up
			' ticked, or one box ticked and its handler called twice.
			Me.CheckBox14.Checked = True
			OnUnitCheckClicked(Me.CheckBox14, args)
		End If
		If curDrillingLevel.SecundairyColour = Resources.StringDecoder2.Decode(1261223079) Then
			Me.CheckBox09.Checked = True
			OnUnitCheckClicked(Me.CheckBox09, args)
		End If
		If curDrillingLevel.SecundairyColour = [Shared].StringDecryptor.DecodeString(1261223078) Then
			Me.CheckBox04.Checked = True
			OnUnitCheckClicked(Me.CheckBox04, args)
		End If
		If curDrillingLevel.SecundairyColour = Resources.StringDecoder2.Decode(1261223078) Then
			Me.ThirtyFifthCheckBox.Checked = True
			OnUnitCheckClicked(Me.ThirtyFifthCheckBox, args)
		End If
		If curDrillingLevel.SecundairyColour = [Shared].StringDecryptor.DecodeString(1261223073) Then
			Me.ThirtiethCheckBox.Checked = True
			OnUnitCheckClicked(Me.ThirtiethCheckBox, args)
		End If
		If curDrillingLevel.SecundairyColour = Resources.StringDecoder2.Decode(1261223073) Then
			Me.TwentyFifthCheckBox.Checked = True
			OnUnitCheckClicked(Me.TwentyFifthCheckBox, args)
		End If
		If curDrillingLevel.SecundairyColour = [Shared].StringDecryptor.DecodeString(1261223072) Then
			Me.TwentiethCheckBox.Checked = True
			OnUnitCheckClicked(Me.TwentiethCheckBox, args)
		End If
		If curDrillingLevel.SecundairyColour = Resources.StringDecoder2.Decode(1261223072) Then
			Me.FifteenthCheckBox.Checked = True
			OnUnitCheckClicked(Me.FifteenthCheckBox, args)
		End If
		If curDrillingLevel.SecundairyColour = [Shared].StringDecryptor.DecodeString(1261223075) Then
			Me.TenthCheckBox.Checked = True
			OnUnitCheckClicked(Me.TenthCheckBox, args)
		End If
		If curDrillingLevel.SecundairyColour = Resources.StringDecoder2.Decode(1261223075) Then
			Me.NinthCheckBox.Checked = True
			OnUnitCheckClicked(Me.NinthCheckBox, args)
		End If
		
		' Primary intensity
		If curDrillingLevel.PrimaryColourIntensity = [Shared].StringDecryptor.DecodeString(1261223074) Then
			' Primary intensity styles PrimaryIntensityButton through ApplyButtonStyle with a decoded
			' argument. If no value matches, the button keeps its current look.
			ApplyButtonStyle([Shared].StringDecoder2.DecodeString(490694980), Me.PrimaryIntensityButton)
		End If
		If curDrillingLevel.PrimaryColourIntensity = Resources.CharTable.Decrypt(1261222980) Then
			ApplyButtonStyle(Resources.StringDecoder.GetString(1261222976), Me.PrimaryIntensityButton)
		End If
		If curDrillingLevel.PrimaryColourIntensity = [Shared].StringDecoder.Decode(490695028) Then
			ApplyButtonStyle([Shared].StringDecoder3.DecodeString(490694963), Me.PrimaryIntensityButton)
		End If
		
		' Secondary intensity
		If curDrillingLevel.SecundairyColourIntensity = Resources.StringDecoder3.GetString(1261223061) Then
			ApplyButtonStyle([Shared].StringDecryptor.DecodeString(1261223085), Me.SecondaryIntensityButton)
		End If
		If curDrillingLevel.SecundairyColourIntensity = Resources.StringDecoder2.Decode(1261222983) Then
			ApplyButtonStyle(Resources.CharTable.Decrypt(1261222980), Me.SecondaryIntensityButton)
		End If
		If curDrillingLevel.SecundairyColourIntensity = [Shared].StringDecoder2.DecodeString(490694983) Then
			ApplyButtonStyle([Shared].StringDecoder.Decode(490695031), Me.SecondaryIntensityButton)
		End If
		
		' Smell observations
		Dim values(11) As String
		' Index 0 is never filled; slots 1 to 11 hold the smell and oil-sheen fields that
		' CheckMatchingBoxes receives with the count 11.
		values(1) = curDrillingLevel.Ammonia
		values(2) = curDrillingLevel.Petrol
		values(3) = curDrillingLevel.Diesel
		values(4) = curDrillingLevel.Oil
		values(5) = curDrillingLevel.Aromatics
		values(6) = curDrillingLevel.Creosote
		values(7) = curDrillingLevel.Soap
		values(8) = curDrillingLevel.Solvent
		values(9) = curDrillingLevel.H2S
		' A SmellDifferentText equal to one decoded value is shown as a different decoded string;
		' any other text is shown as stored.
		If curDrillingLevel.SmellDifferentText = Resources.StringDecoder.GetString(1261222976) Then
			Me.GeurTextBox.Text = [Shared].StringDecryptor.DecodeString(1261223109)
		Else
			Me.GeurTextBox.Text = curDrillingLevel.SmellDifferentText
		End If
		values(10) = curDrillingLevel.SmellDifferent
		values(11) = curDrillingLevel.Oilpan
		' OliepanGCheck is ticked here directly, besides Oilpan also going into slot 11 of values.
		If curDrillingLevel.Oilpan = [Shared].StringDecoder.Decode(490695030) Then
			Me.OliepanGCheck.Checked = True
		End If
		' The returned array replaces _allBoxes, so later code sees the boxes this call produced.
		_allBoxes = [Shared].DrillingHelpers.CheckMatchingBoxes(values, _allBoxes, 11, 4)
		
		' PID
		Me.PidTextBox.Text = curDrillingLevel.PID
		' Unit text goes straight into the text box. The combo is changed only when it shows one
		' particular value, and then it gets the remembered unit.
		Me.PidUnitTextBox.Text = curDrillingLevel.PIDUnit
		If Me.PidUnitComboBox.Text = [Shared].StringDecoder2.DecodeString(490695055) Then
			Me.PidUnitComboBox.Text = [Shared].SharedState.strPIDLastUsedUnit
		End If
		' The remembered unit is updated only when the layer's unit differs from one decoded
		' value. LoadUnitItems reads this shared value, so a call made before this line lists the
		' previous unit.
		If curDrillingLevel.PIDUnit <> Resources.StringDecoder3.GetString(1261222982) Then
			[Shared].SharedState.strPIDLastUsedUnit = curDrillingLevel.PIDUnit
		End If
		
		' Both branches run on the whole ContentPanel. Enabling in the Else branch ties the inputs
		' to this drilling's lock flag, whatever state they were in before.
		If curDrilling.HandheldEditLock = Resources.StringDecoder.GetString(1261222979) Then
			[Shared].DrillingHelpers.DisableInputControls(Me.ContentPanel)
		Else
			[Shared].DrillingHelpers.EnableInputControls(Me.ContentPanel)
		End If
	End Sub
End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class frm3fast
  Inherits System.Windows.Forms.Form

#Region "Main methods"
  ''' <summary>
  ''' Clears one of two sets of fields on the current level, depending on the four text boxes, and
  ''' swaps a matching ModeBox entry, so that the screen offers only the choices that fit the
  ''' cleared state.
  ''' </summary>
  Private Sub ClearSoilLayers()
    ' All four text boxes must match their expected values for the first branch; if any one
    ' differs, the Else branch runs instead.
    If GravelTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976) And PeatTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980) And ClayTextBox.Text = StringDecoder3.DecodeString(490695052) And LoamTextBox.Text = StringDecoder2.DecodeString(490695055) Then
      If DrillingHelpers.ComboContainsItem(ModeBox, Global.Resources.StringDecoder3.GetString(1261223219), False) Then
        ModeBox.Items.Remove(Global.Resources.StringDecoder3.GetString(1261223219))
      End If
      ' Insert at index 2 needs ModeBox to hold at least two items already, otherwise Items.Insert
      ' throws; the presence check keeps repeated calls from adding the entry twice.
      If Not DrillingHelpers.ComboContainsItem(ModeBox, Global.Resources.StringDecoder.GetString(1261223049), False) Then
        ModeBox.Items.Insert(2, Global.Resources.CharTable.Decrypt(1261223200))
      End If

      ' Each of the eleven NB_ fields is reset only when it holds a value, so MarkDataChanged runs
      ' once per field actually cleared and never for fields that were already empty.
      If _drillingLevel.NB_Mud <> Nothing Then
        _drillingLevel.NB_Mud = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If

      If _drillingLevel.NB_IronOre <> Nothing Then
        _drillingLevel.NB_IronOre = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If

      If _drillingLevel.NB_Roots <> Nothing Then
        _drillingLevel.NB_Roots = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If

      If _drillingLevel.NB_PlantsRemainder <> Nothing Then
        _drillingLevel.NB_PlantsRemainder = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If

      If _drillingLevel.NB_Shells <> Nothing Then
        _drillingLevel.NB_Shells = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If

      If _drillingLevel.NB_Boulders <> Nothing Then
        _drillingLevel.NB_Boulders = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If

      If _drillingLevel.NB_Shingle <> Nothing Then
        _drillingLevel.NB_Shingle = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If

      If _drillingLevel.NB_Sand <> Nothing Then
        _drillingLevel.NB_Sand = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If

      If _drillingLevel.NB_Loam <> Nothing Then
        _drillingLevel.NB_Loam = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If

      If _drillingLevel.NB_Clay <> Nothing Then
        _drillingLevel.NB_Clay = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If

      If _drillingLevel.NB_Peat <> Nothing Then
        _drillingLevel.NB_Peat = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If
    Else
      ' Mirror of the first branch: the ModeBox entry is removed here and the other one is put
      ' back at index 2, under the same two-item precondition.
      If DrillingHelpers.ComboContainsItem(ModeBox, StringDecoder2.DecodeString(490694873), False) Then
        ModeBox.Items.Remove(StringDecoder2.DecodeString(490694873))
      End If
      If Not DrillingHelpers.ComboContainsItem(ModeBox, StringDecryptor.DecodeString(1261223220), False) Then
        ModeBox.Items.Insert(2, Global.Resources.StringDecoder3.GetString(1261223219))
      End If

      ' Only ParticularLayerMaterial is cleared in this branch; the NB_ fields are left untouched.
      If _drillingLevel.ParticularLayerMaterial IsNot Nothing Then
        _drillingLevel.ParticularLayerMaterial = Nothing
        Call DrillingHelpers.MarkDataChanged()
      End If
    End If

    ' Runs on both branches, so the summary list is rebuilt even when no field changed.
    Call PopulateSummaryList()
  End Sub
#End Region

#Region "Visual Basic (Designer) events"
  ''' <summary>
  ''' Writes the checkbox state into the field selected by ModeBox (Asbestos, Sealed or Bounced),
  ''' then refreshes that field's item list.
  ''' </summary>
  Private Sub CheckBoxChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EnableCheckBox.CheckedChanged
    ' The shared flag is cleared while the body runs and set back at the end, so a call arriving
    ' while it is False returns without doing anything; if the body throws, the flag stays False
    ' and later calls do nothing.
    If SharedState.blnCheckBoxChanged = True Then

      SharedState.blnCheckBoxChanged = False

      ' ModeBox.Text can match at most one of the three branches, so at most one field is written
      ' per call.
      If ModeBox.Text = Global.Resources.CharTable.Decrypt(1261223203) Then
        If EnableCheckBox.Checked = True Then
          ' Checked and unchecked each map to one fixed value; the write and MarkDataChanged
          ' happen only when the stored value differs, so toggling back and forth marks a change
          ' each time but re-applying the same state does not.
          If _drillingLevel.Asbestos <> Global.Resources.StringDecoder2.Decode(1261222982) Then
            _drillingLevel.Asbestos = StringDecryptor.DecodeString(1261222982)
            Call DrillingHelpers.MarkDataChanged()
          End If
        End If
        If EnableCheckBox.Checked = False Then
          If _drillingLevel.Asbestos <> Global.Resources.StringDecoder.GetString(1261222976) Then
            _drillingLevel.Asbestos = StringDecoder.Decode(490695054)
            Call DrillingHelpers.MarkDataChanged()
          End If
        End If
        ' Called whenever this mode is active, even when the stored value did not change.
        Call FillAsbestosItems()
      End If

      If ModeBox.Text = Global.Resources.CharTable.Decrypt(1261223199) Then
        If EnableCheckBox.Checked = True Then
          If _drillingLevel.Sealed <> Global.Resources.StringDecoder2.Decode(1261222982) Then
            _drillingLevel.Sealed = StringDecryptor.DecodeString(1261222982)
            Call DrillingHelpers.MarkDataChanged()
          End If
        End If
        If EnableCheckBox.Checked = False Then
          If _drillingLevel.Sealed <> Global.Resources.StringDecoder.GetString(1261222976) Then
            _drillingLevel.Sealed = StringDecoder.Decode(490695054)
            Call DrillingHelpers.MarkDataChanged()
          End If
        End If
        Call FillSealedItems()
      End If

      If ModeBox.Text = Global.Resources.CharTable.Decrypt(1261223202) Then
        If EnableCheckBox.Checked = True Then
          If _drillingLevel.Bounced <> Global.Resources.StringDecoder2.Decode(1261222982) Then
            _drillingLevel.Bounced = StringDecryptor.DecodeString(1261222982)
            Call DrillingHelpers.MarkDataChanged()
          End If
        End If
        If EnableCheckBox.Checked = False Then
          If _drillingLevel.Bounced <> Global.Resources.StringDecoder.GetString(1261222976) Then
            _drillingLevel.Bounced = StringDecoder.Decode(490695054)
            Call DrillingHelpers.MarkDataChanged()
          End If
        End If
        Call FillBouncedItems()
      End If

      SharedState.blnCheckBoxChanged = True
    End If

  End Sub
  ''' <summary>
  ''' Uses the same guard-flag pattern as CheckBoxChanged, but reacts to only one ModeBox choice and
  ''' sets Stirred and SampleTube together from FilterBox.
  ''' </summary>
  Private Sub ComboBoxChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FilterBox.SelectedIndexChanged
    If SharedState.blnComboBoxChanged = True Then
      SharedState.blnComboBoxChanged = False

      If ModeBox.Text = Global.Resources.StringDecoder2.Decode(1261223217) Then

        ' Only Stirred is tested before both fields are overwritten, so SampleTube is set to the
        ' paired value whenever Stirred differs from the tested value.
        If FilterBox.Text = StringDecryptor.DecodeString(1261223223) And Not (_drillingLevel.Stirred = Global.Resources.StringDecoder3.GetString(1261223134)) Then
          _drillingLevel.Stirred = Global.Resources.CharTable.Decrypt(1261223130)
          _drillingLevel.SampleTube = Global.Resources.StringDecoder2.Decode(1261223216)
          Call DrillingHelpers.MarkDataChanged()
        End If

        ' Second FilterBox choice sets the pair the other way round; here only SampleTube is
        ' tested before both fields are written.
        If FilterBox.Text = Global.Resources.StringDecoder3.GetString(1261223218) And Not (_drillingLevel.SampleTube = Global.Resources.StringDecoder.GetString(1261222979)) Then
          _drillingLevel.Stirred = Global.Resources.StringDecoder2.Decode(1261223216)
          _drillingLevel.SampleTube = StringDecoder3.DecodeString(490695055)
          Call DrillingHelpers.MarkDataChanged()
        End If

        ' Refreshes the sample-tube list each time this mode is active, whether or not either
        ' field changed.
        Call FillSampleTubeItems()
      End If

      SharedState.blnComboBoxChanged = True
    End If

  End Sub
  ''' <summary>
  ''' Does no work itself; it passes curProject to DrillingHelpers.LoadSpecialLayers, which does the
  ''' work.
  ''' </summary>
  Private Sub LoadSpecialLayers()
    Call DrillingHelpers.LoadSpecialLayers(curProject)
  End Sub

#End Region

#Region "Functions"
  ''' <summary>
  ''' Builds the shared smell list once, then adds every distinct SmellDifferentText found on the
  ''' project's drilling levels that is not already in the list.
  ''' </summary>
  Private Sub LoadSmellTexts()

    Dim drillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel
    Dim bolLevelInDrillingCombo As Boolean

    ' Slot 0 being Nothing means the defaults were never filled, so the ten defaults are written
    ' once per shared array; the array must already have at least ten slots.
    If SharedState.strGeurArr(0) Is Nothing Then
      SharedState.strGeurArr(0) = StringDecoder3.DecodeString(490695052)
      SharedState.strGeurArr(1) = Global.Resources.StringDecoder.GetString(1261223227)
      SharedState.strGeurArr(2) = StringDecoder2.DecodeString(490694872)
      SharedState.strGeurArr(3) = Global.Resources.StringDecoder2.Decode(1261223219)
      SharedState.strGeurArr(4) = Global.Resources.StringDecoder3.GetString(1261223229)
      SharedState.strGeurArr(5) = StringDecoder.Decode(490694899)
      SharedState.strGeurArr(6) = Global.Resources.CharTable.Decrypt(1261223213)
      SharedState.strGeurArr(7) = StringDecryptor.DecodeString(1261223222)
      SharedState.strGeurArr(8) = StringDecoder3.DecodeString(490694964)
      SharedState.strGeurArr(9) = Global.Resources.CharTable.Decrypt(1261223109)

    End If

    If curProject.SIKB2000Drillings IsNot Nothing Then
      For Each Drilling As B2B6DataProjectSIKB2000Drilling In curProject.SIKB2000Drillings
        If Drilling.DrillingLevels IsNot Nothing Then
          For Each drillingLevel In Drilling.DrillingLevels
            bolLevelInDrillingCombo = False
            ' The search covers entries added earlier in this same call, so a text used on several
            ' levels is added only once.
            For i As Integer = 0 To UBound(SharedState.strGeurArr)
              If SharedState.strGeurArr(i) = drillingLevel.SmellDifferentText Then
                bolLevelInDrillingCombo = True
                Exit For
              End If
            Next

            If bolLevelInDrillingCombo = False Then
              ' Example: with slots 0 to 9, ReDim grows the array to 0 to 10, the loop moves 9 to
              ' 10 down through 1 to 2, and the new text lands in slot 1; slot 0 never moves.
              ReDim Preserve SharedState.strGeurArr(UBound(SharedState.strGeurArr) + 1)
              For i As Integer = UBound(SharedState.strGeurArr) - 1 To 1 Step -1
                SharedState.strGeurArr(i + 1) = SharedState.strGeurArr(i)
              Next
              ' Each new text goes into slot 1, so the last new text found ends up first after
              ' slot 0.
              SharedState.strGeurArr(1) = drillingLevel.SmellDifferentText
            End If

          Next
        End If
      Next
    End If

  End Sub
  ''' <summary>
  ''' Fills the shared list of standard deviations once; the array must already hold at least eight
  ''' slots.
  ''' </summary>
  Private Sub LoadDefaultDeviations()

    ' As with the smell list, an empty slot 0 is the only sign that the defaults are still
    ' missing, so later calls leave any existing entries alone.
    If SharedState.strAfwijkingenStandaardArr(0) Is Nothing Then
      'Mogelijke afwijkingen
      SharedState.strAfwijkingenStandaardArr(0) = Global.Resources.CharTable.Decrypt(1261223212)

      SharedState.strAfwijkingenStandaardArr(1) = StringDecryptor.DecodeString(1261223217)
      SharedState.strAfwijkingenStandaardArr(2) = StringDecoder3.DecodeString(490694888)
      SharedState.strAfwijkingenStandaardArr(3) = Global.Resources.StringDecoder.GetString(1261223226)
      SharedState.strAfwijkingenStandaardArr(4) = StringDecoder2.DecodeString(490694875)
      SharedState.strAfwijkingenStandaardArr(5) = Global.Resources.StringDecoder2.Decode(1261223218)
      SharedState.strAfwijkingenStandaardArr(6) = Global.Resources.StringDecoder3.GetString(1261223228)
      SharedState.strAfwijkingenStandaardArr(7) = StringDecoder.Decode(490694898)
    End If

  End Sub

#End Region

End Class
End Namespace

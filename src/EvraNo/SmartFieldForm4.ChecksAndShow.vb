Namespace EvraNo
Partial Public Class SmartFieldForm4
    Inherits System.Windows.Forms.Form

#Region "change event"

    ''' <summary>
    ''' When OtherDeviation2Combo holds one entry, this handler rewrites it to another, then focuses
    ''' the combo if the text now equals a third. The focus test reads Text after the rewrite, so
    ''' the two steps must stay in this order. OnFirstCheckClick to OnFifthCheckClick act on
    ''' OtherDeviation2Combo, and OnSixthCheckClick to OnEleventhCheckClick act on
    ''' OtherDeviation3Combo.
    ''' </summary>
    Private Sub OnFirstCheckClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check46.CheckStateChanged
        If OtherDeviation2Combo.Text = [Shared].StringDecryptor.DecodeString(1261223109) Then
            OtherDeviation2Combo.Text = Resources.StringDecoder2.Decode(1261222983)
        End If
        If OtherDeviation2Combo.Text = Resources.StringDecoder.GetString(1261222976) Then
            OtherDeviation2Combo.Focus()
        End If

        ' Every handler ends by making MainNavMenu the form's menu, whether or not either test
        ' matched.
        Menu = MainNavMenu
    End Sub

    ''' <summary>
    ''' The value this handler writes comes from the same call that OnFourthCheckClick uses for its
    ''' focus test. Its focus test uses the same call as entry 0 of the shared list in
    ''' LoadDeviationOptions.
    ''' </summary>
    Private Sub OnSecondCheckClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintCheckBox.CheckStateChanged
        If OtherDeviation2Combo.Text = Resources.StringDecoder3.GetString(1261223005) Then
            OtherDeviation2Combo.Text = [Shared].StringDecoder3.DecodeString(490695052)
        End If
        If OtherDeviation2Combo.Text = Resources.CharTable.Decrypt(1261222980) Then
            OtherDeviation2Combo.Focus()
        End If

        Menu = MainNavMenu
    End Sub

    ''' <summary>
    ''' Its focus test uses the same call as OnFirstCheckClick's rewrite. Its rewrite uses the same
    ''' call as OnFifthCheckClick's focus test.
    ''' </summary>
    Private Sub OnThirdCheckClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check47.CheckStateChanged
        If OtherDeviation2Combo.Text = Resources.StringDecoder.GetString(1261223135) Then
            OtherDeviation2Combo.Text = [Shared].StringDecoder.Decode(490695054)
        End If
        If OtherDeviation2Combo.Text = Resources.StringDecoder2.Decode(1261222983) Then
            OtherDeviation2Combo.Focus()
        End If

        Menu = MainNavMenu
    End Sub

    ''' <summary>
    ''' It tests against the same call that supplies entry 24 of the shared list. Its rewrite feeds
    ''' OnSixthCheckClick's focus test, which checks the third combo rather than the second.
    ''' </summary>
    Private Sub OnFourthCheckClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportCheckBox.CheckStateChanged
        If OtherDeviation2Combo.Text = Resources.CharTable.Decrypt(1261223109) Then
            OtherDeviation2Combo.Text = [Shared].StringDecoder2.DecodeString(490695055)
        End If
        If OtherDeviation2Combo.Text = [Shared].StringDecoder3.DecodeString(490695052) Then
            OtherDeviation2Combo.Focus()
        End If

        Menu = MainNavMenu
    End Sub

    ''' <summary>
    ''' Its rewrite uses the same call that OnSeventhCheckClick checks before focusing
    ''' OtherDeviation3Combo.
    ''' </summary>
    Private Sub OnFifthCheckClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchiveCheckBox.CheckStateChanged
        If OtherDeviation2Combo.Text = Resources.StringDecoder2.Decode(1261223113) Then
            OtherDeviation2Combo.Text = [Shared].StringDecryptor.DecodeString(1261222979)
        End If
        If OtherDeviation2Combo.Text = [Shared].StringDecoder.Decode(490695054) Then
            OtherDeviation2Combo.Focus()
        End If

        Menu = MainNavMenu
    End Sub

    ''' <summary>
    ''' Its focus test uses the same call that ShowDrillingLevel writes into the first and third
    ''' combos when the stored text matches. Its rewrite uses the call that ShowDrillingLevel
    ''' compares the stored text against.
    ''' </summary>
    Private Sub OnSixthCheckClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherDeviation3ZCheck.CheckStateChanged
        If OtherDeviation3Combo.Text = [Shared].StringDecoder3.DecodeString(490695142) Then
            OtherDeviation3Combo.Text = Resources.StringDecoder3.GetString(1261222982)
        End If
        If OtherDeviation3Combo.Text = [Shared].StringDecoder2.DecodeString(490695055) Then
            OtherDeviation3Combo.Focus()
        End If

        Menu = MainNavMenu
    End Sub

    ''' <summary>
    ''' Its rewrite uses the same call as the focus test in OnFirstCheckClick and OnNinthCheckClick.
    ''' Its focus test matches OnFifthCheckClick's rewrite.
    ''' </summary>
    Private Sub OnSeventhCheckClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherDeviation3MCheck.CheckStateChanged
        If OtherDeviation3Combo.Text = [Shared].StringDecoder.Decode(490695074) Then
            OtherDeviation3Combo.Text = Resources.StringDecoder.GetString(1261222976)
        End If
        If OtherDeviation3Combo.Text = [Shared].StringDecryptor.DecodeString(1261222979) Then
            OtherDeviation3Combo.Focus()
        End If

        Menu = MainNavMenu
    End Sub

    ''' <summary>
    ''' It rewrites to the same call that fills entry 0 of the shared list and that
    ''' ShowDrillingLevel shows in the second combo.
    ''' </summary>
    Private Sub OnEighthCheckClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherDeviation3SCheck.CheckStateChanged
        If OtherDeviation3Combo.Text = [Shared].StringDecoder2.DecodeString(490694915) Then
            OtherDeviation3Combo.Text = Resources.CharTable.Decrypt(1261222980)
        End If
        If OtherDeviation3Combo.Text = Resources.StringDecoder3.GetString(1261222982) Then
            OtherDeviation3Combo.Focus()
        End If

        Menu = MainNavMenu
    End Sub

    ''' <summary>
    ''' Uses exactly the calls of OnFirstCheckClick, but on OtherDeviation3Combo. OnTenthCheckClick
    ''' and OnEleventhCheckClick likewise repeat OnSecondCheckClick and OnThirdCheckClick.
    ''' </summary>
    Private Sub OnNinthCheckClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherDeviation3UCheck.CheckStateChanged
        If OtherDeviation3Combo.Text = [Shared].StringDecryptor.DecodeString(1261223109) Then
            OtherDeviation3Combo.Text = Resources.StringDecoder2.Decode(1261222983)
        End If
        If OtherDeviation3Combo.Text = Resources.StringDecoder.GetString(1261222976) Then
            OtherDeviation3Combo.Focus()
        End If

        Menu = MainNavMenu
    End Sub

    Private Sub OnTenthCheckClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherDeviation3BCheck.CheckStateChanged
        If OtherDeviation3Combo.Text = Resources.StringDecoder3.GetString(1261223005) Then
            OtherDeviation3Combo.Text = [Shared].StringDecoder3.DecodeString(490695052)
        End If
        If OtherDeviation3Combo.Text = Resources.CharTable.Decrypt(1261222980) Then
            OtherDeviation3Combo.Focus()
        End If

        Menu = MainNavMenu
    End Sub

    Private Sub OnEleventhCheckClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherDeviation3LCheck.CheckStateChanged
        If OtherDeviation3Combo.Text = Resources.StringDecoder.GetString(1261223135) Then
            OtherDeviation3Combo.Text = [Shared].StringDecoder.Decode(490695054)
        End If
        If OtherDeviation3Combo.Text = Resources.StringDecoder2.Decode(1261222983) Then
            OtherDeviation3Combo.Focus()
        End If

        Menu = MainNavMenu
    End Sub
#End Region

    ''' <summary>
    ''' Builds the index table of check boxes that ShowDrillingLevel passes to CheckMatchingBoxes,
    ''' and routes every box's Click to HandleCheckBoxClick. It must run before ShowDrillingLevel.
    ''' </summary>
    Private Sub WireCheckBoxEvents()
        ' ReDim (77) gives indices 0 to 77. Slots 1 to 77 form eleven runs of seven, which match
        ' the 11 and 7 later passed to CheckMatchingBoxes. The fifth slot of each run (5, 12, 19
        ' and so on up to 75) is never filled.
        ReDim _checkBoxes(77)
        _checkBoxes(1) = Check38
        _checkBoxes(2) = Check37
        _checkBoxes(3) = Check36
        _checkBoxes(4) = Check35
        _checkBoxes(6) = Check33
        _checkBoxes(7) = Check34
        _checkBoxes(8) = Check45
        _checkBoxes(9) = Check44
        _checkBoxes(10) = Check41
        _checkBoxes(11) = Check42
        _checkBoxes(13) = Check39
        _checkBoxes(14) = Check40
        _checkBoxes(15) = Check32
        _checkBoxes(16) = Check31
        _checkBoxes(17) = Check30
        _checkBoxes(18) = Check29
        _checkBoxes(20) = Check27
        _checkBoxes(21) = Check28
        _checkBoxes(22) = Check20
        _checkBoxes(23) = Check19
        _checkBoxes(24) = Check18
        _checkBoxes(25) = Check17
        _checkBoxes(27) = Check15
        _checkBoxes(28) = Check16
        _checkBoxes(29) = Check26
        _checkBoxes(30) = Check25
        _checkBoxes(31) = Check24
        _checkBoxes(32) = Check23
        _checkBoxes(34) = Check21
        _checkBoxes(35) = Check22
        _checkBoxes(36) = Check14
        _checkBoxes(37) = Check13
        _checkBoxes(38) = Check12

        _checkBoxes(39) = Check11
        _checkBoxes(41) = Check09
        _checkBoxes(42) = Check10
        _checkBoxes(43) = Check08
        _checkBoxes(44) = Check07
        _checkBoxes(45) = Check06
        _checkBoxes(46) = Check05
        _checkBoxes(48) = Check03
        _checkBoxes(49) = Check04
        ' From here on, boxes with command-like names sit in the same table as the numbered ones.
        ' They receive the same Click handler and go to CheckMatchingBoxes like the others.
        _checkBoxes(50) = ShowCheckBox
        _checkBoxes(51) = HideCheckBox
        _checkBoxes(52) = LockCheckBox
        _checkBoxes(53) = ApplyCheckBox
        _checkBoxes(55) = SaveCheckBox
        _checkBoxes(56) = ResetCheckBox
        _checkBoxes(57) = Check02
        _checkBoxes(58) = SortCheckBox
        _checkBoxes(59) = FilterCheckBox
        _checkBoxes(60) = SelectCheckBox
        _checkBoxes(62) = EnableCheckBox
        _checkBoxes(63) = DisableCheckBox
        _checkBoxes(64) = Check46
        _checkBoxes(65) = PrintCheckBox
        _checkBoxes(66) = Check47
        _checkBoxes(67) = ExportCheckBox
        _checkBoxes(69) = ArchiveCheckBox
        _checkBoxes(70) = Check43
        _checkBoxes(71) = OtherDeviation3ZCheck
        _checkBoxes(72) = OtherDeviation3MCheck
        _checkBoxes(73) = OtherDeviation3SCheck
        _checkBoxes(74) = OtherDeviation3UCheck
        _checkBoxes(76) = OtherDeviation3BCheck
        _checkBoxes(77) = OtherDeviation3LCheck

        ' The Nothing test skips the empty slots, because reading Click from Nothing would throw.
        ' Each call attaches handlers again, so calling this method twice runs HandleCheckBoxClick
        ' twice per click.
        For i As Integer = 1 To 77
            If _checkBoxes(i) IsNot Nothing Then
                AddHandler _checkBoxes(i).Click, AddressOf HandleCheckBoxClick
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the shared list of other deviations, copies it into all three combos, then passes any
    ''' stored layer text missing from the list to AddDeviationItem.
    ''' </summary>
    Private Sub LoadDeviationOptions()
        ' Element 0 serves as the filled flag. Because the list lives in SharedState, later forms
        ' skip this block and reuse the 25 entries at indices 0 to 24.
        If [Shared].SharedState.strAfwijkingenAndersArr(0) Is Nothing Then
            [Shared].SharedState.strAfwijkingenAndersArr(0) = Resources.CharTable.Decrypt(1261222980)
            [Shared].SharedState.strAfwijkingenAndersArr(1) = [Shared].StringDecryptor.DecodeString(1261223090)
            [Shared].SharedState.strAfwijkingenAndersArr(2) = [Shared].StringDecoder3.DecodeString(490695021)
            [Shared].SharedState.strAfwijkingenAndersArr(3) = Resources.StringDecoder.GetString(1261223097)
            [Shared].SharedState.strAfwijkingenAndersArr(4) = [Shared].StringDecoder2.DecodeString(490695023)
            [Shared].SharedState.strAfwijkingenAndersArr(5) = Resources.StringDecoder2.Decode(1261223088)
            [Shared].SharedState.strAfwijkingenAndersArr(6) = Resources.StringDecoder3.GetString(1261223089)
            [Shared].SharedState.strAfwijkingenAndersArr(7) = [Shared].StringDecoder.Decode(490694790)
            [Shared].SharedState.strAfwijkingenAndersArr(8) = Resources.CharTable.Decrypt(1261223083)
            [Shared].SharedState.strAfwijkingenAndersArr(9) = Resources.StringDecoder3.GetString(1261223088)
            [Shared].SharedState.strAfwijkingenAndersArr(10) = [Shared].StringDecoder2.DecodeString(490695022)
            [Shared].SharedState.strAfwijkingenAndersArr(11) = [Shared].StringDecoder3.DecodeString(490695020)
            [Shared].SharedState.strAfwijkingenAndersArr(12) = Resources.CharTable.Decrypt(1261223082)
            [Shared].SharedState.strAfwijkingenAndersArr(13) = Resources.StringDecoder3.GetString(1261223091)
            [Shared].SharedState.strAfwijkingenAndersArr(14) = [Shared].StringDecoder2.DecodeString(490695017)
            [Shared].SharedState.strAfwijkingenAndersArr(15) = [Shared].StringDecoder3.DecodeString(490695023)
            [Shared].SharedState.strAfwijkingenAndersArr(16) = Resources.CharTable.Decrypt(1261223093)
            [Shared].SharedState.strAfwijkingenAndersArr(17) = Resources.StringDecoder3.GetString(1261223090)
            [Shared].SharedState.strAfwijkingenAndersArr(18) = [Shared].StringDecoder2.DecodeString(490695016)
            [Shared].SharedState.strAfwijkingenAndersArr(19) = [Shared].StringDecoder3.DecodeString(490695022)
            [Shared].SharedState.strAfwijkingenAndersArr(20) = Resources.CharTable.Decrypt(1261223092)
            [Shared].SharedState.strAfwijkingenAndersArr(21) = Resources.StringDecoder3.GetString(1261223101)
            [Shared].SharedState.strAfwijkingenAndersArr(22) = [Shared].StringDecoder2.DecodeString(490695019)
            [Shared].SharedState.strAfwijkingenAndersArr(23) = [Shared].StringDecoder3.DecodeString(490695017)
            [Shared].SharedState.strAfwijkingenAndersArr(24) = Resources.CharTable.Decrypt(1261223109)
        End If

        ' Every entry goes into each combo on every call, so calling the method a second time on
        ' the same form lists each entry twice.
        For i = 0 To UBound([Shared].SharedState.strAfwijkingenAndersArr)
            OtherDeviation1Combo.Items.Add([Shared].SharedState.strAfwijkingenAndersArr(i))
            OtherDeviation2Combo.Items.Add([Shared].SharedState.strAfwijkingenAndersArr(i))
            OtherDeviation3Combo.Items.Add([Shared].SharedState.strAfwijkingenAndersArr(i))
        Next

        ' Counts the list entries equal to the layer's first stored text. For example, text equal
        ' to entry 3 gives Count 1 and nothing is added, while text found nowhere gives 0 and goes
        ' to AddDeviationItem.
        Dim myquery = From strAfwijkingenAnders In [Shared].SharedState.strAfwijkingenAndersArr
                      Where strAfwijkingenAnders = curDrillingLevel.DeviationDifferent1Text
                      Select strAfwijkingenAnders
        If myquery.Count = 0 Then
            AddDeviationItem(curDrillingLevel.DeviationDifferent1Text)
        End If
        ' The same membership check is repeated for the second and third stored texts. Each text
        ' is checked against the shared array only, never against items added just before.
        Dim myquery1 = From strAfwijkingenAnders In [Shared].SharedState.strAfwijkingenAndersArr
                       Where strAfwijkingenAnders = curDrillingLevel.DeviationDifferent2Text
                       Select strAfwijkingenAnders
        If myquery1.Count = 0 Then
            AddDeviationItem(curDrillingLevel.DeviationDifferent2Text)
        End If
        Dim myquery2 = From strAfwijkingenAnders In [Shared].SharedState.strAfwijkingenAndersArr
                       Where strAfwijkingenAnders = curDrillingLevel.DeviationDifferent3Text
                       Select strAfwijkingenAnders
        If myquery2.Count = 0 Then
            AddDeviationItem(curDrillingLevel.DeviationDifferent3Text)
        End If
    End Sub

    ''' <summary>
    ''' Pushes curDrilling and curDrillingLevel into the labels, combos and check boxes, then locks
    ''' or unlocks ContentPanel. It relies on _checkBoxes having been filled by WireCheckBoxEvents.
    ''' </summary>
    Private Sub ShowDrillingLevel()
        CountLabel.Text = curDrilling.ID.ToString()
        TimerLabel.Text = curDrillingLevel.ID.ToString()
        ' Shows the depth range as the top value, a separator string and the bottom value, each
        ' converted with ToString.
        LogLabel.Text = curDrillingLevel.DepthTop.ToString() & [Shared].StringDecoder.Decode(490694987) & curDrillingLevel.DepthBottom.ToString()
        ' Dim values(11) gives slots 0 to 11. Slot 0 stays Nothing, and slots 1 to 11 give one
        ' value for each of the eleven runs of seven in _checkBoxes.
        Dim values(11) As String
        values(1) = curDrillingLevel.CoalAviAsh
        values(2) = curDrillingLevel.Debris
        values(3) = curDrillingLevel.Timber
        values(4) = curDrillingLevel.Charcoal
        values(5) = curDrillingLevel.Metal
        values(6) = curDrillingLevel.Slag
        values(7) = curDrillingLevel.SyntheticMaterials
        values(8) = curDrillingLevel.Trash

        ' If the stored text equals one particular value, the combo shows a different string;
        ' otherwise it shows the stored text itself. The first and third lists use the same pair
        ' of calls, and the second list uses another pair.
        If curDrillingLevel.DeviationDifferent1Text = Resources.StringDecoder3.GetString(1261222982) Then
            OtherDeviation1Combo.Text = [Shared].StringDecoder2.DecodeString(490695055)
        Else
            OtherDeviation1Combo.Text = curDrillingLevel.DeviationDifferent1Text
        End If
        values(9) = curDrillingLevel.DeviationDifferent1

        If curDrillingLevel.DeviationDifferent2Text = [Shared].StringDecoder3.DecodeString(490695052) Then
            OtherDeviation2Combo.Text = Resources.CharTable.Decrypt(1261222980)
        Else
            OtherDeviation2Combo.Text = curDrillingLevel.DeviationDifferent2Text
        End If
        values(10) = curDrillingLevel.DeviationDifferent2

        If curDrillingLevel.DeviationDifferent3Text = Resources.StringDecoder3.GetString(1261222982) Then
            OtherDeviation3Combo.Text = [Shared].StringDecoder2.DecodeString(490695055)
        Else
            OtherDeviation3Combo.Text = curDrillingLevel.DeviationDifferent3Text
        End If
        values(11) = curDrillingLevel.DeviationDifferent3

        ' The returned array replaces _checkBoxes, so later code works on whatever
        ' CheckMatchingBoxes hands back instead of the table built in WireCheckBoxEvents.
        _checkBoxes = [Shared].DrillingHelpers.CheckMatchingBoxes(values, _checkBoxes, 11, 7)

        ' The content box is ticked only on an exact match with one value. Any other asbestos text
        ' leaves it cleared.
        If curDrillingLevel.Asbestos = Resources.StringDecoder.GetString(1261222979) Then
            ContentCheckBox.Checked = True
        Else
            ContentCheckBox.Checked = False
        End If

        ' Both branches set the state explicitly, so ContentPanel's controls never keep a lock or
        ' unlock left over from an earlier call.
        If curDrilling.HandheldEditLock = [Shared].StringDecryptor.DecodeString(1261222982) Then
            [Shared].DrillingHelpers.DisableInputControls(ContentPanel)
        Else
            [Shared].DrillingHelpers.EnableInputControls(ContentPanel)
        End If
    End Sub
End Class
End Namespace

Imports [Shared]

Namespace EvraNo
    Partial Public Class WaterBottomProfileForm
        Inherits Form


        ''' <summary>
        ''' Builds one scale value from TextBox2 and InputBox19 through JoinParts, rounds it, then
        ''' labels nine marks at fixed fractions of it (0, 0.1, 0.25, 0.4, 0.5, 0.6, 0.75, 0.9, 1);
        ''' each label is the ExtractIdentifier part of the product, a separator, then
        ''' ExtractSegment with length 2.
        ''' </summary>
        Private Sub UpdateDepthLabels()
            Dim scale_factor As Double

            ' When both boxes equal their comparison texts, the factor is set to zero directly and
            ' the CDbl parse below is skipped.
            If TextBox2.Text = Global.Resources.StringDecoder3.GetString(1261222982) And InputBox19.Text = StringDecoder3.DecodeString(490695052) Then
                scale_factor = 0
            Else
                ' CDbl throws InvalidCastException when the joined text is not numeric, and
                ' nothing in this method catches it.
                scale_factor = CDbl(DrillingHelpers.JoinParts(Global.Resources.StringDecoder3.GetString(1261222982), TextBox2.Text, InputBox19.Text, Global.Resources.StringDecoder2.Decode(1261223283)))
            End If

            ' Rounding happens once, before the fractions are applied: 3.456 becomes 3.46, so the
            ' 0.25 label is built from 0.865 and the 0.75 label from 2.595, which are not rounded
            ' again here.
            scale_factor = DrillingHelpers.RoundHalfUp(scale_factor, 2)

            ' The 0 mark is built from 0 whatever the factor, while Label3 at fraction 1 shows the
            ' rounded factor itself; which label holds which fraction follows these lines, not the
            ' control names.
            FirstLabel.Text = DrillingHelpers.ExtractIdentifier(CStr(0 * scale_factor)) + StringDecoder.Decode(490694820) + DrillingHelpers.ExtractSegment(CStr(0 * scale_factor), 2)
            Label8.Text = DrillingHelpers.ExtractIdentifier(CStr(0.1 * scale_factor)) + StringDecoder2.DecodeString(490694846) + DrillingHelpers.ExtractSegment(CStr(0.1 * scale_factor), 2)
            Label6.Text = DrillingHelpers.ExtractIdentifier(CStr(0.25 * scale_factor)) + StringDecryptor.DecodeString(1261223278) + DrillingHelpers.ExtractSegment(CStr(0.25 * scale_factor), 2)
            Label7.Text = DrillingHelpers.ExtractIdentifier(CStr(0.4 * scale_factor)) + Global.Resources.StringDecoder3.GetString(1261223239) + DrillingHelpers.ExtractSegment(CStr(0.4 * scale_factor), 2)
            Label4.Text = DrillingHelpers.ExtractIdentifier(CStr(0.5 * scale_factor)) + Global.Resources.StringDecoder.GetString(1261223246) + DrillingHelpers.ExtractSegment(CStr(0.5 * scale_factor), 2)
            Label5.Text = DrillingHelpers.ExtractIdentifier(CStr(0.6 * scale_factor)) + Global.Resources.CharTable.Decrypt(1261223088) + DrillingHelpers.ExtractSegment(CStr(0.6 * scale_factor), 2)
            ThirdLabel.Text = DrillingHelpers.ExtractIdentifier(CStr(0.75 * scale_factor)) + Global.Resources.StringDecoder2.Decode(1261223414) + DrillingHelpers.ExtractSegment(CStr(0.75 * scale_factor), 2)
            SecondLabel.Text = DrillingHelpers.ExtractIdentifier(CStr(0.9 * scale_factor)) + StringDecoder3.DecodeString(490694824) + DrillingHelpers.ExtractSegment(CStr(0.9 * scale_factor), 2)
            Label3.Text = DrillingHelpers.ExtractIdentifier(CStr(1 * scale_factor)) + StringDecoder.Decode(490694820) + DrillingHelpers.ExtractSegment(CStr(1 * scale_factor), 2)
        End Sub

        ''' <summary>
        ''' Runs the checks in a fixed order (name, name uniqueness, depth scale, row pairs, depth
        ''' order, two coordinate sets); each block runs only while the result is still True, so
        ''' only the first failure shows a message and moves focus, and the function returns False.
        ''' </summary>
        Private Function ValidateInputs() As Boolean

            ' validation

            Dim strAllDepths As String
            Dim ValueIndex As Integer
            Dim ValueIndex1 As Integer
            Dim ValueIndex2 As Integer
            Dim strRecentNorth As String
            Dim strRecentWest As String
            Dim strNextNorth As String
            Dim strNextWest As String
            Dim fltCurrentDepth As Double
            Dim fltNextDepth As Double

            ' Starting at True lets the first block run; every later block tests the value left by
            ' the ones before it.
            ValidateInputs = True

            If ValidateInputs Then
                If TextBox1.Text = StringDecoder2.DecodeString(490695055) Then
                    MsgBox(StringDecoder3.DecodeString(490695427), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    TextBox1.Focus()
                    TextBox1.SelectAll()
                    ValidateInputs = False
                End If
            End If

            If ValidateInputs Then
                ' The uniqueness lookup runs only until it passes once; after that _isDirty stays
                ' True and later calls skip it.
                If Not _isDirty Then
                    If DrillingHelpers.IsProfileNameUnique(TextBox1.Text, _currentProfile, curProject) Then
                        _isDirty = True
                    Else
                        MsgBox(Global.Resources.StringDecoder2.Decode(1261223644) + TextBox1.Text + Global.Resources.StringDecoder2.Decode(1261223647), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        TextBox1.Focus()
                        TextBox1.SelectAll()
                        ValidateInputs = False
                    End If
                End If
            End If

            If ValidateInputs Then
                ' All 36 depth boxes are joined into one text, so a single entry in any box is
                ' enough to require a depth scale.
                strAllDepths = StringDecryptor.DecodeString(1261222979)
                For ValueIndex = 1 To 36
                    strAllDepths += _depthTextBoxes(ValueIndex).Text
                Next

                ' Val yields 0 for text that does not start with a number, so a non-numeric scale
                ' fails this check the same way a zero scale does.
                If strAllDepths <> StringDecoder2.DecodeString(490695055) And (TextBox2.Text + InputBox19.Text = Global.Resources.CharTable.Decrypt(1261222980) Or Val(DrillingHelpers.JoinParts(Global.Resources.StringDecoder3.GetString(1261222982), TextBox2.Text, InputBox19.Text, Global.Resources.StringDecoder2.Decode(1261222983))) = 0) Then
                    MsgBox(Global.Resources.StringDecoder.GetString(1261223481), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    TextBox2.Focus()
                    ValidateInputs = False
                End If
            End If

            If ValidateInputs Then
                ' The boxes form nine rows of four: offsets 0 and 1 are the first pair and offsets
                ' 2 and 3 the next pair, so the loop starts rows at 1, 5, ..., 33 and the last row
                ' reads boxes 33 to 36.
                For ValueIndex1 = 1 To 36 Step 4
                    ' A row fails when its second pair holds anything while both boxes of its
                    ' first pair equal their comparison texts; focus goes to the row's first box
                    ' and Exit For stops at the first such row.
                    If (_depthTextBoxes(ValueIndex1 + 2).Text <> Global.Resources.CharTable.Decrypt(1261222980) Or _depthTextBoxes(ValueIndex1 + 3).Text <> Global.Resources.CharTable.Decrypt(1261222980)) And (_depthTextBoxes(ValueIndex1 + 0).Text = Global.Resources.StringDecoder2.Decode(1261222983) And _depthTextBoxes(ValueIndex1 + 1).Text = Global.Resources.StringDecoder3.GetString(1261222982)) Then
                        MsgBox(Global.Resources.CharTable.Decrypt(1261223620), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        _depthTextBoxes(ValueIndex1).Focus()
                        _depthTextBoxes(ValueIndex1).SelectAll()
                        ValidateInputs = False
                        Exit For
                    End If
                Next
            End If

            If ValidateInputs Then
                For ValueIndex2 = 1 To 36 Step 4
                    ' Only rows with something in their second pair are compared; other rows are
                    ' skipped.
                    If _depthTextBoxes(ValueIndex2 + 2).Text <> StringDecoder.Decode(490695054) Or _depthTextBoxes(ValueIndex2 + 3).Text <> StringDecoder2.DecodeString(490695055) Then

                        ' Boxes that equal the comparison text are replaced by fixed decoded
                        ' values before joining, so partly filled pairs still produce a number.
                        If _depthTextBoxes(ValueIndex2).Text = Global.Resources.StringDecoder2.Decode(1261222983) Then
                            strRecentNorth = Global.Resources.StringDecoder.GetString(1261223003)
                        Else
                            strRecentNorth = _depthTextBoxes(ValueIndex2).Text
                        End If

                        If _depthTextBoxes(ValueIndex2 + 1).Text = Global.Resources.StringDecoder2.Decode(1261222983) Then
                            strRecentWest = Global.Resources.StringDecoder.GetString(1261223003)
                        Else
                            strRecentWest = _depthTextBoxes(ValueIndex2 + 1).Text
                        End If

                        ' CDbl throws if the joined pair is not numeric; no earlier check here
                        ' guarantees it is.
                        fltCurrentDepth = CDbl(DrillingHelpers.JoinParts(StringDecoder.Decode(490695054), strRecentNorth, strRecentWest, StringDecoder2.DecodeString(490694684)))

                        If _depthTextBoxes(ValueIndex2 + 2).Text = StringDecryptor.DecodeString(1261222979) Then
                            strNextNorth = StringDecoder.Decode(490695067)
                        Else
                            strNextNorth = _depthTextBoxes(ValueIndex2 + 2).Text
                        End If

                        If _depthTextBoxes(ValueIndex2 + 3).Text = Global.Resources.StringDecoder.GetString(1261222976) Then
                            strNextWest = StringDecryptor.DecodeString(1261222978)
                        Else
                            strNextWest = _depthTextBoxes(ValueIndex2 + 3).Text
                        End If

                        fltNextDepth = CDbl(DrillingHelpers.JoinParts(Global.Resources.StringDecoder2.Decode(1261222983), strNextNorth, strNextWest.ToString(), Global.Resources.StringDecoder.GetString(1261223538)))

                        ' A row fails only when its first value is strictly greater: 2.5 against
                        ' 1.8 is rejected, while 1.8 against 1.8 passes.
                        If fltCurrentDepth > fltNextDepth Then
                            MsgBox(Global.Resources.StringDecoder2.Decode(1261223646) & fltCurrentDepth & Global.Resources.StringDecoder.GetString(1261223480) & fltNextDepth & StringDecryptor.DecodeString(1261223282), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                            _depthTextBoxes(ValueIndex2).Focus()
                            _depthTextBoxes(ValueIndex2).SelectAll()
                            ValidateInputs = False
                            Exit For
                        End If

                    End If
                Next
            End If

            If ValidateInputs Then
                ' A False from the helper fails validation; no message or focus change is made in
                ' this method.
                If Not DrillingHelpers.ValidateCoordinateRanges(Bank1LatitudeTextBox, Bank1LatitudeDecimalTextBox, Bank1LongitudeTextBox, Bank1LongitudeDecimalTextBox) Then
                    ValidateInputs = False
                End If
            End If

            If ValidateInputs Then
                If Not DrillingHelpers.ValidateCoordinateRanges(LatitudeTextBox, LatitudeDecimalTextBox, LongitudeTextBox, LongitudeDecimalTextBox) Then
                    ValidateInputs = False
                End If
            End If

        End Function


        ''' <summary>
        ''' Makes the profile with the highest ID current, and when IsRecordLocked returns False,
        ''' builds a new profile holding its ID, creation date and sampletaker data with a generated
        ''' name; if CompareXmlChecksums reports the two as different, the current profile is
        ''' deleted through DeleteDwarsProfiel with False. The new profile is used only for that
        ''' comparison here.
        ''' </summary>
        Private Sub CloneSelectedProfile()

            Dim MeasurementsNewTraverse As B2B6DataProjectWaterBottomTraverseProfile
            Dim lastRecordNumber As Integer

            ' Max throws InvalidOperationException on an empty profile list.
            lastRecordNumber = curProject.WaterBottomTraverseProfiles.Max(Function(hprofile) hprofile.ID)
            If curProject.WaterBottomTraverseProfiles IsNot Nothing Then
                For Each prf In curProject.WaterBottomTraverseProfiles
                    ' If several profiles share the highest ID, the last one found in the loop
                    ' becomes current.
                    If prf.ID = lastRecordNumber Then
                        _currentProfile = prf
                    End If
                Next
            End If

            If Not DrillingHelpers.IsRecordLocked(DrillingHelpers.ParseDateSafe(_currentProfile.IdCreationDate), _currentProfile.Sampletaker1) Then

                MeasurementsNewTraverse = New B2B6DataProjectWaterBottomTraverseProfile()

                With MeasurementsNewTraverse
                    .ID = _currentProfile.ID
                    .IdCreationDate = _currentProfile.IdCreationDate
                    .Sampletaker1 = _currentProfile.Sampletaker1
                    .CompanySampletaker1 = _currentProfile.CompanySampletaker1
                    .CertificatesSampletaker1 = _currentProfile.CertificatesSampletaker1
                    .Sampletaker2 = _currentProfile.Sampletaker2
                    .CompanySampletaker2 = _currentProfile.CompanySampletaker2
                    .CertificatesSampletaker2 = _currentProfile.CertificatesSampletaker2
                    ' The name is a decoded prefix followed by the ID, so ID 7 gives that prefix
                    ' followed by "7".
                    .ProfileName = Global.Resources.StringDecoder3.GetString(1261223480) & CStr(_currentProfile.ID)
                End With

                If Not DrillingHelpers.CompareXmlChecksums(MeasurementsNewTraverse, _currentProfile) Then
                    curProject.DeleteDwarsProfiel(_currentProfile, False)
                End If
            End If

        End Sub

        ''' <summary>
        ''' Location 1 fills the first coordinate set and 2 the second; any other value changes
        ''' nothing. The first character of each SharedState string goes on a button, and the rest
        ''' is split into a whole part and a segment of length 6.
        ''' </summary>
        Private Sub FillCoordinates(ByVal intLocation As Integer)
            If intLocation = 1 Then
                Bank1LatitudeNsButton.Text = Mid(SharedState.strLatitude, 1, 1)
                ' Substring(1) needs SharedState.strLatitude and strLongitude to hold at least one
                ' character.
                Bank1LatitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(SharedState.strLatitude.Substring(1))
                Bank1LatitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(SharedState.strLatitude.Substring(1), 6)
                Bank1LongitudeEwButton.Text = Mid(SharedState.strLongitude, 1, 1)
                Bank1LongitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(SharedState.strLongitude.Substring(1))
                Bank1LongitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(SharedState.strLongitude.Substring(1), 6)
            ElseIf intLocation = 2 Then
                LatitudeNsButton.Text = Mid(SharedState.strLatitude, 1, 1)
                LatitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(SharedState.strLatitude.Substring(1))
                LatitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(SharedState.strLatitude.Substring(1), 6)
                LongitudeEwButton.Text = Mid(SharedState.strLongitude, 1, 1)
                LongitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(SharedState.strLongitude.Substring(1))
                LongitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(SharedState.strLongitude.Substring(1), 6)
            End If
        End Sub

        ''' <summary>
        ''' Detaches every level-list measuring linked to curPoint's ID: its position name is
        ''' rewritten from a decoded prefix, the profile name, a separator and its bank, and then
        ''' the profile ID and bank are cleared.
        ''' </summary>
        Private Sub UnlinkProfileFromMeasurings(ByVal curPoint As B2B6DataProjectWaterBottomTraverseProfile)

            If Not curProject.LevelLists Is Nothing Then
                For Each dtr In curProject.LevelLists
                    If Not dtr.IndividualMeasurings Is Nothing Then
                        For Each prt In dtr.IndividualMeasurings  'alle punten 
                            If CInt(prt.WaterBottomTraverseProfileID) = curPoint.ID Then
                                ' PositionName must be built before the bank is cleared on the
                                ' next lines, or the bank would be lost from the name.
                                prt.PositionName = StringDecoder3.DecodeString(490695426) & curPoint.ProfileName & StringDecryptor.DecodeString(1261223247) & prt.WaterBottomTraverseProfileBank
                                prt.WaterBottomTraverseProfileID = Nothing
                                prt.WaterBottomTraverseProfileBank = Nothing
                            End If
                        Next
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' A tap on the content panel (OK) and leaving the name box (Apply) collapse the input panel,
        ''' while entering the name box (Cancel) calls EnableSipLayout instead; none of the three
        ''' handlers runs validation or saves anything.
        ''' </summary>
        Private Sub HandleOkClick(ByVal sender As Object, ByVal e As EventArgs) Handles ContentPanel.Click
            DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        End Sub

        Private Sub HandleCancelClick(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.GotFocus
            DrillingHelpers.EnableSipLayout(Me, ContentPanel)
        End Sub

        Private Sub HandleApplyClick(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.LostFocus
            DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        End Sub

    End Class
End Namespace

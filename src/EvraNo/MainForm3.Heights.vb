Imports System.Math
Imports [Shared]
Namespace EvraNo
Partial Public Class MainForm3
    Inherits System.Windows.Forms.Form

    Private Sub OnMainPanelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, GetMainPanel())
    End Sub
    Private Sub OnListNameGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, GetMainPanel())
    End Sub
    Private Sub OnListNameLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchBox.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, GetMainPanel())
    End Sub
    ''' <summary>
    ''' Picks the layout from the keyboard panel's Enabled state. When the shared flag is set, it is
    ''' cleared while the panel and layout are changed and set again afterwards, so code reading the
    ''' flag meanwhile sees False.
    ''' </summary>
    Private Sub UpdateSipState(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyboardPanel.EnabledChanged
        If SharedState.blnLocalSIPChanged = True Then
            If GetKeyboardPanel().Enabled = True Then
                SharedState.blnLocalSIPChanged = False
                GetKeyboardPanel().Enabled = False
                DrillingHelpers.EnableSipLayout(Me, GetMainPanel())
                SharedState.blnLocalSIPChanged = True
            ElseIf GetKeyboardPanel().Enabled = False Then
                SharedState.blnLocalSIPChanged = False
                GetKeyboardPanel().Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, GetMainPanel())
                SharedState.blnLocalSIPChanged = True
            End If
        Else
            If GetKeyboardPanel().Enabled = True Then
                DrillingHelpers.EnableSipLayout(Me, GetMainPanel())
            Else
                DrillingHelpers.CollapseSipPanel(Me, GetMainPanel())
            End If
        End If
    End Sub
    ''' <summary>
    ''' Arrow keys move focus within the main panel, and Enter acts like Right. e.Handled takes
    ''' whatever the Navigate call returns, so keys it does not consume still reach the control.
    ''' </summary>
    Private Sub OnNavigationKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            Dim Navigate As New Navigate
            Dim ActiveControl As Control
            If e.KeyCode = Keys.Up Then
                e.Handled = Navigate.Up(GetMainPanel())
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = Navigate.Down(GetMainPanel())
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = Navigate.Right(GetMainPanel())
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = Navigate.Left(GetMainPanel())
            End If
            ' A focused ComboBox is excluded so that Enter is left to the combo box itself.
            If e.KeyCode = Keys.Enter And Not TypeOf DrillingHelpers.FindFocusedChild(GetMainPanel()) Is ComboBox Then
                ActiveControl = DrillingHelpers.FindFocusedChild(GetMainPanel())
                ' On a CheckBox, Enter flips its checked state before focus moves on.
                If TypeOf ActiveControl Is CheckBox Then
                    CType(ActiveControl, CheckBox).Checked = CInt(Not CType(ActiveControl, CheckBox).Checked)
                End If
                e.Handled = Navigate.Right(GetMainPanel())
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the distance list and sums every entry from index 1, skipping the unused slot 0.
    ''' With no measurings the loop never runs and the result is 0.
    ''' </summary>
    Private Function GetTotalDistance() As Double
        GetTotalDistance = 0.0
        BuildDistanceList()
        For Intcount As Integer = 1 To UBound(_computedValues)
            GetTotalDistance = GetTotalDistance + _computedValues(Intcount)
        Next
    End Function
    ''' <summary>
    ''' Needs both rebuilds: distances supply the values and CalculateHeights supplies the labels.
    ''' Only measurings whose label matches one of two decoded values are summed. The second value
    ''' comes from the same decoder call that PreviousVoorbaakIndividualMeasuringID compares Staff
    ''' against.
    ''' </summary>
    Private Function GetCorrectedDistance() As Double
        GetCorrectedDistance = 0.0
        BuildDistanceList()
        CalculateHeights()
        For Intcount As Integer = 1 To UBound(_computedValues)
            If _heightLabels(Intcount) = [Shared].StringDecoder2.DecodeString(490695339) Or _heightLabels(Intcount) = [Shared].StringDecoder3.DecodeString(490695364) Then
                GetCorrectedDistance = GetCorrectedDistance + _computedValues(Intcount)
            End If
        Next
    End Function
    ''' <summary>
    ''' ReDim to a single slot first, so repeated calls never accumulate old entries. Each measuring
    ''' then adds one element, giving Count + 1 elements in all.
    ''' </summary>
    Private Sub BuildDistanceList()
        ReDim _computedValues(0)
        If _levelList.IndividualMeasurings IsNot Nothing Then
            For Each temp As B2B6DataProjectLevelListIndividualMeasuring In _levelList.IndividualMeasurings
                ReDim Preserve _computedValues(UBound(_computedValues) + 1)
                _computedValues(UBound(_computedValues)) = DrillingHelpers.GetDifferenceInTenths(temp.UpperThread, temp.LowerThread)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns True unless the surveyor declines a prompt. With an empty result list no check runs
    ''' and the answer is True.
    ''' </summary>
    Private Function ValidateWaterpassing() As Boolean
        Dim firstAnswer As Double
        Dim secondAnswer As Double
        BuildDistanceList()
        CalculateHeights()
        ValidateWaterpassing = True
        If GetResultList().Items.Count > 0 Then
            If ValidateWaterpassing = True Then
                ' -99999 is the marker GetHeightMisclosure returns when the run has no closing
                ' measurement. The surveyor is then asked whether to continue: Yes keeps True,
                ' while No or Cancel gives False.
                If GetHeightMisclosure() = -99999.0 Then
                    firstAnswer = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder3.GetString(1261223776), [Shared].StringDecoder.Decode(490695156), SharedState.strDialogTitle)
                    If firstAnswer = MsgBoxResult.Cancel Or firstAnswer = MsgBoxResult.No Then
                        ValidateWaterpassing = False
                    End If
                    If firstAnswer = MsgBoxResult.Yes Then
                        ValidateWaterpassing = True
                    End If
                End If
            End If
            ' A No or Cancel at the first prompt skips the tolerance check entirely, so only one
            ' prompt ever shows in that case.
            If ValidateWaterpassing = True Then
                If HasClosingMeasurement() = True Then
                    If IsMisclosureWithinTolerance() = False Then
                        ' The message shows the misclosure and the allowed value, each passed
                        ' through ParseNumber with 0, so the surveyor can compare them before
                        ' answering.
                        secondAnswer = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder.Decode(490695400) & CStr(DrillingHelpers.ParseNumber(CStr(GetHeightMisclosure()), 0)) & Global.Resources.CharTable.Decrypt(1261223798) & CStr(DrillingHelpers.ParseNumber(CStr(GetAllowedMisclosure()), 0)) & [Shared].StringDecryptor.DecodeString(1261223783), [Shared].StringDecoder.Decode(490695156), SharedState.strDialogTitle)
                        If secondAnswer = MsgBoxResult.Cancel Or secondAnswer = MsgBoxResult.No Then
                            ValidateWaterpassing = False
                        End If
                        If secondAnswer = MsgBoxResult.Yes Then
                            ValidateWaterpassing = True
                        End If
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Needs a closing measurement; without one it returns the -99999 marker that
    ''' ValidateWaterpassing tests for. Otherwise the result is the reference-based height minus the
    ''' last computed height. For example, 5.000 − 4.994 gives 0.006.
    ''' </summary>
    Private Function GetHeightMisclosure() As Double
CheckCorrectH1:
        If HasClosingMeasurement() = False Then GoTo NoGoodH1
CalculationGoodH1:
        CalculateHeights()
        Dim Tempheight As Double
        ' Built from parts of the FixedPointHeight text together with SharedState.Rds, and scaled
        ' by 10 in the same way the first height is scaled in CalculateHeights.
        Tempheight = 10 * CDbl(DrillingHelpers.StripLeadingSeparator(_heightReferencePoint.FixedPointHeight) + CStr(1)) * CDbl(DrillingHelpers.ExtractIdentifier(_heightReferencePoint.FixedPointHeight) + SharedState.Rds + DrillingHelpers.ExtractSegment(_heightReferencePoint.FixedPointHeight, 1))
        Dim temphoogte As Double
        ' The last array entry belongs to the measuring with the highest list position, which is
        ' the closing measurement that was checked above.
        temphoogte = _heightValues(UBound(_heightValues))
        GetHeightMisclosure = Tempheight - temphoogte
Solved:
        Exit Function
NoGoodH1:
        GetHeightMisclosure = -99999
        GoTo Solved
    End Function
    ''' <summary>
    ''' Looks only at the measuring with the highest ID and returns True when its Staff equals the
    ''' decoded value. A missing measuring yields a fresh empty instance, so the test then fails
    ''' instead of throwing.
    ''' </summary>
    Private Function HasClosingMeasurement() As Boolean
        HasClosingMeasurement = False
ValideVersie:
        If GetWaterpassingIndividualMeasuringByID(GetMaxMeasuringId(_levelList), _levelList).Staff = Global.Resources.StringDecoder3.GetString(1261223779) Then GoTo Solved
MooiNietGoed:
        Exit Function
Solved:
        HasClosingMeasurement = True
    End Function
    Private Function GetAllowedMisclosure() As Double
        ' The allowance grows with the square root of the corrected distance divided by 1000. A
        ' corrected distance of 4000 gives 6 × √4 = 12, and 16000 gives 24.
        GetAllowedMisclosure = (6 * (Sqrt(GetCorrectedDistance() / 1000.0)))
    End Function
    Private Function IsMisclosureWithinTolerance() As Boolean
CheckCorrectH1:
        IsMisclosureWithinTolerance = False
        ' The comparison is strict, so a misclosure exactly equal to the allowance counts as
        ' outside tolerance.
        If Abs(GetHeightMisclosure()) < GetAllowedMisclosure() Then GoTo CalculationGoodH1
NoGoodH1:
        Exit Function
CalculationGoodH1:
        IsMisclosureWithinTolerance = True
    End Function
    ''' <summary>
    ''' Rebuilds heights and labels from scratch in list order. Each later height comes from an
    ''' earlier one, located by ID through the Previous… searches. The reference height is stored at
    ''' index 1 for the measuring with ID 1.
    ''' </summary>
    Private Sub CalculateHeights()
        ReDim _heightValues(0)
        ReDim _heightLabels(0)
        If Not _levelList.IndividualMeasurings Is Nothing Then
            For Each testit As B2B6DataProjectLevelListIndividualMeasuring In _levelList.IndividualMeasurings
                ReDim Preserve _heightValues(UBound(_heightValues) + 1)
                ReDim Preserve _heightLabels(UBound(_heightLabels) + 1)
                ' When no measuring has ID 1, slot 1 still exists but keeps its default value, and
                ' the other cases read that default.
                If testit.ID = 1 Then
                    _heightValues(UBound(_heightValues)) = 10 * CDbl(DrillingHelpers.StripLeadingSeparator(_heightReferencePoint.FixedPointHeight) + DrillingHelpers.ExtractIdentifier(_heightReferencePoint.FixedPointHeight) + SharedState.Rds + DrillingHelpers.ExtractSegment(_heightReferencePoint.FixedPointHeight, -1))
                    _heightLabels(UBound(_heightLabels)) = [Shared].StringDecryptor.DecodeString(1261223761)
                End If
                If testit.ID > 1 Then
                    If testit.Staff = Global.Resources.StringDecoder.GetString(1261223555) Then
                        ' The search starts at this measuring's own ID, so a Staff match on the
                        ' measuring itself returns its own ID.
                        Dim tempAchterbaakmeetpunt As B2B6DataProjectLevelListIndividualMeasuring = GetWaterpassingIndividualMeasuringByID(PreviousVoorbaakIndividualMeasuringID(testit.ID, _levelList), _levelList)
                        Dim tempAchterbaakstand As Double = DrillingHelpers.ComputeAverage(tempAchterbaakmeetpunt.UpperThread, tempAchterbaakmeetpunt.LowerThread)
                        Dim tempVoorbaakstand As Double = DrillingHelpers.ComputeAverage(testit.UpperThread, testit.LowerThread)
                        Dim tempHoogte As Double = _heightValues(tempAchterbaakmeetpunt.ID)
                        ' New height is the earlier reading minus this reading plus the earlier
                        ' point's height. For example, 1.40 − 1.10 + 5.00 gives 5.30.
                        Dim temptussenresult As Double = tempAchterbaakstand - tempVoorbaakstand + tempHoogte
                        _heightValues(UBound(_heightValues)) = temptussenresult
                        _heightLabels(UBound(_heightLabels)) = [Shared].StringDecoder.Decode(490695407)
                    End If
                    If testit.Staff = Global.Resources.StringDecoder2.Decode(1261223733) Then
                        Dim tempAchterbaakmeetpunt2 As B2B6DataProjectLevelListIndividualMeasuring = GetWaterpassingIndividualMeasuringByID(PreviousAchterbaakIndividualMeasuringID(testit.ID, _levelList), _levelList)
                        Dim tempAchterbaakstand2 As Double = DrillingHelpers.ComputeAverage(tempAchterbaakmeetpunt2.UpperThread, tempAchterbaakmeetpunt2.LowerThread)
                        Dim tempVoorbaakstand2 As Double = DrillingHelpers.ComputeAverage(testit.UpperThread, testit.LowerThread)
                        Dim tempVoorbaakmeetpunt2 As B2B6DataProjectLevelListIndividualMeasuring = GetWaterpassingIndividualMeasuringByID(PreviousVoorbaakIndividualMeasuringID(testit.ID, _levelList), _levelList)
                        Dim tempHoogte2 As Double
                        ' An ID of zero means the backward search found no earlier match. The
                        ' height then falls back to slot 1, the reference height.
                        If tempVoorbaakmeetpunt2.ID = 0 Then
                            tempHoogte2 = _heightValues(1)
                        Else
                            tempHoogte2 = _heightValues(tempVoorbaakmeetpunt2.ID)
                        End If
                        Dim temptussenresult2 As Double = tempAchterbaakstand2 - tempVoorbaakstand2 + tempHoogte2
                        _heightValues(UBound(_heightValues)) = temptussenresult2
                        _heightLabels(UBound(_heightLabels)) = [Shared].StringDecoder.Decode(490695403)
                    End If
                    If testit.Staff = Global.Resources.StringDecoder2.Decode(1261223741) Then
                        Dim tempAchterbaakmeetpunt3 As B2B6DataProjectLevelListIndividualMeasuring = GetWaterpassingIndividualMeasuringByID(PreviousAchterbaakIndividualMeasuringID(testit.ID, _levelList), _levelList)
                        Dim tempAchterbaakstand3 As Double = DrillingHelpers.ComputeAverage(tempAchterbaakmeetpunt3.UpperThread, tempAchterbaakmeetpunt3.LowerThread)
                        Dim tempVoorbaakstand3 As Double = DrillingHelpers.ComputeAverage(testit.UpperThread, testit.LowerThread)
                        ' The search starts one ID below the current measuring, so the measuring
                        ' itself can never be returned.
                        Dim tempVoorbaakmeetpunt3 As B2B6DataProjectLevelListIndividualMeasuring = GetWaterpassingIndividualMeasuringByID(PreviousVoorbaakIndividualMeasuringID(testit.ID - 1, _levelList), _levelList)
                        Dim tempHoogte3 As Double
                        If tempVoorbaakmeetpunt3.ID = 0 Then
                            tempHoogte3 = _heightValues(1)
                        Else
                            tempHoogte3 = _heightValues(tempVoorbaakmeetpunt3.ID)
                        End If
                        Dim temptussenresult3 As Double = tempAchterbaakstand3 - tempVoorbaakstand3 + tempHoogte3
                        _heightValues(UBound(_heightValues)) = temptussenresult3
                        _heightLabels(UBound(_heightLabels)) = [Shared].StringDecryptor.DecodeString(1261223775)
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Linear scan that returns the first measuring with the given ID. When nothing matches, or the
    ''' list is Nothing, it returns a newly created empty instance and never Nothing, so callers can
    ''' read Staff and ID without a null check.
    ''' </summary>
    Public Function GetWaterpassingIndividualMeasuringByID(ByVal ID As Integer, ByVal curWps As B2B6DataProjectLevelList) As B2B6DataProjectLevelListIndividualMeasuring
        Dim tempDataProjectLevelListIndividualMeasuring As New B2B6DataProjectLevelListIndividualMeasuring
        If curWps.IndividualMeasurings IsNot Nothing Then
            For Each tempDataProjectLevelListIndividualMeasuring2 As B2B6DataProjectLevelListIndividualMeasuring In curWps.IndividualMeasurings
                If tempDataProjectLevelListIndividualMeasuring2.ID = ID Then
                    tempDataProjectLevelListIndividualMeasuring = tempDataProjectLevelListIndividualMeasuring2
                    Exit For
                End If
            Next
        End If
        GetWaterpassingIndividualMeasuringByID = tempDataProjectLevelListIndividualMeasuring
    End Function
    ''' <summary>
    ''' Walks IDs downward from IDnr, including IDnr itself, to 0 and returns the first ID whose
    ''' Staff matches. It returns 0 when nothing matches. Each step rescans the list, so the cost
    ''' grows with the square of the list length.
    ''' </summary>
    Public Function PreviousAchterbaakIndividualMeasuringID(ByVal IDnr As Integer, ByVal wps As B2B6DataProjectLevelList) As Integer
        PreviousAchterbaakIndividualMeasuringID = 0
        'find previous id
        Dim tempDataProjectLevelListIndividualMeasuring As B2B6DataProjectLevelListIndividualMeasuring
        If wps.IndividualMeasurings Is Nothing Then Exit Function
        Dim curid As Integer = IDnr
        Do While curid >= 0
            tempDataProjectLevelListIndividualMeasuring = GetWaterpassingIndividualMeasuringByID(curid, wps)
            If tempDataProjectLevelListIndividualMeasuring.Staff = Global.Resources.StringDecoder2.Decode(1261223732) Then
                PreviousAchterbaakIndividualMeasuringID = tempDataProjectLevelListIndividualMeasuring.ID
                Exit Function
            End If
            curid += (-1)
        Loop
    End Function
    ''' <summary>
    ''' Same downward search as PreviousAchterbaakIndividualMeasuringID, but matching the other
    ''' decoded Staff value. A result of 0 is what the callers' ID = 0 checks fall back on.
    ''' </summary>
    Public Function PreviousVoorbaakIndividualMeasuringID(ByVal IDnr As Integer, ByVal wps As B2B6DataProjectLevelList) As Integer
        PreviousVoorbaakIndividualMeasuringID = 0
        'find previous id
        Dim tempDataProjectLevelListIndividualMeasuring As B2B6DataProjectLevelListIndividualMeasuring
        If wps.IndividualMeasurings Is Nothing Then Exit Function
        Dim curintID As Integer = IDnr
        Do While curintID >= 0
            tempDataProjectLevelListIndividualMeasuring = GetWaterpassingIndividualMeasuringByID(curintID, wps)
            If tempDataProjectLevelListIndividualMeasuring.Staff = [Shared].StringDecoder3.DecodeString(490695364) Then
                PreviousVoorbaakIndividualMeasuringID = tempDataProjectLevelListIndividualMeasuring.ID
                Exit Function
            End If
            curintID += (-1)
        Loop
    End Function
End Class
End Namespace

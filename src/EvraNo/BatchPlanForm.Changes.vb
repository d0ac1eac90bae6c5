Imports [Shared]

Namespace EvraNo
Partial Public Class BatchPlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The result is False only when the batch's form is still the default one and Sampletaker1
    ''' equals either of the two compared values. Any other sample taker overrides the default-form
    ''' check and makes the batch editable again.
    ''' </summary>
    Private Function IsBatchEditable(curProjectSIKB1000Batch As B2B6DataProjectSIKB1000Batch) As Boolean
        Dim goodactypres As B2B6DataProjectSIKB1000BatchForm, common As B2B6DataProjectSIKB1000BatchPlan, goodactivities As Boolean

        goodactivities = True

        ' Form and plan are fetched through the GetOrCreate helpers, so the checks below always
        ' have objects to inspect.
        goodactypres = DrillingHelpers.GetOrCreateForm(curProjectSIKB1000Batch)

        common = DrillingHelpers.GetOrCreatePlan(curProjectSIKB1000Batch)

        If DrillingHelpers.IsDefaultForm(goodactypres) Then
            goodactivities = False
        End If

        ' The two comparisons are joined with And, so the override fires only when the sample
        ' taker differs from both values. Matching either one leaves the default-form verdict in
        ' place.
        If common.Sampletaker1 <> Resources.StringDecoder.GetString(1261222976) And _
            common.Sampletaker1 <> SharedState.strMonsternemersArray(1, 1) Then
            goodactivities = True
        End If

        Return goodactivities

    End Function

    ''' <summary>
    ''' Only ChangeType, OldValue and NewValue are stored on the new change record. Its ID is one
    ''' above the highest existing change ID.
    ''' </summary>
    Private Sub LogPlanChange(CurId As String, LogDescription As String, ChangeType As String, OldValue As String, NewValue As String)
        Dim c As New B2B6DataProjectSIKB1000BatchPlanChange

        'Add plan change
        c.ID = Me.GetMaxPlanChangeId(curPartijkeuringPlan) + 1
        c.ChangedTag = ChangeType
        c.OldValue = OldValue
        c.NewValue = NewValue

        ' The second argument True is passed through to AddPlanChange unchanged.
        curPartijkeuringPlan.AddPlanChange(c, True)
    End Sub

    ''' <summary>
    ''' Returns the highest ID among the plan's changes, or 0 when the list is Nothing or empty. For
    ''' IDs 1, 3 and 2 it returns 3, so LogPlanChange assigns 4. Gaps and duplicate IDs do not
    ''' matter because only the maximum is kept.
    ''' </summary>
    Private Function GetMaxPlanChangeId(plan As B2B6DataProjectSIKB1000BatchPlan) As Integer
        Dim w As Integer

        w = 0
        If plan.PlanChanges IsNot Nothing Then
            For Each p As B2B6DataProjectSIKB1000BatchPlanChange In plan.PlanChanges

                If p.ID > w Then
                    w = p.ID
                End If
            Next
        End If
        Return w

    End Function

    ''' <summary>
    ''' Same maximum scan, over activities. It returns 0 for a missing or empty list, and also 0 if
    ''' every ID is zero or negative, since the scan starts at 0.
    ''' </summary>
    Private Function GetMaxActivityId(curProjectSIKB1000BatchPlan As B2B6DataProjectSIKB1000BatchPlan) As Integer
        Dim w As Integer

        w = 0
        If curProjectSIKB1000BatchPlan.Activities IsNot Nothing Then
            For Each thisActivity As B2B6DataProjectSIKB1000BatchPlanActivity In curProjectSIKB1000BatchPlan.Activities

                If thisActivity.ID > w Then
                    w = thisActivity.ID
                End If
            Next
        End If

        Return w
    End Function

    ''' <summary>
    ''' Overwrites every activity ID with its position in enumeration order, starting at 1, so IDs
    ''' 2, 5 and 9 become 1, 2 and 3. Afterwards GetMaxActivityId equals the activity count. A
    ''' Nothing list is left untouched.
    ''' </summary>
    Private Sub RenumberActivities()
        Dim w As Integer

        w = 1
        If curPartijkeuringPlan.Activities IsNot Nothing Then
            For Each thisActivity As B2B6DataProjectSIKB1000BatchPlanActivity In curPartijkeuringPlan.Activities
                thisActivity.ID = w
                w += 1
            Next
        Else
            Return
        End If
    End Sub

    Private Sub UpdateControlVisibility()
        ' One value of ProtocolCombo hides the two labels and the text box between them. Any other
        ' value shows all three.
        If ProtocolCombo.Text = Resources.CharTable.Decrypt(1261223414) Then
            ' Hide everything
            Me.Label27.Visible = False
            Me.SecondTextBox.Visible = False
            Me.Label26.Visible = False
        Else
            ' Show everything
            Me.Label27.Visible = True
            Me.SecondTextBox.Visible = True
            Me.Label26.Visible = True
        End If
    End Sub

    Private Sub UpdateButtonVisibility()
        ' The six address and result fields are toggled together. They are either all visible or
        ' all hidden, depending on whether IsSupportedUnit accepts the selected text.
        If DrillingHelpers.IsSupportedUnit(SelectionComboBox.Text) Then
            Me.CityLabel.Visible = True
            Me.FlowText.Visible = True
            Me.PostalCodeLabel.Visible = True
            Me.DetailLabel.Visible = True
            Me.ResultLabel.Visible = True
            Me.AddressLabel.Visible = True
        Else
            Me.CityLabel.Visible = False
            Me.FlowText.Visible = False
            Me.PostalCodeLabel.Visible = False
            Me.DetailLabel.Visible = False
            Me.ResultLabel.Visible = False
            Me.AddressLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The cap is 16: with 15 activities the function returns False, and with 16 or more it returns
    ''' True.
    ''' </summary>
    Private Function IsActivityLimitReached() As Boolean
        IsActivityLimitReached = False

        If DrillingHelpers.CountActivities(curPartijkeuringPlan) < 16 Then
            Return IsActivityLimitReached
        End If

        IsActivityLimitReached = True

    End Function

    Private Sub UpdateMass()
        ' blnTextBoxChanged is shared state that gates this refresh and every handler below. While
        ' it is False, the derived fields keep their current text.
        If SharedState.blnTextBoxChanged Then
            RemarksText.Text = BuildDisplayText()
        End If
    End Sub

    ''' <summary>
    ''' Returns a fixed default text unless both FirstTextBox and ThirdTextBox hold something other
    ''' than their compared values. In that case the converted deviation is reduced to its
    ''' identifier part if it parses above 100, or normalised with argument 1 otherwise, so exactly
    ''' 100 takes the normalising branch.
    ''' </summary>
    Private Function BuildDisplayText() As String
        Dim sDt As String

        sDt = Resources.StringDecoder2.Decode(1261222983)
        If FirstTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) And _
            ThirdTextBox.Text <> Resources.StringDecoder3.GetString(1261222982) Then
            sDt = DrillingHelpers.ConvertDeviationValue(FirstTextBox.Text, ThirdTextBox.Text)
            If DrillingHelpers.ParseNumber(sDt, -1) > 100 Then
                sDt = DrillingHelpers.ExtractIdentifier(sDt)
            Else
                sDt = DrillingHelpers.NormalizeNumber(sDt, 1)
            End If
        End If
        Return sDt
    End Function

    Private Sub OnStatusFieldChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not SharedState.blnTextBoxChanged Then Return

        ' The selection is replaced only when both combos hold the specific compared values.
        ' Setting SelectionComboBox.Text from here raises that control's TextChanged event.
        If SelectionComboBox.Text = [Shared].StringDecoder2.DecodeString(490695055) Then
            If ProtocolCombo.Text = [Shared].StringDecryptor.DecodeString(1261223320) Then
                SelectionComboBox.Text = Resources.StringDecoder2.Decode(1261223351)
            End If
        End If
    End Sub

    Private Sub UpdateMinGrabMass(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not SharedState.blnTextBoxChanged Then Return

        ' All three inputs must differ from their compared values. Otherwise the label is reset to
        ' a fixed text.
        If ProtocolCombo.Text <> Resources.CharTable.Decrypt(1261222980) And _
            ThirdTextBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) And _
            SecondTextBox.Text <> Resources.StringDecoder2.Decode(1261222983) Then
            ' First pass: EstimateFee is called three times with the same arguments. The label is
            ' built from the result's identifier part, then a separator that is SharedState.Rds
            ' unless segment 1 equals the compared value, then segment 2.
            DiscountLabel.Text = DrillingHelpers.ExtractIdentifier(DrillingHelpers.EstimateFee(ProtocolCombo.Text, SecondTextBox.Text, ThirdTextBox.Text)) + _
                If(DrillingHelpers.ExtractSegment(DrillingHelpers.EstimateFee(ProtocolCombo.Text, SecondTextBox.Text, ThirdTextBox.Text), 1) <> [Shared].StringDecryptor.DecodeString(1261222979), _
                SharedState.Rds, [Shared].StringDecoder.Decode(490695054)) + _
                DrillingHelpers.ExtractSegment(DrillingHelpers.EstimateFee(ProtocolCombo.Text, SecondTextBox.Text, ThirdTextBox.Text), 2)
            ' The second pass reads back the text written just above, so the two assignments must
            ' stay in this order. Segment 2 of that text is either replaced by a fixed value or
            ' re-appended after SharedState.Rds.
            DiscountLabel.Text = DrillingHelpers.ExtractIdentifier(DiscountLabel.Text) + _
                If(DrillingHelpers.ExtractSegment(DiscountLabel.Text, 2) = [Shared].StringDecryptor.DecodeString(1261223140), _
                Resources.CharTable.Decrypt(1261222980), SharedState.Rds + DrillingHelpers.ExtractSegment(DiscountLabel.Text, 2))
        Else
            DiscountLabel.Text = Resources.StringDecoder2.Decode(1261222983)
        End If
    End Sub

    Private Sub UpdateGrabDiameter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not SharedState.blnTextBoxChanged Then Return

        ' When SecondTextBox holds the compared value, TimeLabel gets a fixed text instead of a
        ' conversion.
        If SecondTextBox.Text = Resources.StringDecoder3.GetString(1261222982) Then
            TimeLabel.Text = [Shared].StringDecoder2.DecodeString(490695055)
        Else
            TimeLabel.Text = DrillingHelpers.ConvertValue(ProtocolCombo.Text, SecondTextBox.Text)
        End If
    End Sub

    Private Sub UpdateMinSampleMass(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not SharedState.blnTextBoxChanged Then Return

        ' Same two-pass build as the fee label, using ComputeWeight and writing CountryLabel. The
        ' second pass again depends on the first having written the label.
        If ProtocolCombo.Text <> [Shared].StringDecoder3.DecodeString(490695052) And _
            ThirdTextBox.Text <> Resources.StringDecoder3.GetString(1261222982) And _
            SecondTextBox.Text <> [Shared].StringDecoder.Decode(490695054) Then
            CountryLabel.Text = DrillingHelpers.ExtractIdentifier(DrillingHelpers.ComputeWeight(ProtocolCombo.Text, SecondTextBox.Text, ThirdTextBox.Text)) + _
                If(DrillingHelpers.ExtractSegment(DrillingHelpers.ComputeWeight(ProtocolCombo.Text, SecondTextBox.Text, ThirdTextBox.Text), 1) <> Resources.StringDecoder.GetString(1261222976), _
                SharedState.Rds, [Shared].StringDecryptor.DecodeString(1261222979)) + _
                DrillingHelpers.ExtractSegment(DrillingHelpers.ComputeWeight(ProtocolCombo.Text, SecondTextBox.Text, ThirdTextBox.Text), 2)
            CountryLabel.Text = DrillingHelpers.ExtractIdentifier(CountryLabel.Text) + _
                If(DrillingHelpers.ExtractSegment(CountryLabel.Text, 2) = Resources.StringDecoder.GetString(1261223334), _
                [Shared].StringDecoder3.DecodeString(490695052), SharedState.Rds + DrillingHelpers.ExtractSegment(CountryLabel.Text, 2))
        Else
            CountryLabel.Text = [Shared].StringDecoder.Decode(490695054)
        End If
    End Sub

    Private Sub OnDetailChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not SharedState.blnTextBoxChanged Then Return

        ' Same two-pass pattern, with ComputeFactor writing ErrorLabel. The second assignment
        ' reads the first one's output, so their order matters here too.
        If ProtocolCombo.Text <> [Shared].StringDecoder.Decode(490695054) And _
            ThirdTextBox.Text <> Resources.StringDecoder.GetString(1261222976) And _
            SecondTextBox.Text <> [Shared].StringDecoder2.DecodeString(490695055) Then
            ErrorLabel.Text = DrillingHelpers.ExtractIdentifier(DrillingHelpers.ComputeFactor(ProtocolCombo.Text, SecondTextBox.Text, ThirdTextBox.Text)) + _
                If(DrillingHelpers.ExtractSegment(DrillingHelpers.ComputeFactor(ProtocolCombo.Text, SecondTextBox.Text, ThirdTextBox.Text), 1) <> Resources.CharTable.Decrypt(1261222980), _
                SharedState.Rds, Resources.StringDecoder3.GetString(1261222982)) + _
                DrillingHelpers.ExtractSegment(DrillingHelpers.ComputeFactor(ProtocolCombo.Text, SecondTextBox.Text, ThirdTextBox.Text), 2)
            ErrorLabel.Text = DrillingHelpers.ExtractIdentifier(ErrorLabel.Text) + _
                If(DrillingHelpers.ExtractSegment(ErrorLabel.Text, 2) = Resources.CharTable.Decrypt(1261223342), _
                [Shared].StringDecoder.Decode(490695054), SharedState.Rds + DrillingHelpers.ExtractSegment(ErrorLabel.Text, 2))
        Else
            ErrorLabel.Text = [Shared].StringDecoder2.DecodeString(490695055)
        End If
    End Sub

    Private Sub OnResultChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The description is refreshed only while the shared flag is set, but the save caption
        ' below is updated on every call.
        If SharedState.blnTextBoxChanged Then
            If ProtocolCombo.Text = Resources.StringDecoder2.Decode(1261222983) Then
                GrabCountText.Text = [Shared].StringDecoder2.DecodeString(490695055)
            Else
                GrabCountText.Text = DrillingHelpers.GetDescription(ProtocolCombo.Text)
            End If
        End If

        ShowStatusMessage(ProtocolCombo.Text)
    End Sub

    ''' <summary>
    ''' One specific value gets a fixed caption. Any other value is appended to a fixed prefix.
    ''' </summary>
    Private Sub ShowStatusMessage(ByVal value As String)
        If value = Resources.StringDecoder2.Decode(1261223350) Then
            SaveButton.Text = [Shared].StringDecryptor.DecodeString(1261223323)
            Return
        End If

        SaveButton.Text = Resources.StringDecoder2.Decode(1261223345) + value
    End Sub

    Private Sub UpdateGrabInterval()
        If Not SharedState.blnTextBoxChanged Then Return

        ' Requires FlowText, FirstTextBox and ThirdTextBox all to differ from their
        ' compared values. The minutes come from the converted deviation, the postal code text and
        ' the description of the combo text saved in _savedText.
        If FlowText.Text <> Resources.StringDecoder.GetString(1261222976) And _
            FirstTextBox.Text <> [Shared].StringDecoder.Decode(490695054) And _
            ThirdTextBox.Text <> Resources.CharTable.Decrypt(1261222980) Then
            _savedText = ProtocolCombo.Text
            ResultLabel.Text = DrillingHelpers.CalculateMinutes(DrillingHelpers.ConvertDeviationValue(FirstTextBox.Text, ThirdTextBox.Text), _
                FlowText.Text, DrillingHelpers.GetDescription(_savedText))
        Else
            ResultLabel.Text = Resources.CharTable.Decrypt(1261222980)
        End If
    End Sub

    Private Sub OnRemarkChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not SharedState.blnTextBoxChanged Then Return

        ' NoteLabel gets a fixed text for one combo value and GetLabel's result for any other.
        If ProtocolCombo.Text = [Shared].StringDecryptor.DecodeString(1261222979) Then
            NoteLabel.Text = Resources.CharTable.Decrypt(1261223348)
        Else
            NoteLabel.Text = DrillingHelpers.GetLabel(ProtocolCombo.Text)
        End If
    End Sub

    Private Sub OnNoteChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not SharedState.blnTextBoxChanged Then Return

        ' NameLabel follows the same rule as NoteLabel, with its own compared value and fixed
        ' text.
        If ProtocolCombo.Text = Resources.StringDecoder3.GetString(1261222982) Then
            NameLabel.Text = Resources.StringDecoder2.Decode(1261223344)
        Else
            NameLabel.Text = DrillingHelpers.GetLabel(ProtocolCombo.Text)
        End If
    End Sub

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class BatchPlanForm
    Inherits System.Windows.Forms.Form

#Region "Load, Display Data"

    ''' <summary>
    ''' Each tab of the form repeats the batch ID and name, which is why those two values are
    ''' written to several label pairs.
    ''' </summary>
    Private Sub LoadBatchPlanFields()

        Label18.Text = curPartijkeuring.ID.ToString
        Label01.Text = curPartijkeuring.BatchName
        Label12.Text = curProject.SponsorCompany
        Label11.Text = curProject.SponsorContactPerson
        Label13.Text = curProject.SponsorContactPersonMobileNumber
        Label09.Text = curProject.LocationName
        ' Street, a space, then number and house letter run together, with "-" and the addition
        ' only when the addition is non-empty; street "Kerkstraat", nr "12", letter "A", addition
        ' "2" gives "Kerkstraat 12A-2".
        Label07.Text = curProject.LocationAddress1 & " " & curProject.LocationAddress1Nr & curProject.LocationAddress1HouseLetter & If(curProject.LocationAddress1LetterAddition <> "", "-" & curProject.LocationAddress1LetterAddition, "")
        Label06.Text = curProject.LocationAddress2
        Label04.Text = curProject.LocationCity
        ThirdLabel.Text = curProject.SecurityLevel

        FirstLabel.Text = curPartijkeuring.ID.ToString
        Label20.Text = curPartijkeuring.BatchName
        MaterialCombo.Text = curPartijkeuringPlan.Material
        LayingCombo.Text = curPartijkeuringPlan.VolumeSituation
        ProtocolCombo.Text = curPartijkeuringPlan.Protocol
        SelectionComboBox.Text = curPartijkeuringPlan.Method

        ' Each depth is split into the ExtractIdentifier part and segment 2, so top and bottom
        ' each fill two text boxes.
        SixthTextBox.Text = DrillingHelpers.ExtractIdentifier(curPartijkeuringPlan.DepthTop)
        SeventhTextBox.Text = DrillingHelpers.ExtractSegment(curPartijkeuringPlan.DepthTop, 2)
        EighthTextBox.Text = DrillingHelpers.ExtractIdentifier(curPartijkeuringPlan.DepthBottom)
        NinthTextBox.Text = DrillingHelpers.ExtractSegment(curPartijkeuringPlan.DepthBottom, 2)

        FirstTextBox.Text = curPartijkeuringPlan.Volume
        ThirdTextBox.Text = curPartijkeuringPlan.Density

        ' When volume and density both equal these resource values, the stored Mass is shown
        ' unchanged; otherwise mass is derived from volume and density. And evaluates both
        ' comparisons.
        If curPartijkeuringPlan.Volume = Global.Resources.CharTable.Decrypt(1261222980) And
            curPartijkeuringPlan.Density = Global.Resources.StringDecoder2.Decode(1261222983) Then

            RemarksText.Text = curPartijkeuringPlan.Mass

        Else

            Dim calculatedMass As String = DrillingHelpers.ConvertDeviationValue(curPartijkeuringPlan.Volume, curPartijkeuringPlan.Density)
            ' Computed values above 100 keep only their ExtractIdentifier part, while smaller ones
            ' go through NormalizeNumber with 1.
            If DrillingHelpers.ParseNumber(calculatedMass, -1) > 100 Then

                calculatedMass = DrillingHelpers.ExtractIdentifier(calculatedMass)

            Else

                calculatedMass = DrillingHelpers.NormalizeNumber(calculatedMass, 1)

            End If

            RemarksText.Text = calculatedMass

        End If

        GradeCombo.Text = curPartijkeuringPlan.ExpectedQuality
        ' With _savedText equal to "Schaakweiden", the D95 box is left as it was and
        ' UpdateControlVisibility is not called here.
        If _savedText <> "Schaakweiden" Then

            SecondTextBox.Text = curPartijkeuringPlan.ExpectedD95
            UpdateControlVisibility()

        End If

        If curPartijkeuringPlan.ExpectedLevelDryMaterial <> Global.Resources.StringDecoder.GetString(1261222976) Then

            ' Shows the complement of the dry-material level, so a stored 85 gives 15; the integer
            ' result is converted to text on assignment.
            FifthTextBox.Text = 100 - DrillingHelpers.ParseIntegerSafe(curPartijkeuringPlan.ExpectedLevelDryMaterial)

        End If

        TwentiethLabel.Text = curPartijkeuring.ID.ToString
        EighteenthLabel.Text = curPartijkeuring.BatchName
        PlanCombo.Text = curPartijkeuringPlan.ClientType

        BatchCombo.Text = curPartijkeuringPlan.MaxBatchSize

        ' Or evaluates both sides. A match on either value shows SaveButton and leaves
        ' InspectionDate untouched; any other value hides the button and is parsed into the
        ' picker.
        If curPartijkeuringPlan.ExecutionDate = Global.Resources.StringDecoder2.Decode(1261222983) Or curPartijkeuringPlan.ExecutionDate = StringDecoder3.DecodeString(490694783) Then

            SaveButton.Visible = True

        Else

            SaveButton.Visible = False
            InspectionDate.Value = DrillingHelpers.ParseDateSafe(curPartijkeuringPlan.ExecutionDate)

        End If

        NotesLabel.Text = curProject.ProjectLeader

        ' Any of these three values means the project leader has not signed, so CancelButton is
        ' shown and ApproveButton hidden.
        If curPartijkeuringPlan.SignDateProjectLeader = Global.Resources.StringDecoder.GetString(1261222976) Or
            curPartijkeuringPlan.SignDateProjectLeader = Global.Resources.CharTable.Decrypt(1261223343) Or
            curPartijkeuringPlan.SignDateProjectLeader = StringDecoder3.DecodeString(490694782) Then

            CancelButton.Visible = True
            ApproveButton.Visible = False

        Else

            CancelButton.Visible = False
            ' When the signature equals this value, ApproveButton is not set here and keeps
            ' whatever visibility it already had.
            If curPartijkeuringPlan.SignatureProjectLeader <> Global.Resources.CharTable.Decrypt(1261222980) Then

                ApproveButton.Visible = True

            End If

            SampleDate.Value = DrillingHelpers.ParseDateSafe(curPartijkeuringPlan.SignDateProjectLeader)

        End If

        SupplierText.Text = curPartijkeuringPlan.PlannedSampleTaker1

        ' Same signed/unsigned pattern for the first sample taker. RejectButton likewise keeps its
        ' previous visibility when the signature equals the checked value.
        If curPartijkeuringPlan.SignDateSampleTaker1 = StringDecoder3.DecodeString(490695052) Or
            curPartijkeuringPlan.SignDateSampleTaker1 = StringDecoder.Decode(490694772) Or
            curPartijkeuringPlan.SignDateSampleTaker1 = StringDecryptor.DecodeString(1261223312) Then

            NextButton.Visible = True
            RejectButton.Visible = False

        Else

            NextButton.Visible = False
            If curPartijkeuringPlan.SignatureSampleTaker1 <> StringDecoder.Decode(490695054) Then

                RejectButton.Visible = True

            End If

            DeliveryDate.Value = DrillingHelpers.ParseDateSafe(curPartijkeuringPlan.SignDateSampleTaker1)

        End If

        NotesText.Text = curPartijkeuringPlan.PlannedSampleTaker2

        HintLabel.Text = curPartijkeuring.ID.ToString
        EmailLabel.Text = curPartijkeuring.BatchName
        ' EstimateFee is called three times with the same arguments: its identifier part, then
        ' SharedState.Rds or the alternative value chosen by segment 1, then segment 2.
        DiscountLabel.Text = DrillingHelpers.ExtractIdentifier(
            DrillingHelpers.EstimateFee(
            curPartijkeuringPlan.Protocol,
            curPartijkeuringPlan.ExpectedD95,
            curPartijkeuringPlan.Density)) &
            If(DrillingHelpers.ExtractSegment(
            DrillingHelpers.EstimateFee(
            curPartijkeuringPlan.Protocol,
            curPartijkeuringPlan.ExpectedD95,
            curPartijkeuringPlan.Density), 1) <> StringDecryptor.DecodeString(1261222979), SharedState.Rds, StringDecoder.Decode(490695054)) &
            DrillingHelpers.ExtractSegment(DrillingHelpers.EstimateFee(
            curPartijkeuringPlan.Protocol,
            curPartijkeuringPlan.ExpectedD95,
            curPartijkeuringPlan.Density), 2)
        ' Second pass over the assembled text: when segment 2 equals this value, that value
        ' replaces Rds plus segment 2.
        DiscountLabel.Text = DrillingHelpers.ExtractIdentifier(DiscountLabel.Text) & If(DrillingHelpers.ExtractSegment(DiscountLabel.Text, 2) = StringDecryptor.DecodeString(1261223140), Global.Resources.CharTable.Decrypt(1261222980), SharedState.Rds & DrillingHelpers.ExtractSegment(DiscountLabel.Text, 2))
        ' A label left holding only the Rds separator is cleared, so an empty result shows
        ' nothing.
        DiscountLabel.Text = If(DiscountLabel.Text = SharedState.Rds, "", DiscountLabel.Text)
        ' ShippingLabel shows its text only when DiscountLabel differs from this value.
        ShippingLabel.Text = If(DiscountLabel.Text <> Global.Resources.CharTable.Decrypt(1261222980), StringDecryptor.DecodeString(1261223098), "")
        TimeLabel.Text = DrillingHelpers.ConvertValue(curPartijkeuringPlan.Protocol, curPartijkeuringPlan.ExpectedD95)
        TotalLabel.Text = If(TimeLabel.Text <> Global.Resources.CharTable.Decrypt(1261222980), StringDecryptor.DecodeString(1261223315), "")
        ' Built in the same three steps as DiscountLabel, from ComputeWeight.
        CountryLabel.Text = DrillingHelpers.ExtractIdentifier(
            DrillingHelpers.ComputeWeight(
            curPartijkeuringPlan.Protocol,
            curPartijkeuringPlan.ExpectedD95,
            curPartijkeuringPlan.Density)) &
            If(DrillingHelpers.ExtractSegment(
            DrillingHelpers.ComputeWeight(
            curPartijkeuringPlan.Protocol,
            curPartijkeuringPlan.ExpectedD95,
            curPartijkeuringPlan.Density), 1) <> StringDecryptor.DecodeString(1261222979), SharedState.Rds, StringDecoder.Decode(490695054)) &
            DrillingHelpers.ExtractSegment(
            DrillingHelpers.ComputeWeight(
            curPartijkeuringPlan.Protocol,
            curPartijkeuringPlan.ExpectedD95,
            curPartijkeuringPlan.Density), 2)

        CountryLabel.Text = DrillingHelpers.ExtractIdentifier(CountryLabel.Text) & If(DrillingHelpers.ExtractSegment(CountryLabel.Text, 2) = StringDecryptor.DecodeString(1261223140), Global.Resources.CharTable.Decrypt(1261222980), SharedState.Rds & DrillingHelpers.ExtractSegment(CountryLabel.Text, 2))
        CountryLabel.Text = If(CountryLabel.Text = SharedState.Rds, "", CountryLabel.Text)
        NoteLabel.Text = DrillingHelpers.GetLabel(curPartijkeuringPlan.Protocol)

        ' Same scheme with ComputeFactor, except that a non-matching segment 1 appends nothing,
        ' and a bare Rds result becomes a resource value rather than being cleared.
        ErrorLabel.Text = DrillingHelpers.ExtractIdentifier(
            DrillingHelpers.ComputeFactor(
            curPartijkeuringPlan.Protocol,
            curPartijkeuringPlan.ExpectedD95,
            curPartijkeuringPlan.Density)) &
            If(DrillingHelpers.ExtractSegment(
            DrillingHelpers.ComputeFactor(
            curPartijkeuringPlan.Protocol,
            curPartijkeuringPlan.ExpectedD95,
            curPartijkeuringPlan.Density), 1) <> Global.Resources.CharTable.Decrypt(1261222980), SharedState.Rds, "") &
            DrillingHelpers.ExtractSegment(
            DrillingHelpers.ComputeFactor(
            curPartijkeuringPlan.Protocol,
            curPartijkeuringPlan.ExpectedD95,
            curPartijkeuringPlan.Density), 2)

        ErrorLabel.Text = DrillingHelpers.ExtractIdentifier(ErrorLabel.Text) & If(DrillingHelpers.ExtractSegment(ErrorLabel.Text, 2) = Global.Resources.CharTable.Decrypt(1261223342), StringDecoder.Decode(490695054), SharedState.Rds & DrillingHelpers.ExtractSegment(ErrorLabel.Text, 2))
        ErrorLabel.Text = If(ErrorLabel.Text = SharedState.Rds, Global.Resources.StringDecoder.GetString(1261222976), ErrorLabel.Text)
        NameLabel.Text = DrillingHelpers.GetLabel(curPartijkeuringPlan.Protocol)

        ' Takes the protocol from ProtocolCombo, which was filled above, so this call must stay
        ' after that assignment.
        ShowStatusMessage(ProtocolCombo.Text)

        ' When the stored count equals this value, the protocol's default from GetDescription is
        ' shown instead.
        If curPartijkeuringPlan.NumberOfGrabbings = StringDecoder.Decode(490695054) Then

            GrabCountText.Text = DrillingHelpers.GetDescription(curPartijkeuringPlan.Protocol)

        Else

            GrabCountText.Text = curPartijkeuringPlan.NumberOfGrabbings

        End If

        MachineCombo.Text = curPartijkeuringPlan.MechanicalTool
        ' Debiet is loaded only for methods IsSupportedUnit accepts; this depends on
        ' SelectionComboBox being set earlier in the load.
        If DrillingHelpers.IsSupportedUnit(SelectionComboBox.Text) Then

            FlowText.Text = curPartijkeuringPlan.Debiet
            UpdateGrabInterval()

        End If

        ' Runs after the tool and Debiet fields are filled, so the button state reflects the
        ' loaded values.
        UpdateButtonVisibility()
        LabCombo.Text = curPartijkeuringPlan.Lab

        PlanLabel.Text = curPartijkeuring.ID.ToString
        ReferenceLabel.Text = curPartijkeuring.BatchName
        ' Only lists activities. A plan whose Activities is Nothing shows an empty list here,
        ' because defaults come only from EnsureDefaultActivities.
        RefreshActivityList()

        FifteenthLabel.Text = curPartijkeuring.ID.ToString
        TwelfthLabel.Text = curPartijkeuring.BatchName
        TenthTextBox.Text = DrillingHelpers.RemoveLineBreaks(curPartijkeuringPlan.ProjectLeaderRemarks)

        'Remember the current state of the boolean
        Dim blnTemp As Boolean = SharedState.blnTextBoxChanged
        ' Validation and colouring run as if the text had changed; the flag is then restored, so
        ' loading does not leave it altered. If either call throws, the restore line is not
        ' reached.
        SharedState.blnTextBoxChanged = True
        UpdateMatchColor()
        ValidateEntry()
        SharedState.blnTextBoxChanged = blnTemp

    End Sub

    ''' <summary>
    ''' Acts only when Activities is Nothing. An existing empty collection receives no defaults, and
    ''' a second call adds nothing because the collection then exists.
    ''' </summary>
    Private Sub EnsureDefaultActivities()

        If curPartijkeuringPlan.Activities Is Nothing Then

            Dim actie As B2B6DataProjectSIKB1000BatchPlanActivity

            actie = New B2B6DataProjectSIKB1000BatchPlanActivity
            actie.ID = 1
            actie.Description = FirstActivityDescription
            curPartijkeuringPlan.AddActivity(actie, True)

            actie = New B2B6DataProjectSIKB1000BatchPlanActivity
            actie.ID = 2
            actie.Description = SecondActivityDescription
            curPartijkeuringPlan.AddActivity(actie, True)

        End If

    End Sub

    ''' <summary>
    ''' Clearing first keeps repeated calls from duplicating entries. Each entry reads "ID:
    ''' Description", so the first default appears as "1: " followed by its description.
    ''' </summary>
    Private Sub RefreshActivityList()

        ActivityListBox.Items.Clear()

        If curPartijkeuringPlan.Activities Is Nothing Then Exit Sub

        For Each a As B2B6DataProjectSIKB1000BatchPlanActivity In curPartijkeuringPlan.Activities

            ActivityListBox.Items.Add(a.ID & ": " & a.Description)

        Next

    End Sub

#End Region

End Class
End Namespace

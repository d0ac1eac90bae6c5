Imports [Shared]

Namespace EvraNo
Partial Public Class SieveTestForm
    Inherits Form

#Region "Designer"

#End Region

#Region "Functions"

    ''' <summary>
    ''' Loads the sieve test into the controls and picks the layout. Grappings and drill grab fall
    ''' back to defaults when their stored value matches a decoded value. For the matching batch
    ''' name, most fields are hidden and the method returns before the mass, diameter and D95
    ''' controls are loaded. In that case _d95Status is not set from D95Status.
    ''' </summary>
    Private Sub UpdateD95Display()
        If _sieveTest.GrappingsForSieveTest = Global.Resources.CharTable.Decrypt(1261222980) Then
            ResetGrappings()
        Else
            GrabCountTextBox.Text = _sieveTest.GrappingsForSieveTest
        End If
        If _sieveTest.DiameterDrillGrab = StringDecoder3.DecodeString(490695052) Then
            UpdateDrillGrab()
        Else
            DrillGrabDiameterTextBox.Text = _sieveTest.DiameterDrillGrab
        End If
        If _batchProtocol = Global.Resources.StringDecoder.GetString(1261223332) Then
            DefaultGrabCountButton.Visible = False
            GrabCountTextBox.Visible = False
            DefaultDrillGrabDiameterButton.Visible = False
            DrillGrabDiameterTextBox.Visible = False
            HeadingLabel.Visible = False
            CountryLabel.Visible = False
            SieveSampleMassTextBox.Visible = False
            FaxLabel.Visible = False
            SieveSampleMassDecimalTextBox.Visible = False
            RegionLabel.Visible = False
            OwnerLabel.Visible = False
            SieveSampleVolumeTextBox.Visible = False
            ZoneLabel.Visible = False
            SieveSampleVolumeDecimalTextBox.Visible = False
            ReferenceLabel.Visible = False
            PriceLabel.Visible = False
            MassFractionGt8mmTextBox.Visible = False
            RemarksLabel.Visible = False
            MassFractionGt8mmDecimalTextBox.Visible = False
            QuantityLabel.Visible = False
            TotalLabel.Visible = False
            MassFractionGt16mmTextBox.Visible = False
            StockLabel.Visible = False
            MassFractionGt16mmDecimalTextBox.Visible = False
            TimeLabel.Visible = False
            NoteLabel.Visible = False
            MassFractionGt40mmTextBox.Visible = False
            DateLabel.Visible = False
            MassFractionGt40mmDecimalTextBox.Visible = False
            InfoLabel.Visible = False
            lblD95Text.Visible = False
            cmdD95UitPlan.Visible = False
            CalculateD95Button.Visible = False
            D95TextBox.Visible = False
            DescriptionLabel.Visible = False
            lblZeefproefTitel.Text = Global.Resources.StringDecoder.GetString(1261223502)
            ' Moves the three remaining controls into the positions of hidden ones, so the reduced
            ' layout starts at the top of the form.
            ErrorLabel.Location = DefaultGrabCountButton.Location
            LargestParticleTextBox.Location = GrabCountTextBox.Location
            WarningLabel.Location = lblAantalGrepenZeefproefEenheid.Location
            Exit Sub
        End If
        ' Each compound value is split into two textboxes: ExtractIdentifier gives the first part
        ' and ExtractSegment gives the second. The sample mass and volume use segment 1, while the
        ' mass fractions below use segment 2. PushControlValues joins the parts back together.
        SieveSampleMassTextBox.Text = DrillingHelpers.ExtractIdentifier(_sieveTest.MassSieveSample)
        SieveSampleMassDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_sieveTest.MassSieveSample, 1)
        SieveSampleVolumeTextBox.Text = DrillingHelpers.ExtractIdentifier(_sieveTest.FictitiousVolumeSieveSample)
        SieveSampleVolumeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_sieveTest.FictitiousVolumeSieveSample, 1)
        txtZeef1Diameter.Text = _sieveTest.Sieve1Diameter
        ' When the stored diameter matches a decoded value, it is read from the registry instead.
        ' PushControlValues writes it back, so the last diameter entered carries over to the next
        ' test.
        If txtZeef1Diameter.Text = StringDecoder2.DecodeString(490695055) Then txtZeef1Diameter.Text = DrillingHelpers.ReadRegistryValue(Global.Resources.CharTable.Decrypt(1261223514))
        MassFractionGt8mmTextBox.Text = DrillingHelpers.ExtractIdentifier(_sieveTest.MassFractionGT8mm)
        MassFractionGt8mmDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_sieveTest.MassFractionGT8mm, 2)
        MassFractionGt16mmTextBox.Text = DrillingHelpers.ExtractIdentifier(_sieveTest.MassFractionGT16mm)
        MassFractionGt16mmDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_sieveTest.MassFractionGT16mm, 2)
        MassFractionGt40mmTextBox.Text = DrillingHelpers.ExtractIdentifier(_sieveTest.MassFractionGT40mm)
        MassFractionGt40mmDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_sieveTest.MassFractionGT40mm, 2)
        LargestParticleTextBox.Text = _sieveTest.DiameterBiggestParticle
        ' When all nine loaded values match their decoded comparison values and the cached status
        ' matches a given value, the status is switched and the D95 textbox is prefilled from the
        ' plan's ExpectedD95.
        If SieveSampleMassTextBox.Text = StringDecryptor.DecodeString(1261222979) And SieveSampleMassDecimalTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) And MassFractionGt8mmTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980) And MassFractionGt8mmDecimalTextBox.Text = StringDecoder3.DecodeString(490695052) And MassFractionGt16mmTextBox.Text = StringDecoder2.DecodeString(490695055) And MassFractionGt16mmDecimalTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) And MassFractionGt40mmTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980) And MassFractionGt40mmDecimalTextBox.Text = StringDecoder3.DecodeString(490695052) And LargestParticleTextBox.Text = StringDecoder2.DecodeString(490695055) Then
            If _d95Status = StringDecoder.Decode(490695054) Then
                _d95Status = StringDecoder3.DecodeString(490695069)
                D95TextBox.Text = _batchPlan.ExpectedD95
            End If
        End If
        ' A different cached status value also prefills D95 from the plan.
        If _d95Status = StringDecoder.Decode(490695066) Then D95TextBox.Text = _batchPlan.ExpectedD95
        ' Runs after the plan prefills, so a stored D95 that differs from the decoded value always
        ' overrides ExpectedD95.
        If _sieveTest.D95 <> StringDecoder.Decode(490695054) Then D95TextBox.Text = _sieveTest.D95
        ' Each status branch sets the cached status and the button fonts. The first branch makes
        ' cmdD95UitPlan bold, the second makes CalculateD95Button bold, and the last two leave both
        ' buttons regular. The branches are separate Ifs, so the last one that matches decides the
        ' result.
        If _sieveTest.D95Status = StringDecoder2.DecodeString(490695067) Or _d95Status = Global.Resources.CharTable.Decrypt(1261222997) Then
            _d95Status = StringDecoder3.DecodeString(490695069)
            cmdD95UitPlan.Font = New Drawing.Font(StringDecoder3.DecodeString(490695080), 9, FontStyle.Bold)
            CalculateD95Button.Font = New Drawing.Font(Global.Resources.StringDecoder3.GetString(1261223018), 9, FontStyle.Regular)
        End If
        If _sieveTest.D95Status = Global.Resources.CharTable.Decrypt(1261223509) Then
            _d95Status = Global.Resources.StringDecoder.GetString(1261223026)
            cmdD95UitPlan.Font = New Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 9, FontStyle.Regular)
            CalculateD95Button.Font = New Drawing.Font(StringDecoder.Decode(490694962), 9, FontStyle.Bold)
        End If
        If _sieveTest.D95Status = StringDecryptor.DecodeString(1261223022) Then
            _d95Status = StringDecoder2.DecodeString(490694971)
            cmdD95UitPlan.Font = New Drawing.Font(StringDecoder2.DecodeString(490695076), 9, FontStyle.Regular)
            CalculateD95Button.Font = New Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 9, FontStyle.Regular)
        End If
        If _sieveTest.D95Status = StringDecoder3.DecodeString(490695576) Then
            _d95Status = Global.Resources.StringDecoder2.Decode(1261222914)
            cmdD95UitPlan.Font = New Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 9, FontStyle.Regular)
            CalculateD95Button.Font = New Drawing.Font(StringDecryptor.DecodeString(1261223138), 9, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Writes each control back to the sieve test only when its value differs. MarkDataChanged is
    ''' called once per changed field, so an untouched form never flags a change. Each check
    ''' compares against the same joined string that it would assign.
    ''' </summary>
    Private Sub PushControlValues()
        If _sieveTest.GrappingsForSieveTest <> GrabCountTextBox.Text Then
            _sieveTest.GrappingsForSieveTest = GrabCountTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        If _sieveTest.DiameterDrillGrab <> DrillGrabDiameterTextBox.Text Then
            _sieveTest.DiameterDrillGrab = DrillGrabDiameterTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        ' The separator is inserted only when the second textbox differs from a decoded value. For
        ' example, parts 12 and 3 are stored as 12, the separator, then 3. When the second part
        ' matches the decoded value, the two texts are concatenated without a separator.
        If _sieveTest.MassSieveSample <> SieveSampleMassTextBox.Text + IIf(SieveSampleMassDecimalTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976), Global.Resources.CharTable.Decrypt(1261223140), StringDecryptor.DecodeString(1261222979)).ToString() + SieveSampleMassDecimalTextBox.Text Then
            _sieveTest.MassSieveSample = SieveSampleMassTextBox.Text + IIf(SieveSampleMassDecimalTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983), StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976)).ToString() + SieveSampleMassDecimalTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        If _sieveTest.FictitiousVolumeSieveSample <> SieveSampleVolumeTextBox.Text + IIf(SieveSampleVolumeDecimalTextBox.Text <> StringDecoder.Decode(490695054), StringDecoder2.DecodeString(490695034), Global.Resources.StringDecoder2.Decode(1261222983)).ToString() + SieveSampleVolumeDecimalTextBox.Text Then
            _sieveTest.FictitiousVolumeSieveSample = SieveSampleVolumeTextBox.Text + IIf(SieveSampleVolumeDecimalTextBox.Text <> StringDecryptor.DecodeString(1261222979), Global.Resources.StringDecoder3.GetString(1261223240), StringDecoder.Decode(490695054)).ToString() + SieveSampleVolumeDecimalTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        ' Sieve 1 diameter is stored as typed, with no splitting.
        If _sieveTest.Sieve1Diameter <> txtZeef1Diameter.Text Then
            _sieveTest.Sieve1Diameter = txtZeef1Diameter.Text
            DrillingHelpers.MarkDataChanged()
        End If
        ' Saves the diameter to the registry on every call whenever it differs from the decoded
        ' value, even if it did not change. UpdateD95Display reads it back as the default.
        If _sieveTest.Sieve1Diameter <> StringDecryptor.DecodeString(1261222979) Then DrillingHelpers.WriteRegistryValue(StringDecoder.Decode(490695588), txtZeef1Diameter.Text)
        If _sieveTest.MassFractionGT8mm <> MassFractionGt8mmTextBox.Text + IIf(MassFractionGt8mmDecimalTextBox.Text <> StringDecoder.Decode(490695054), StringDecoder2.DecodeString(490695034), Global.Resources.StringDecoder2.Decode(1261222983)).ToString() + MassFractionGt8mmDecimalTextBox.Text Then
            _sieveTest.MassFractionGT8mm = MassFractionGt8mmTextBox.Text + IIf(MassFractionGt8mmDecimalTextBox.Text <> StringDecryptor.DecodeString(1261222979), Global.Resources.StringDecoder3.GetString(1261223240), StringDecoder.Decode(490695054)).ToString() + MassFractionGt8mmDecimalTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        If _sieveTest.MassFractionGT16mm <> MassFractionGt16mmTextBox.Text + IIf(MassFractionGt16mmDecimalTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976), Global.Resources.CharTable.Decrypt(1261223140), StringDecryptor.DecodeString(1261222979)).ToString() + MassFractionGt16mmDecimalTextBox.Text Then
            _sieveTest.MassFractionGT16mm = MassFractionGt16mmTextBox.Text + IIf(MassFractionGt16mmDecimalTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983), StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976)).ToString() + MassFractionGt16mmDecimalTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        If _sieveTest.MassFractionGT40mm <> MassFractionGt40mmTextBox.Text + IIf(MassFractionGt40mmDecimalTextBox.Text <> StringDecoder.Decode(490695054), StringDecoder2.DecodeString(490695034), Global.Resources.StringDecoder2.Decode(1261222983)).ToString() + MassFractionGt40mmDecimalTextBox.Text Then
            _sieveTest.MassFractionGT40mm = MassFractionGt40mmTextBox.Text + IIf(MassFractionGt40mmDecimalTextBox.Text <> StringDecryptor.DecodeString(1261222979), Global.Resources.StringDecoder3.GetString(1261223240), StringDecoder.Decode(490695054)).ToString() + MassFractionGt40mmDecimalTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        ' Largest particle diameter is a single value, copied directly.
        If _sieveTest.DiameterBiggestParticle <> LargestParticleTextBox.Text Then
            _sieveTest.DiameterBiggestParticle = LargestParticleTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        ' The status is persisted before D95 because the D95 rule below reads the new D95Status.
        If _sieveTest.D95Status <> _d95Status Then
            _sieveTest.D95Status = _d95Status
            DrillingHelpers.MarkDataChanged()
        End If
        ' For a given status, D95 is forced to a decoded value instead of the textbox text.
        ' Otherwise it comes from D95TextBox, which may hold the plan's ExpectedD95 prefilled in
        ' UpdateD95Display.
        If _sieveTest.D95 <> If(_sieveTest.D95Status = StringDecoder3.DecodeString(490695069), StringDecryptor.DecodeString(1261222979), D95TextBox.Text) Then
            _sieveTest.D95 = If(_sieveTest.D95Status = StringDecoder2.DecodeString(490695067), Global.Resources.StringDecoder.GetString(1261222976), D95TextBox.Text)
            DrillingHelpers.MarkDataChanged()
        End If

        ' Reattaches the edited test to the batch form and the form to the batch, so the objects
        ' the batch holds carry the new values.
        _batchForm.SieveTest = _sieveTest
        curPartijkeuring.Form = _batchForm

    End Sub

    ''' <summary>
    ''' Detaches the sieve test from the batch form when nine of its stored fields match their
    ''' decoded comparison values. Sieve1Diameter and D95Status are not checked. It reads
    ''' _sieveTest, so it reflects the edits in the controls only after PushControlValues has run.
    ''' _sieveTest itself still refers to the object.
    ''' </summary>
    Private Sub ClearEmptySieveTest()

        ' Every condition must hold; And evaluates all nine comparisons without short-circuiting.
        If _sieveTest.GrappingsForSieveTest = StringDecoder3.DecodeString(490695595) And _sieveTest.DiameterDrillGrab = StringDecoder.Decode(490695054) And _sieveTest.MassSieveSample = StringDecryptor.DecodeString(1261222979) And _sieveTest.FictitiousVolumeSieveSample = Global.Resources.StringDecoder.GetString(1261222976) And _sieveTest.MassFractionGT8mm = Global.Resources.StringDecoder2.Decode(1261222983) And _sieveTest.MassFractionGT16mm = StringDecoder.Decode(490695054) And _sieveTest.MassFractionGT40mm = StringDecryptor.DecodeString(1261222979) And _sieveTest.DiameterBiggestParticle = Global.Resources.StringDecoder.GetString(1261222976) And _sieveTest.D95 = Global.Resources.StringDecoder2.Decode(1261222983) Then
            _batchForm.SieveTest = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Default grappings text, used when the stored value matches the decoded value.
    ''' </summary>
    Private Sub ResetGrappings()
        GrabCountTextBox.Text = DrillingHelpers.GetHeaderText()
    End Sub

    ''' <summary>
    ''' Default drill grab diameter, derived from the batch name and the plan's ExpectedD95 through
    ''' ConvertValue.
    ''' </summary>
    Private Sub UpdateDrillGrab()
        DrillGrabDiameterTextBox.Text = DrillingHelpers.ConvertValue(_batchProtocol, _batchPlan.ExpectedD95)
    End Sub

#End Region

End Class
End Namespace

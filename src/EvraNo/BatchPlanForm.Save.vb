Imports [Shared]

Namespace EvraNo
    Partial Public Class BatchPlanForm
        Inherits Form

        ''' <summary>
        ''' Copies the form's inputs into curPartijkeuringPlan one field at a time. Every field
        ''' follows the same steps: compare, keep the old value, assign, call MarkDataChanged, and
        ''' write the plan back to curPartijkeuring. Then IsBatchEditable picks a branch. An
        ''' editable batch gets a LogPlanChange entry and _isCompleted is set. Otherwise
        ''' LastSaveDateTime is stamped with the current time. Fields that already match the form
        ''' are skipped, so they are neither logged nor stamped. MarkDataChanged can run once per
        ''' changed field in a single call.
        ''' </summary>
        Private Sub SaveExaminationPlan()
            ' Despite its name, this holds the field's previous value. It is captured before the
            ' overwrite so LogPlanChange can receive old and new side by side. Every field block
            ' reuses it, so it only means something inside the block that just set it.
            Dim id As String

            ' The whole comparison runs only when HandheldEditLock differs from this decoded
            ' value. When they are equal, nothing is compared, logged or stamped, and only the
            ' final write-back at the end of the method executes.
            If curPartijkeuring.HandheldEditLock <> StringDecoder3.DecodeString(490695055) Then

                ' A LastSaveDateTime for which ParseDateSafe yields Date.MinValue gets the current
                ' time, formatted with seconds. This happens before any field is compared, so the
                ' plan carries a save time even if no field changes.
                If DrillingHelpers.ParseDateSafe(curPartijkeuringPlan.LastSaveDateTime) = Date.MinValue Then
                    curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                End If

                ' These three defaults fill the first sample taker's name, company and
                ' certificates from row 1, columns 1 to 3, of SharedState.strMonsternemersArray,
                ' but only where the stored value equals a decoded value. They run before any
                ' field block because every LogPlanChange call below passes
                ' curPartijkeuringPlan.Sampletaker1, so the log sees the defaulted name.
                If curPartijkeuringPlan.Sampletaker1 = Global.Resources.StringDecoder2.Decode(1261222983) Then
                    curPartijkeuringPlan.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                End If
                If curPartijkeuringPlan.CompanySampletaker1 = StringDecoder3.DecodeString(490695052) Then
                    curPartijkeuringPlan.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                End If
                If curPartijkeuringPlan.CertificatesSampletaker1 = StringDecoder.Decode(490695054) Then
                    curPartijkeuringPlan.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
                End If

                ' MaterialCombo feeds Material. The comparison is a plain string inequality, so any
                ' textual difference, including case or spacing, counts as a change.
                If curPartijkeuringPlan.Material <> MaterialCombo.Text Then
                    ' The old value is saved before the assignment on the next line; after that,
                    ' the previous Material is no longer available to pass to LogPlanChange.
                    id = curPartijkeuringPlan.Material
                    curPartijkeuringPlan.Material = MaterialCombo.Text
                    DrillingHelpers.MarkDataChanged()
                    ' The plan is assigned to the batch before IsBatchEditable is called, so that
                    ' call receives the batch already carrying the updated plan.
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        ' LogPlanChange gets the current Sampletaker1, the name from row 1, column
                        ' 1 of strMonsternemersArray, a decoded string that differs per field, the
                        ' old value and the new form text, in that order.
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecryptor.DecodeString(1261223314), id, MaterialCombo.Text)
                        ' _isCompleted is set only in the editable branch, so a non-editable batch
                        ' leaves it unchanged for this field.
                        _isCompleted = True
                    Else
                        ' Non-editable batches are not logged; instead the save time is refreshed.
                        ' The stamp lands on curPartijkeuringPlan after the plan was assigned to
                        ' the batch, and the final assignment at the end of the method writes the
                        ' plan back again.
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' LayingCombo feeds VolumeSituation, with the same compare, assign, log-or-stamp
                ' steps as Material.
                If curPartijkeuringPlan.VolumeSituation <> LayingCombo.Text Then
                    id = curPartijkeuringPlan.VolumeSituation
                    curPartijkeuringPlan.VolumeSituation = LayingCombo.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecoder.Decode(490694775), id, LayingCombo.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' ProtocolCombo feeds Protocol.
                If curPartijkeuringPlan.Protocol <> ProtocolCombo.Text Then
                    id = curPartijkeuringPlan.Protocol
                    curPartijkeuringPlan.Protocol = ProtocolCombo.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.StringDecoder2.Decode(1261223336), id, ProtocolCombo.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' SelectionComboBox feeds Method. The same control's text later decides, through
                ' IsSupportedUnit, how Debiet is handled.
                If curPartijkeuringPlan.Method <> SelectionComboBox.Text Then
                    id = curPartijkeuringPlan.Method
                    curPartijkeuringPlan.Method = SelectionComboBox.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.StringDecoder.GetString(1261223335), id, SelectionComboBox.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' The stored top depth becomes a number for comparison. A stored value equal to
                ' the decoded value counts as 0; anything else goes through ParseNumber with -1 as
                ' its second argument.
                Dim oldTop As Double = If(curPartijkeuringPlan.DepthTop = StringDecoder2.DecodeString(490695055), 0, DrillingHelpers.ParseNumber(curPartijkeuringPlan.DepthTop, -1))
                ' The new top depth is not read from one control. SixthTextBox and SeventhTextBox
                ' are combined by JoinParts between two decoded parts, and the result goes through
                ' ParseNumber with the same -1 argument.
                Dim newTop As Double = DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(Global.Resources.StringDecoder.GetString(1261222976), SixthTextBox.Text, SeventhTextBox.Text, StringDecoder3.DecodeString(490695052)), -1)
                ' Besides the numeric test, two text tests are ORed in, because two different
                ' texts can compare equal as numbers. One fires when the stored text equals a
                ' decoded value and the joined boxes do not equal another; the other fires when
                ' the stored text differs from a decoded value and the joined boxes equal one.
                ' VB's Or is not short-circuiting, so all operands are evaluated every time.
                If oldTop <> newTop Or (curPartijkeuringPlan.DepthTop = StringDecryptor.DecodeString(1261222979) And SixthTextBox.Text & SeventhTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982)) Or (curPartijkeuringPlan.DepthTop <> StringDecoder2.DecodeString(490695055) And SixthTextBox.Text & SeventhTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)) Then
                    id = curPartijkeuringPlan.DepthTop
                    ' The stored depth is the joined text, not the parsed number, so the plan
                    ' keeps the user's formatting. The log call repeats the same JoinParts
                    ' expression for its new value.
                    curPartijkeuringPlan.DepthTop = DrillingHelpers.JoinParts(Global.Resources.CharTable.Decrypt(1261222980), SixthTextBox.Text, SeventhTextBox.Text, StringDecoder.Decode(490695054))
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.StringDecoder2.Decode(1261223339), id, DrillingHelpers.JoinParts(Global.Resources.CharTable.Decrypt(1261222980), SixthTextBox.Text, SeventhTextBox.Text, StringDecoder.Decode(490695054)))
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' The bottom depth follows the same pattern as the top, using EighthTextBox and
                ' NinthTextBox. A stored value equal to the decoded value counts as 0, and
                ' anything else is parsed with -1 as the second argument.
                Dim oldBottom As Double = If(curPartijkeuringPlan.DepthBottom = Global.Resources.CharTable.Decrypt(1261222980), 0, DrillingHelpers.ParseNumber(curPartijkeuringPlan.DepthBottom, -1))
                Dim newBottom As Double = DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(StringDecoder.Decode(490695054), EighthTextBox.Text, NinthTextBox.Text, Global.Resources.StringDecoder3.GetString(1261222982)), -1)
                ' The same three-way test as for the top depth: a numeric difference, or one of
                ' two text conditions on the stored value and the concatenated Eighth/Ninth boxes.
                If oldBottom <> newBottom Or (curPartijkeuringPlan.DepthBottom = Global.Resources.StringDecoder2.Decode(1261222983) And EighthTextBox.Text & NinthTextBox.Text <> StringDecoder3.DecodeString(490695052)) Or (curPartijkeuringPlan.DepthBottom <> Global.Resources.CharTable.Decrypt(1261222980) And EighthTextBox.Text & NinthTextBox.Text = StringDecoder2.DecodeString(490695055)) Then
                    id = curPartijkeuringPlan.DepthBottom
                    curPartijkeuringPlan.DepthBottom = DrillingHelpers.JoinParts(StringDecoder2.DecodeString(490695055), EighthTextBox.Text, NinthTextBox.Text, Global.Resources.StringDecoder.GetString(1261222976))
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecryptor.DecodeString(1261223325), id, DrillingHelpers.JoinParts(StringDecoder2.DecodeString(490695055), EighthTextBox.Text, NinthTextBox.Text, Global.Resources.StringDecoder.GetString(1261222976)))
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' FirstTextBox feeds Volume. It is compared as raw text, so "5" and "5.0" count as
                ' different.
                If curPartijkeuringPlan.Volume <> FirstTextBox.Text Then
                    id = curPartijkeuringPlan.Volume
                    curPartijkeuringPlan.Volume = FirstTextBox.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecryptor.DecodeString(1261223324), id, FirstTextBox.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' ThirdTextBox feeds Density, also compared as raw text.
                If curPartijkeuringPlan.Density <> ThirdTextBox.Text Then
                    id = curPartijkeuringPlan.Density
                    curPartijkeuringPlan.Density = ThirdTextBox.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecoder.Decode(490694774), id, ThirdTextBox.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' Mass is taken from RemarksText only when Volume and Density both equal decoded
                ' values. This block must stay after the Volume and Density blocks, because it
                ' tests the values those blocks just wrote; moved earlier, it would test the
                ' previous values.
                If curPartijkeuringPlan.Volume = Global.Resources.CharTable.Decrypt(1261222980) And curPartijkeuringPlan.Density = Global.Resources.StringDecoder2.Decode(1261222983) Then
                    ' Inside the allowed case, RemarksText feeds Mass with the usual compare,
                    ' log-or-stamp steps.
                    If curPartijkeuringPlan.Mass <> RemarksText.Text Then
                        id = curPartijkeuringPlan.Mass
                        curPartijkeuringPlan.Mass = RemarksText.Text
                        DrillingHelpers.MarkDataChanged()
                        curPartijkeuring.Plan = curPartijkeuringPlan
                        If IsBatchEditable(curPartijkeuring) Then
                            LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.StringDecoder2.Decode(1261223338), id, RemarksText.Text)
                            _isCompleted = True
                        Else
                            curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                        End If
                    End If
                Else
                    ' In every other case Mass is forced to a decoded value whenever it differs
                    ' from one. The log call receives a decoded new value passed separately from
                    ' the one stored on the next lines.
                    If curPartijkeuringPlan.Mass <> StringDecoder2.DecodeString(490695055) Then
                        id = curPartijkeuringPlan.Mass
                        curPartijkeuringPlan.Mass = Global.Resources.CharTable.Decrypt(1261222980)
                        DrillingHelpers.MarkDataChanged()
                        curPartijkeuring.Plan = curPartijkeuringPlan
                        If IsBatchEditable(curPartijkeuring) Then
                            LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.StringDecoder2.Decode(1261223338), id, Global.Resources.CharTable.Decrypt(1261223337))
                            _isCompleted = True
                        Else
                            curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                        End If
                    End If
                End If

                ' GradeCombo feeds ExpectedQuality.
                If curPartijkeuringPlan.ExpectedQuality <> GradeCombo.Text Then
                    id = curPartijkeuringPlan.ExpectedQuality
                    curPartijkeuringPlan.ExpectedQuality = GradeCombo.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecoder3.DecodeString(490694777), id, GradeCombo.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' SecondTextBox feeds ExpectedD95.
                If curPartijkeuringPlan.ExpectedD95 <> SecondTextBox.Text Then
                    id = curPartijkeuringPlan.ExpectedD95
                    curPartijkeuringPlan.ExpectedD95 = SecondTextBox.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.CharTable.Decrypt(1261223336), id, SecondTextBox.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' This field is skipped only when both the stored value and FifthTextBox equal
                ' their respective decoded values; any other combination goes on to the complement
                ' comparison below.
                If curPartijkeuringPlan.ExpectedLevelDryMaterial <> StringDecryptor.DecodeString(1261222979) Or FifthTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                    ' The plan stores 100 minus the whole number parsed from FifthTextBox. For
                    ' example, a stored "65" with the box showing "35" gives 100 - 35 = 65, which
                    ' matches, so nothing changes. With the box showing "40", 100 - 40 = 60
                    ' differs, so "60" is stored while the log receives the box text "40".
                    If curPartijkeuringPlan.ExpectedLevelDryMaterial <> CStr(100 - DrillingHelpers.ParseIntegerSafe(FifthTextBox.Text)) Then
                        id = curPartijkeuringPlan.ExpectedLevelDryMaterial
                        ' When the box equals this decoded value, that same value is stored
                        ' unchanged instead of a complement, and _isCompleted is not touched in
                        ' this branch.
                        If FifthTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976) Then
                            curPartijkeuringPlan.ExpectedLevelDryMaterial = Global.Resources.StringDecoder.GetString(1261222976)
                            DrillingHelpers.MarkDataChanged()
                        Else
                            ' This branch stores the complement; _isCompleted is left to the
                            ' editability check below.
                            curPartijkeuringPlan.ExpectedLevelDryMaterial = CStr(100 - DrillingHelpers.ParseIntegerSafe(FifthTextBox.Text))
                            DrillingHelpers.MarkDataChanged()
                        End If
                        curPartijkeuring.Plan = curPartijkeuringPlan
                        If IsBatchEditable(curPartijkeuring) Then
                            LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.StringDecoder2.Decode(1261223349), id, FifthTextBox.Text)
                            _isCompleted = True
                        Else
                            curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                        End If
                    End If
                End If

                ' PlanCombo feeds ClientType.
                If curPartijkeuringPlan.ClientType <> PlanCombo.Text Then
                    id = curPartijkeuringPlan.ClientType
                    curPartijkeuringPlan.ClientType = PlanCombo.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.CharTable.Decrypt(1261223339), id, PlanCombo.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' BatchCombo feeds MaxBatchSize, compared and stored as text.
                If curPartijkeuringPlan.MaxBatchSize <> BatchCombo.Text Then
                    id = curPartijkeuringPlan.MaxBatchSize
                    curPartijkeuringPlan.MaxBatchSize = BatchCombo.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.StringDecoder3.GetString(1261223338), id, BatchCombo.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' SaveButton.Visible chooses how ExecutionDate is handled. When it is visible, the
                ' stored date is cleared to a decoded value. Otherwise the date is taken from the
                ' InspectionDate picker.
                If SaveButton.Visible Then
                    If curPartijkeuringPlan.ExecutionDate <> StringDecoder.Decode(490694769) And curPartijkeuringPlan.ExecutionDate <> Global.Resources.StringDecoder.GetString(1261222976) Then
                        ' The old date passes through ReorderDateParts with a decoded argument
                        ' before logging. The clear happens only when the stored value differs
                        ' from both decoded values, so an already-cleared date is not logged
                        ' again.
                        id = DrillingHelpers.ReorderDateParts(curPartijkeuringPlan.ExecutionDate, Global.Resources.StringDecoder2.Decode(1261223419))
                        curPartijkeuringPlan.ExecutionDate = StringDecoder.Decode(490694769)
                        DrillingHelpers.MarkDataChanged()
                        curPartijkeuring.Plan = curPartijkeuringPlan
                        If IsBatchEditable(curPartijkeuring) Then
                            LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecoder2.DecodeString(490694746), id, StringDecoder.Decode(490695054))
                            _isCompleted = True
                        Else
                            curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                        End If
                    End If
                Else
                    ' The picker value goes through FormatDateOnly both for the comparison and for
                    ' storage, so a picker showing the stored day compares equal and nothing is
                    ' logged.
                    If curPartijkeuringPlan.ExecutionDate <> DrillingHelpers.FormatDateOnly(InspectionDate.Value) Then
                        ' The log receives InspectionDate.Text, the picker's displayed text,
                        ' rather than the FormatDateOnly string that is stored.
                        id = DrillingHelpers.ReorderDateParts(curPartijkeuringPlan.ExecutionDate, StringDecoder3.DecodeString(490695156))
                        curPartijkeuringPlan.ExecutionDate = DrillingHelpers.FormatDateOnly(InspectionDate.Value)
                        DrillingHelpers.MarkDataChanged()
                        curPartijkeuring.Plan = curPartijkeuringPlan
                        If IsBatchEditable(curPartijkeuring) Then
                            LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.CharTable.Decrypt(1261223338), id, InspectionDate.Text)
                            _isCompleted = True
                        Else
                            curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                        End If
                    End If
                End If

                ' CancelButton.Visible plays the same role for SignDateProjectLeader: it is
                ' cleared to a decoded value when visible and otherwise taken from the SampleDate
                ' picker.
                If CancelButton.Visible Then
                    If curPartijkeuringPlan.SignDateProjectLeader <> StringDecoder2.DecodeString(490694741) And curPartijkeuringPlan.SignDateProjectLeader <> Global.Resources.CharTable.Decrypt(1261222980) Then
                        id = DrillingHelpers.ReorderDateParts(curPartijkeuringPlan.SignDateProjectLeader, StringDecoder3.DecodeString(490695156))
                        curPartijkeuringPlan.SignDateProjectLeader = StringDecoder2.DecodeString(490694741)
                        DrillingHelpers.MarkDataChanged()
                        curPartijkeuring.Plan = curPartijkeuringPlan
                        If IsBatchEditable(curPartijkeuring) Then
                            LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecryptor.DecodeString(1261223327), id, StringDecoder2.DecodeString(490695055))
                            _isCompleted = True
                        Else
                            curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                        End If
                    End If
                Else
                    ' SampleDate feeds SignDateProjectLeader through FormatDateOnly. The old value
                    ' is reordered before logging and SampleDate.Text is logged as the new value.
                    If curPartijkeuringPlan.SignDateProjectLeader <> DrillingHelpers.FormatDateOnly(SampleDate.Value) Then
                        id = DrillingHelpers.ReorderDateParts(curPartijkeuringPlan.SignDateProjectLeader, StringDecoder.Decode(490694732))
                        curPartijkeuringPlan.SignDateProjectLeader = DrillingHelpers.FormatDateOnly(SampleDate.Value)
                        DrillingHelpers.MarkDataChanged()
                        curPartijkeuring.Plan = curPartijkeuringPlan
                        If IsBatchEditable(curPartijkeuring) Then
                            LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.StringDecoder2.Decode(1261223348), id, SampleDate.Text)
                            _isCompleted = True
                        Else
                            curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                        End If
                    End If
                End If

                ' SupplierText feeds PlannedSampleTaker1.
                If curPartijkeuringPlan.PlannedSampleTaker1 <> SupplierText.Text Then
                    id = curPartijkeuringPlan.PlannedSampleTaker1
                    curPartijkeuringPlan.PlannedSampleTaker1 = SupplierText.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.StringDecoder3.GetString(1261223349), id, SupplierText.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' NextButton.Visible governs SignDateSampleTaker1 in the same way: it is cleared
                ' to a decoded value when visible and otherwise taken from the DeliveryDate
                ' picker.
                If NextButton.Visible Then
                    If curPartijkeuringPlan.SignDateSampleTaker1 <> StringDecoder.Decode(490694769) And curPartijkeuringPlan.SignDateSampleTaker1 <> Global.Resources.StringDecoder.GetString(1261222976) Then
                        id = DrillingHelpers.ReorderDateParts(curPartijkeuringPlan.SignDateSampleTaker1, Global.Resources.StringDecoder2.Decode(1261223419))
                        curPartijkeuringPlan.SignDateSampleTaker1 = StringDecoder.Decode(490694769)
                        DrillingHelpers.MarkDataChanged()
                        curPartijkeuring.Plan = curPartijkeuringPlan
                        If IsBatchEditable(curPartijkeuring) Then
                            LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecoder2.DecodeString(490694740), id, StringDecoder.Decode(490695054))
                            _isCompleted = True
                        Else
                            curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                        End If
                    End If
                Else
                    ' DeliveryDate feeds SignDateSampleTaker1. The comparison uses the
                    ' FormatDateOnly string and the log receives DeliveryDate.Text.
                    If curPartijkeuringPlan.SignDateSampleTaker1 <> DrillingHelpers.FormatDateOnly(DeliveryDate.Value) Then
                        id = DrillingHelpers.ReorderDateParts(curPartijkeuringPlan.SignDateSampleTaker1, StringDecoder3.DecodeString(490695156))
                        curPartijkeuringPlan.SignDateSampleTaker1 = DrillingHelpers.FormatDateOnly(DeliveryDate.Value)
                        DrillingHelpers.MarkDataChanged()
                        curPartijkeuring.Plan = curPartijkeuringPlan
                        If IsBatchEditable(curPartijkeuring) Then
                            LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.CharTable.Decrypt(1261223349), id, DeliveryDate.Text)
                            _isCompleted = True
                        Else
                            curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                        End If
                    End If
                End If

                ' NotesText feeds PlannedSampleTaker2.
                If curPartijkeuringPlan.PlannedSampleTaker2 <> NotesText.Text Then
                    id = curPartijkeuringPlan.PlannedSampleTaker2
                    curPartijkeuringPlan.PlannedSampleTaker2 = NotesText.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecryptor.DecodeString(1261223326), id, NotesText.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' GrabCountText feeds NumberOfGrabbings, stored as text.
                If curPartijkeuringPlan.NumberOfGrabbings <> GrabCountText.Text Then
                    id = curPartijkeuringPlan.NumberOfGrabbings
                    curPartijkeuringPlan.NumberOfGrabbings = GrabCountText.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecoder.Decode(490694768), id, GrabCountText.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' Debiet follows FlowText only when IsSupportedUnit accepts the Method
                ' text from SelectionComboBox. Since Method was already updated above, the check
                ' uses the value just saved.
                If DrillingHelpers.IsSupportedUnit(SelectionComboBox.Text) Then
                    id = curPartijkeuringPlan.Debiet
                    If curPartijkeuringPlan.Debiet <> FlowText.Text Then
                        curPartijkeuringPlan.Debiet = FlowText.Text
                        DrillingHelpers.MarkDataChanged()
                        curPartijkeuring.Plan = curPartijkeuringPlan
                        If IsBatchEditable(curPartijkeuring) Then
                            LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), Global.Resources.StringDecoder3.GetString(1261223348), id, FlowText.Text)
                            _isCompleted = True
                        Else
                            curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                        End If
                    End If
                Else
                    ' For an unsupported unit, a Debiet that differs from a decoded value is
                    ' overwritten with that value, and that same decoded value is logged as the
                    ' new value.
                    If curPartijkeuringPlan.Debiet <> StringDecoder.Decode(490695054) Then
                        id = curPartijkeuringPlan.Debiet
                        curPartijkeuringPlan.Debiet = StringDecoder.Decode(490695054)
                        DrillingHelpers.MarkDataChanged()
                        curPartijkeuring.Plan = curPartijkeuringPlan
                        If IsBatchEditable(curPartijkeuring) Then
                            LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecoder2.DecodeString(490694743), id, StringDecoder.Decode(490695054))
                            _isCompleted = True
                        Else
                            curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                        End If
                    End If
                End If

                ' MachineCombo feeds MechanicalTool.
                If curPartijkeuringPlan.MechanicalTool <> MachineCombo.Text Then
                    id = curPartijkeuringPlan.MechanicalTool
                    curPartijkeuringPlan.MechanicalTool = MachineCombo.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecryptor.DecodeString(1261223321), id, MachineCombo.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' LabCombo feeds Lab.
                If curPartijkeuringPlan.Lab <> LabCombo.Text Then
                    id = curPartijkeuringPlan.Lab
                    curPartijkeuringPlan.Lab = LabCombo.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecoder.Decode(490694771), id, LabCombo.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

                ' _isDirty forces MarkDataChanged even when none of the comparisons above found a
                ' difference.
                If _isDirty Then
                    DrillingHelpers.MarkDataChanged()
                End If

                ' Both sides pass through RemoveLineBreaks2 before they are compared, so
                ' differences that this step erases do not count as a change. When a change is
                ' found, the raw TenthTextBox text is stored and logged, not the normalized one.
                If DrillingHelpers.RemoveLineBreaks2(curPartijkeuringPlan.ProjectLeaderRemarks) <> DrillingHelpers.RemoveLineBreaks2(TenthTextBox.Text) Then
                    id = curPartijkeuringPlan.ProjectLeaderRemarks
                    curPartijkeuringPlan.ProjectLeaderRemarks = TenthTextBox.Text
                    DrillingHelpers.MarkDataChanged()
                    curPartijkeuring.Plan = curPartijkeuringPlan
                    If IsBatchEditable(curPartijkeuring) Then
                        LogPlanChange(curPartijkeuringPlan.Sampletaker1, SharedState.strMonsternemersArray(1, 1), StringDecoder3.DecodeString(490694776), id, TenthTextBox.Text)
                        _isCompleted = True
                    Else
                        curPartijkeuringPlan.LastSaveDateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
                    End If
                End If

            End If

            ' This runs on every path, including the locked path where nothing else executed. The
            ' batch therefore always ends holding curPartijkeuringPlan, together with any
            ' save-time stamp applied after a field block's own write-back.
            curPartijkeuring.Plan = curPartijkeuringPlan
        End Sub

    End Class
End Namespace

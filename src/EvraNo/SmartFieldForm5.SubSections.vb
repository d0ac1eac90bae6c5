Imports System.Runtime.InteropServices
Imports System.Windows.Forms.MessageBox
Imports System.Xml.Serialization
Imports Microsoft.WindowsCE.Forms
Imports System.Drawing.Color
Imports [Shared]

Namespace EvraNo
Partial Public Class SmartFieldForm5
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Text box index n receives FieldTextBox(19 - n); for example, index 1 is FieldTextBox18,
    ''' which is sub-section 1's height identifier box in RefreshSubSectionValues.
    ''' </summary>
    Private Sub BindValueTextBoxes()
        _grabbingTextBoxes(1) = FieldTextBox18
        _grabbingTextBoxes(2) = FieldTextBox17
        _grabbingTextBoxes(3) = FieldTextBox16
        _grabbingTextBoxes(4) = FieldTextBox15
        _grabbingTextBoxes(5) = FieldTextBox14
        _grabbingTextBoxes(6) = FieldTextBox13
        _grabbingTextBoxes(7) = FieldTextBox12
        _grabbingTextBoxes(8) = FieldTextBox11
        _grabbingTextBoxes(9) = FieldTextBox10
        _grabbingTextBoxes(10) = FieldTextBox9
        _grabbingTextBoxes(11) = FieldTextBox8
        _grabbingTextBoxes(12) = FieldTextBox7
        _grabbingTextBoxes(13) = FieldTextBox6
        _grabbingTextBoxes(14) = FieldTextBox5
        _grabbingTextBoxes(15) = FieldTextBox4
        _grabbingTextBoxes(16) = FieldTextBox3
        _grabbingTextBoxes(17) = FieldTextBox2
        _grabbingTextBoxes(18) = FieldTextBox1
        ' The count box takes slot 0, after the 18 field boxes are bound.
        _grabbingTextBoxes(0) = CountTextBox

        ' Label slots don't follow control number order, and slots 0, 25 and 27 are filled out of
        ' sequence, so any lookup by index has to use this table.
        _labels(1) = FieldLabel44
        _labels(2) = FieldLabel46
        _labels(3) = FieldLabel48
        _labels(4) = FieldLabel50
        _labels(5) = FieldLabel52
        _labels(6) = FieldLabel54
        _labels(7) = FieldLabel56
        _labels(8) = FieldLabel58
        _labels(9) = FieldLabel60
        _labels(10) = FieldLabel62
        _labels(11) = FieldLabel64
        _labels(12) = FieldLabel42
        _labels(13) = FieldLabel38
        _labels(14) = FieldLabel36
        _labels(15) = FieldLabel34
        _labels(16) = FieldLabel32
        _labels(17) = FieldLabel28
        _labels(18) = FieldLabel26
        _labels(19) = FieldLabel24
        _labels(20) = FieldLabel22
        _labels(21) = FieldLabel18
        _labels(22) = FieldLabel16
        _labels(23) = FieldLabel14
        _labels(24) = FieldLabel12
        _labels(0) = FieldLabel05
        _labels(25) = FieldLabel09
        ' Slot 26 holds a new Label that is never added to the form's controls here.
        _labels(26) = New Label()
        _labels(27) = Me.FieldLabel07
    End Sub

    ''' <summary>
    ''' Copies the header and each stored sub-section into its boxes, then runs RefreshInputs and
    ''' applies the calculation method's check boxes, count and totals.
    ''' </summary>
    Private Sub RefreshSubSectionValues()
        FieldLabel01.Text = curPartijkeuring.ID.ToString()
        FieldLabel03.Text = curPartijkeuring.BatchName

        With _batchForm
            Dim blnBoolTextBoxChanged As Boolean

            If .GrabbingsCalculationMethod = StringDecoder3.DecodeString(490695576) Then SetControlsVisible(True)

            ' With no sub-sections, only the header, the input refresh and the method checks below
            ' run.
            If Not .BatchSubSections Is Nothing Then
                ' Sub-sections are matched by ID 1 to 6 and other IDs are skipped; if an ID
                ' appears twice, the later entry's values overwrite the earlier one's.
                For Each bysStl As B2B6DataProjectSIKB1000BatchFormBatchSubSection In .BatchSubSections
                    Select Case bysStl.ID
                        Case 1
                            ' AverageHeight is split in two: its identifier part goes to one box
                            ' and segment 2 goes to the next.
                            Me.FieldTextBox18.Text = DrillingHelpers.ExtractIdentifier(bysStl.AverageHeight)
                            Me.FieldTextBox17.Text = DrillingHelpers.ExtractSegment(bysStl.AverageHeight, 2)
                            Me.FieldTextBox16.Text = bysStl.SurfaceArea

                            ' Calculated grabbings, drillings and the root ratio label are filled
                            ' only when the method equals the value compared here; each case
                            ' compares against its own decoded value.
                            If .GrabbingsCalculationMethod = Global.Resources.StringDecoder2.Decode(1261222914) Then
                                Me.TwelfthTextBox.Text = bysStl.CalculatedNumberOfGrabbings
                                Me.SixthTextBox.Text = bysStl.CalculatedNumberOfDrillings
                                ' FormatRootRatio reads the surface area and drillings from the
                                ' boxes assigned just above, so those assignments have to come
                                ' first.
                                Me.FourthLabel.Text = DrillingHelpers.FormatRootRatio(_batchCode, Me.FieldTextBox16.Text, Me.SixthTextBox.Text)
                            End If

                        Case 2
                            Me.FieldTextBox15.Text = DrillingHelpers.ExtractIdentifier(bysStl.AverageHeight)
                            Me.FieldTextBox14.Text = DrillingHelpers.ExtractSegment(bysStl.AverageHeight, 2)
                            Me.FieldTextBox13.Text = bysStl.SurfaceArea

                            If .GrabbingsCalculationMethod = StringDecoder3.DecodeString(490695576) Then
                                Me.EleventhTextBox.Text = bysStl.CalculatedNumberOfGrabbings
                                Me.FifthTextBox.Text = bysStl.CalculatedNumberOfDrillings
                                Me.FifthLabel.Text = DrillingHelpers.FormatRootRatio(_batchCode, Me.FieldTextBox13.Text, Me.FifthTextBox.Text)
                            End If

                        Case 3
                            Me.FieldTextBox12.Text = DrillingHelpers.ExtractIdentifier(bysStl.AverageHeight)
                            Me.FieldTextBox11.Text = DrillingHelpers.ExtractSegment(bysStl.AverageHeight, 2)
                            Me.FieldTextBox10.Text = bysStl.SurfaceArea

                            If .GrabbingsCalculationMethod = StringDecoder.Decode(490695091) Then
                                Me.TenthTextBox.Text = bysStl.CalculatedNumberOfGrabbings
                                Me.FourthTextBox.Text = bysStl.CalculatedNumberOfDrillings
                                Me.SixthLabel.Text = DrillingHelpers.FormatRootRatio(_batchCode, Me.FieldTextBox10.Text, Me.FourthTextBox.Text)
                            End If

                        Case 4
                            Me.FieldTextBox9.Text = DrillingHelpers.ExtractIdentifier(bysStl.AverageHeight)
                            Me.FieldTextBox8.Text = DrillingHelpers.ExtractSegment(bysStl.AverageHeight, 2)
                            Me.FieldTextBox7.Text = bysStl.SurfaceArea

                            If .GrabbingsCalculationMethod = StringDecoder2.DecodeString(490694781) Then
                                Me.NinthTextBox.Text = bysStl.CalculatedNumberOfGrabbings
                                Me.ThirdTextBox.Text = bysStl.CalculatedNumberOfDrillings
                                Me.SeventhLabel.Text = DrillingHelpers.FormatRootRatio(_batchCode, Me.FieldTextBox7.Text, Me.ThirdTextBox.Text)
                            End If

                        Case 5
                            Me.FieldTextBox6.Text = DrillingHelpers.ExtractIdentifier(bysStl.AverageHeight)
                            Me.FieldTextBox5.Text = DrillingHelpers.ExtractSegment(bysStl.AverageHeight, 2)
                            Me.FieldTextBox4.Text = bysStl.SurfaceArea

                            If .GrabbingsCalculationMethod = StringDecryptor.DecodeString(1261223384) Then
                                Me.EighthTextBox.Text = bysStl.CalculatedNumberOfGrabbings
                                Me.SecondTextBox.Text = bysStl.CalculatedNumberOfDrillings
                                Me.EighthLabel.Text = DrillingHelpers.FormatRootRatio(_batchCode, Me.FieldTextBox4.Text, Me.SecondTextBox.Text)
                            End If

                        Case 6
                            Me.FieldTextBox3.Text = DrillingHelpers.ExtractIdentifier(bysStl.AverageHeight)
                            Me.FieldTextBox2.Text = DrillingHelpers.ExtractSegment(bysStl.AverageHeight, 2)
                            Me.FieldTextBox1.Text = bysStl.SurfaceArea

                            If .GrabbingsCalculationMethod = Global.Resources.StringDecoder3.GetString(1261223002) Then
                                Me.SeventhTextBox.Text = bysStl.CalculatedNumberOfGrabbings
                                Me.FirstTextBox.Text = bysStl.CalculatedNumberOfDrillings
                                Me.NinthLabel.Text = DrillingHelpers.FormatRootRatio(_batchCode, Me.FieldTextBox1.Text, Me.FirstTextBox.Text)
                            End If
                    End Select
                Next
            End If

            ' RefreshInputs runs with SharedState.blnTextBoxChanged set to True, and the caller's
            ' value is restored afterwards, so this refresh leaves the shared flag as it found it.
            blnBoolTextBoxChanged = SharedState.blnTextBoxChanged
            SharedState.blnTextBoxChanged = True
            RefreshInputs()
            SharedState.blnTextBoxChanged = blnBoolTextBoxChanged

            ' For this method the stored user-defined count goes into CountTextBox through slot 0,
            ' and the first and third check boxes are cleared.
            If .GrabbingsCalculationMethod = StringDecoder.Decode(490694807) Then
                _grabbingTextBoxes(0).Text = .UserDefinedNumberOfGrabbings

                PrimaryCheckBox.Checked = False
                ThirdCheckBox.Checked = False
            End If

            If .GrabbingsCalculationMethod = Global.Resources.CharTable.Decrypt(1261223101) Then SecondCheckBox.Checked = True

            ' StatusLabel is shown only when the batch category is a placeholder value and the
            ' batch code also matches; nothing in this method hides it again.
            If DrillingHelpers.IsPlaceholderValue(DrillingHelpers.GetSIKB1000BatchVolumeSituation(curPartijkeuring)) And _batchCode = StringDecoder3.DecodeString(490695579) Then
                StatusLabel.Visible = True
                StatusLabel.BringToFront()
            End If

            ' Totals are recomputed only after SecondCheckBox has been set for the same method on
            ' the line above.
            If .GrabbingsCalculationMethod = Global.Resources.CharTable.Decrypt(1261223101) Then UpdateTotals()

        End With
    End Sub

    ''' <summary>
    ''' Both change flags are held False while the defaults are applied and are set to True only at
    ''' the end.
    ''' </summary>
    Private Sub SelectSecondCheckBoxClick(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles FourteenthButton.Click
        SharedState.blnCheckBoxChanged = False
        SharedState.blnTextBoxChanged = False

        ' Method labels are applied only if SecondCheckBox was unchecked before it is forced on
        ' below.
        If SecondCheckBox.Checked = False Then
            ApplyMethodLabels(StringDecoder.Decode(490695575))
        End If

        PrimaryCheckBox.Checked = False
        ThirdCheckBox.Checked = False

        SecondCheckBox.Checked = True

        SetControlsVisible(True)

        ' Every load writes this method into the form data, replacing whatever method was stored,
        ' and links that form data to the batch.
        _batchForm.GrabbingsCalculationMethod = StringDecoder.Decode(490695091)
        curPartijkeuring.Form = _batchForm

        UpdateTotals()
        UpdateLabelTexts()

        SharedState.blnCheckBoxChanged = True
        SharedState.blnTextBoxChanged = True

        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Opens the summary as a modal dialog of type 5 for this project and batch; the Using block
    ''' disposes it once it closes.
    ''' </summary>
    Private Sub ShowSummaryDialog(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles FourthMenuItem.Click
        ' The wait cursor set here is not reset in this handler.
        Cursor.Current = Cursors.WaitCursor

        Using frmSamenvatting As New ProjectInfoForm
            frmSamenvatting.curProject = curProject
            frmSamenvatting.curPartijkeuring = curPartijkeuring
            frmSamenvatting.intSamenvattingType = 5
            frmSamenvatting.ShowDialog()
        End Using

        Menu = _mainMenu
    End Sub

    Private Sub ShowInfoMessage(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles ThirteenthButton.Click
        Dim message As String = StringDecoder.Decode(490695574)
        MsgBox(message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, SharedState.strDialogTitle)
    End Sub

    Private Sub ShowDetailedMessage(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles SaveButton.Click
        ' The message is built by joining two decoded parts.
        Dim message As String = StringDecoder2.DecodeString(490694754)
        message += StringDecoder.Decode(490695569)

        MsgBox(message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, SharedState.strDialogTitle)
    End Sub

    Private Sub ShowNoticeMessage(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles CalculateButton.Click
        Dim message As String = StringDecryptor.DecodeString(1261223349)
        MsgBox(message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, SharedState.strDialogTitle)
    End Sub

    ''' <summary>
    ''' Acts only when SharedState.MessagePanel has been disposed; otherwise only the menu is
    ''' restored.
    ''' </summary>
    Private Sub OpenSieveTestClick(ByVal sender As Object, _
       ByVal e As System.EventArgs) Handles FirstMenuItem.Click

        If SharedState.MessagePanel.IsDisposed = True Then
            SharedState.blnTextBoxChanged = False
            SharedState.blnComboBoxChanged = False

            ' On failed validation nothing is written, the cursor returns to default and both
            ' flags go back to True.
            If ValidateInputs() Then
                Cursor.Current = Cursors.WaitCursor
                ' Sub-section values are written into the batch before the next-step dialog
                ' receives it.
                UpdateBatchSubSections()

                ' The flags are set back to True only while the modal SieveTestForm is open, and
                ' are held False again for the reload that follows.
                SharedState.blnTextBoxChanged = True
                SharedState.blnComboBoxChanged = True

                Using frmPartijkeuringHoofdstuk2Toevoegen As New SieveTestForm
                    With frmPartijkeuringHoofdstuk2Toevoegen
                        .curProject = curProject
                        .curPartijkeuring = curPartijkeuring
                        .ShowDialog()
                    End With

                    Cursor.Current = Cursors.Default
                End Using

                ' Execution continues after Me.Close(), so the reload and refresh below still run.
                If SharedState.blnCloseCallingForm = True Then Me.Close()

                SharedState.blnTextBoxChanged = False
                SharedState.blnComboBoxChanged = False

                ' The form data and batch code are fetched again, so the display matches the batch
                ' as it stands after the dialog.
                _batchForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
                _batchCode = DrillingHelpers.GetSIKB1000BatchProtocol(curPartijkeuring)

                RefreshSubSectionValues()

            End If

            Cursor.Current = Cursors.Default

            SharedState.blnTextBoxChanged = True
            SharedState.blnComboBoxChanged = True
        End If

        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Writes the sub-sections and calls MainForm2's save handler only when validation passes;
    ''' either way the menu is restored and the form stays open.
    ''' </summary>
    Private Sub SaveClick(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles SixthMenuItem.Click

        If ValidateInputs() Then
            UpdateBatchSubSections()
            ' The original sender and event arguments are passed on unchanged to the main form's
            ' save handler.
            My.Forms.MainForm2.cmdSave_Click(sender, e)

            Menu = _mainMenu
        Else
            Menu = _mainMenu
        End If

    End Sub
End Class

End Namespace

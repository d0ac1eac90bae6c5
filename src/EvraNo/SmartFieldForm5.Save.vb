Imports [Shared]

Namespace EvraNo
Partial Public Class SmartFieldForm5
    Inherits Form

    ''' <summary>
    ''' Copies the six sub-section rows of the form into _batchForm, then sets the batch-level
    ''' calculation method and user-defined count from ComputeStatus, and writes _batchForm back to
    ''' curPartijkeuring. Every write is guarded by an inequality test, so
    ''' DrillingHelpers.MarkDataChanged fires only for a value that actually differs.
    ''' </summary>
    Private Sub UpdateBatchSubSections()
        ' Holds the code returned by ComputeStatus. Only the values 0 to 4 are acted on; any other
        ' value leaves the method and the user count untouched.
        Dim RowwiseOrColumnwise As Integer

        ' Each row uses three consecutive text boxes: two height parts and a surface area.
        ' Stepping i by 3 from 1 to 16 visits six rows, and (i + 2) / 3 turns i into the row
        ' number; for example i = 7 gives 9 / 3 = 3, so row 3 uses boxes 7, 8 and 9. Because i + 2
        ' is always a multiple of 3, the CInt never rounds.
        For i As Integer = 1 To 18 Step 3
            ' A row is processed only if at least one height box differs from the decoded blank
            ' value and the surface area box differs from its own decoded value.
            If (_grabbingTextBoxes(i).Text <> Resources.StringDecoder2.Decode(1261222983) Or _grabbingTextBoxes(i + 1).Text <> Resources.StringDecoder2.Decode(1261222983)) And _grabbingTextBoxes(i + 2).Text <> [Shared].StringDecoder3.DecodeString(490695052) Then
                Dim S As New B2B6DataProjectSIKB1000BatchFormBatchSubSection
                Dim isnewsubsection As Boolean = False
                ' FindSubSection looks up the sub-section by row number. ID is then forced to that
                ' number, because the array resizing below depends on it.
                S = FindSubSection(CInt((i + 2) / 3))
                S.ID = CInt((i + 2) / 3)

                ' The two height boxes are joined into one string by DrillingHelpers.JoinParts and
                ' compared with the stored AverageHeight.
                If S.AverageHeight <> DrillingHelpers.JoinParts(Resources.StringDecoder2.Decode(1261222983), _grabbingTextBoxes(i).Text, _grabbingTextBoxes(i + 1).Text, [Shared].StringDecoder3.DecodeString(490695052)) Then
                    S.AverageHeight = DrillingHelpers.JoinParts(Resources.StringDecoder.GetString(1261222976), _grabbingTextBoxes(i).Text, _grabbingTextBoxes(i + 1).Text, Resources.CharTable.Decrypt(1261222980))
                    DrillingHelpers.MarkDataChanged()
                    ' Only height or surface-area changes set this flag. Changes to the calculated
                    ' fields below still mark the data as changed, but they do not by themselves
                    ' cause S to be stored into the array.
                    isnewsubsection = True
                End If
                If S.SurfaceArea <> _grabbingTextBoxes(i + 2).Text Then
                    S.SurfaceArea = _grabbingTextBoxes(i + 2).Text
                    DrillingHelpers.MarkDataChanged()
                    isnewsubsection = True
                End If

                ' e is the row number again. It indexes the labels in groups of four: for e = 3,
                ' labels 10, 11 and 12 hold the grabbings, the drillings and the raster.
                Dim e As Integer = CInt((i + 2) / 3)
                If S.CalculatedNumberOfGrabbings <> _labels(e * 4 - 2).Text Then
                    S.CalculatedNumberOfGrabbings = _labels(e * 4 - 2).Text
                    DrillingHelpers.MarkDataChanged()
                End If
                If S.CalculatedNumberOfDrillings <> _labels(e * 4 - 1).Text Then
                    S.CalculatedNumberOfDrillings = _labels(e * 4 - 1).Text
                    DrillingHelpers.MarkDataChanged()
                End If
                ' The raster is stored as a key built by DrillingHelpers.ComposeKey from the label
                ' text, so the comparison is made against the composed key, not the raw text.
                If Not S.CalculatedRaster = DrillingHelpers.ComposeKey(_labels(e * 4 - 0).Text) Then
                    S.CalculatedRaster = DrillingHelpers.ComposeKey(_labels(e * 4 - 0).Text)
                    DrillingHelpers.MarkDataChanged()
                End If

                ' This test reads the method already stored on _batchForm before this call,
                ' because the method is only updated after the loop. Under this method, the values
                ' just copied from _labels are overwritten from other controls, so MarkDataChanged
                ' can fire twice for one field.
                If _batchForm.GrabbingsCalculationMethod = Resources.StringDecoder.GetString(1261223354) Then
                    ' The grabbing boxes run in reverse order of the rows: row 1 reads
                    ' TwelfthTextBox and row 6 reads SeventhTextBox.
                    If e = 1 Then
                        If S.CalculatedNumberOfGrabbings <> TwelfthTextBox.Text Then
                            S.CalculatedNumberOfGrabbings = TwelfthTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 2 Then
                        If S.CalculatedNumberOfGrabbings <> EleventhTextBox.Text Then
                            S.CalculatedNumberOfGrabbings = EleventhTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 3 Then
                        If S.CalculatedNumberOfGrabbings <> TenthTextBox.Text Then
                            S.CalculatedNumberOfGrabbings = TenthTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 4 Then
                        If S.CalculatedNumberOfGrabbings <> NinthTextBox.Text Then
                            S.CalculatedNumberOfGrabbings = NinthTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 5 Then
                        If S.CalculatedNumberOfGrabbings <> EighthTextBox.Text Then
                            S.CalculatedNumberOfGrabbings = EighthTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 6 Then
                        If S.CalculatedNumberOfGrabbings <> SeventhTextBox.Text Then
                            S.CalculatedNumberOfGrabbings = SeventhTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If

                    ' The drilling boxes are also reversed: row 1 reads SixthTextBox and row 6
                    ' reads FirstTextBox.
                    If e = 1 Then
                        If S.CalculatedNumberOfDrillings <> SixthTextBox.Text Then
                            S.CalculatedNumberOfDrillings = SixthTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 2 Then
                        If S.CalculatedNumberOfDrillings <> FifthTextBox.Text Then
                            S.CalculatedNumberOfDrillings = FifthTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 3 Then
                        If S.CalculatedNumberOfDrillings <> FourthTextBox.Text Then
                            S.CalculatedNumberOfDrillings = FourthTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 4 Then
                        If S.CalculatedNumberOfDrillings <> ThirdTextBox.Text Then
                            S.CalculatedNumberOfDrillings = ThirdTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 5 Then
                        If S.CalculatedNumberOfDrillings <> SecondTextBox.Text Then
                            S.CalculatedNumberOfDrillings = SecondTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 6 Then
                        If S.CalculatedNumberOfDrillings <> FirstTextBox.Text Then
                            S.CalculatedNumberOfDrillings = FirstTextBox.Text
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If

                    ' The raster labels run forward instead: row 1 reads FourthLabel and row 6
                    ' reads NinthLabel.
                    If e = 1 Then
                        If Not S.CalculatedRaster = DrillingHelpers.ComposeKey(FourthLabel.Text) Then
                            S.CalculatedRaster = DrillingHelpers.ComposeKey(FourthLabel.Text)
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 2 Then
                        If Not S.CalculatedRaster = DrillingHelpers.ComposeKey(FifthLabel.Text) Then
                            S.CalculatedRaster = DrillingHelpers.ComposeKey(FifthLabel.Text)
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 3 Then
                        If Not S.CalculatedRaster = DrillingHelpers.ComposeKey(SixthLabel.Text) Then
                            S.CalculatedRaster = DrillingHelpers.ComposeKey(SixthLabel.Text)
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 4 Then
                        If Not S.CalculatedRaster = DrillingHelpers.ComposeKey(SeventhLabel.Text) Then
                            S.CalculatedRaster = DrillingHelpers.ComposeKey(SeventhLabel.Text)
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 5 Then
                        If Not S.CalculatedRaster = DrillingHelpers.ComposeKey(EighthLabel.Text) Then
                            S.CalculatedRaster = DrillingHelpers.ComposeKey(EighthLabel.Text)
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                    If e = 6 Then
                        If Not S.CalculatedRaster = DrillingHelpers.ComposeKey(NinthLabel.Text) Then
                            S.CalculatedRaster = DrillingHelpers.ComposeKey(NinthLabel.Text)
                            DrillingHelpers.MarkDataChanged()
                        End If
                    End If
                End If

                ' Row e is stored at index e - 1 of BatchSubSections, so the array must be at
                ' least e elements long before the assignment.
                If isnewsubsection Then
                    If _batchForm.BatchSubSections Is Nothing Then
                        ' A missing array is created with exactly e slots, without Preserve since
                        ' there is nothing to keep. For example, row 3 gives ReDim(2), which is
                        ' three slots, and the earlier slots stay Nothing.
                        ReDim _batchForm.BatchSubSections(CInt((i + 2) / 3) - 1)
                    ElseIf UBound(_batchForm.BatchSubSections) < S.ID - 1 Then
                        ' An existing array that is too short is grown with Preserve, so rows
                        ' already stored keep their places.
                        ReDim Preserve _batchForm.BatchSubSections(S.ID - 1)
                    End If
                    _batchForm.BatchSubSections(CInt((i + 2) / 3) - 1) = S

                    ' The updated batch is pushed back to curPartijkeuring after every stored row,
                    ' not only at the end.
                    curPartijkeuring.Form = _batchForm

                End If
            ElseIf _grabbingTextBoxes(i).Text = Resources.StringDecoder2.Decode(1261222983) And _grabbingTextBoxes(i + 1).Text = Resources.StringDecoder3.GetString(1261222982) And _grabbingTextBoxes(i + 2).Text = [Shared].StringDecoder.Decode(490695054) Then
                ' The blank-row branch only trims the array. It does so only when this row
                ' occupies the last slot, and then removes exactly one element.
                If Not _batchForm.BatchSubSections Is Nothing Then
                    If UBound(_batchForm.BatchSubSections) = CInt((i + 2) / 3) - 1 Then
                        ' For row 6 with UBound 5, this keeps indices 0 to 4. For row 1 with
                        ' UBound 0, ReDim to -1 leaves a zero-length array, not Nothing.
                        ReDim Preserve _batchForm.BatchSubSections(UBound(_batchForm.BatchSubSections) - 1)
                    End If
                End If
            End If
        Next

        ' This starts as True and turns False at the first of the 18 boxes that differs from the
        ' decoded value. Only if every box matches is the whole sub-section array dropped below.
        Dim allEmpty As Boolean = True
        For j As Integer = 1 To 18
            If _grabbingTextBoxes(j).Text <> [Shared].StringDecoder3.DecodeString(490695052) Then
                allEmpty = False
                Exit For
            End If
        Next

        ' Each code sets the pair of batch fields differently. Code 0 clears both. Code 1 sets a
        ' method and clears the user count. Codes 2 and 3 set a method and take the count from
        ' CountTextBox. Code 4 takes the count from SecondLabel.
        RowwiseOrColumnwise = ComputeStatus()
        If RowwiseOrColumnwise = 0 Then
            If _batchForm.GrabbingsCalculationMethod <> Nothing Then
                _batchForm.GrabbingsCalculationMethod = Nothing
                DrillingHelpers.MarkDataChanged()
            End If
            If _batchForm.UserDefinedNumberOfGrabbings <> Nothing Then
                _batchForm.UserDefinedNumberOfGrabbings = Nothing
                DrillingHelpers.MarkDataChanged()
            End If
        End If
        ' The user count is cleared here because only codes 2, 3 and 4 keep a user-defined number.
        If RowwiseOrColumnwise = 1 Then
            If _batchForm.GrabbingsCalculationMethod <> Resources.StringDecoder3.GetString(1261222997) Then
                _batchForm.GrabbingsCalculationMethod = [Shared].StringDecoder3.DecodeString(490695069)
                DrillingHelpers.MarkDataChanged()
            End If
            If _batchForm.UserDefinedNumberOfGrabbings <> Nothing Then
                _batchForm.UserDefinedNumberOfGrabbings = Nothing
                DrillingHelpers.MarkDataChanged()
            End If
        End If
        ' Codes 2 and 3 differ only in the method value stored. Both read the count from
        ' CountTextBox.
        If RowwiseOrColumnwise = 2 Then
            If _batchForm.GrabbingsCalculationMethod <> [Shared].StringDecoder.Decode(490695568) Then
                _batchForm.GrabbingsCalculationMethod = Resources.StringDecoder.GetString(1261223026)
                DrillingHelpers.MarkDataChanged()
            End If
            If _batchForm.UserDefinedNumberOfGrabbings <> CountTextBox.Text Then
                _batchForm.UserDefinedNumberOfGrabbings = CountTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If
        End If
        If RowwiseOrColumnwise = 3 Then
            If _batchForm.GrabbingsCalculationMethod <> [Shared].StringDecoder2.DecodeString(490694971) Then
                _batchForm.GrabbingsCalculationMethod = Resources.CharTable.Decrypt(1261223059)
                DrillingHelpers.MarkDataChanged()
            End If
            If _batchForm.UserDefinedNumberOfGrabbings <> CountTextBox.Text Then
                _batchForm.UserDefinedNumberOfGrabbings = CountTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If
        End If
        ' Code 4 takes the user count from SecondLabel rather than from CountTextBox.
        If RowwiseOrColumnwise = 4 Then
            If _batchForm.GrabbingsCalculationMethod <> [Shared].StringDecryptor.DecodeString(1261223384) Then
                _batchForm.GrabbingsCalculationMethod = Resources.StringDecoder2.Decode(1261222914)
                DrillingHelpers.MarkDataChanged()
            End If
            If _batchForm.UserDefinedNumberOfGrabbings <> SecondLabel.Text Then
                _batchForm.UserDefinedNumberOfGrabbings = SecondLabel.Text
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        ' This runs after the method update and overrides any rows stored in the loop. The array
        ' becomes Nothing rather than zero-length, which the creation branch at the top of the
        ' loop relies on for the next call.
        If allEmpty Then
            _batchForm.BatchSubSections = Nothing
        End If
        ' The batch is always written back once at the end, even when no field changed, so
        ' curPartijkeuring.Form refers to _batchForm after every call.
        curPartijkeuring.Form = _batchForm
    End Sub

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class SmartFieldForm6
    Inherits Form

    ''' <summary>
    ''' Runs every entry rule in a fixed order and stops at the first one that fails: a failing
    ''' check shows one exclamation box (MsgBox style 48) with SharedState.strDialogTitle, moves
    ''' focus to the offending control and clears isValid. Each later block is wrapped in "If
    ''' isValid", so only one message appears per call, and the order of the blocks decides which
    ''' problem the user sees first.
    ''' </summary>
    Private Function ValidateInputs() As Boolean
        Dim isValid As Boolean = True

        ' Slots 1 to 7 hold the seven texts that are compared for duplicates. Slot 0 is created by
        ' ReDim but never read.
        Dim results() As String
        ReDim results(7)
        Dim i As Integer
        Dim j As Integer
        ' Slots 1 and 2 come from labels and slots 3 to 7 from the five combo boxes. The focus
        ' handling below covers only slots 3 to 7, so a clash that lands on a label slot moves
        ' focus nowhere.
        results(1) = GetTwentiethLabel.Text
        results(2) = GetNineteenthLabel.Text
        results(3) = GetFirstComboBox.Text
        results(4) = GetSecondComboBox.Text
        results(5) = FirstComboBox.Text
        results(6) = SecondComboBox.Text
        results(7) = ThirdComboBox.Text

        ' Visits every ordered pair (i, j) with i different from j. Each unordered pair is reached
        ' twice, but the exit below stops at the first hit.
        For i = 1 To 7
            For j = 1 To 7
                If i <> j Then
                    ' A pair is compared only when results(i) does not match one decoded constant
                    ' and results(j) does not match another. VB's And does not short-circuit, so
                    ' both sides are always evaluated.
                    If Not (results(i) = StringDecryptor.DecodeString(1261222979)) And Not (results(j) = Resources.StringDecoder2.Decode(1261222983)) Then
                        ' Worked example: if only slots 3 and 5 hold the same text, no pair with i
                        ' = 1 or 2 matches. The first hit is i = 3, j = 5, so the message is shown
                        ' and focus goes to FirstComboBox, not to GetFirstComboBox.
                        If results(i) = results(j) Then
                            MsgBox(StringDecoder3.DecodeString(490695622), 48, SharedState.strDialogTitle)
                            ' Focus always goes to the control of index j, the later-scanned
                            ' partner. j = 1 or 2 selects nothing.
                            If j = 3 Then
                                GetFirstComboBox.Focus()
                                GetFirstComboBox.SelectAll()
                            End If
                            If j = 4 Then
                                GetSecondComboBox.Focus()
                                GetSecondComboBox.SelectAll()
                            End If
                            If j = 5 Then
                                FirstComboBox.Focus()
                                FirstComboBox.SelectAll()
                            End If
                            If j = 6 Then
                                SecondComboBox.Focus()
                                SecondComboBox.SelectAll()
                            End If
                            If j = 7 Then
                                ThirdComboBox.Focus()
                                ThirdComboBox.SelectAll()
                            End If
                            isValid = False
                            ' Leaves only the inner loop. The check after Next then leaves the
                            ' outer loop, so the duplicate message is never shown twice.
                            Exit For
                        End If
                    End If
                End If
            Next
            ' Without this line, the outer loop would go on and could raise the same duplicate
            ' again from the mirrored pair (j, i).
            If Not isValid Then Exit For
        Next

        ' First row: the text from JoinParts over GetFirstTextBox and TenthTextBox is parsed as a
        ' Double. This row is checked only when GetFirstTextBox differs from the decoded constant.
        If isValid Then
            If GetFirstTextBox.Text <> StringDecoder2.DecodeString(490695055) Then
                ' The test is strictly greater than 100, so a value of exactly 100 passes.
                If DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(StringDecoder3.DecodeString(490695052), GetFirstTextBox.Text, TenthTextBox.Text, StringDecryptor.DecodeString(1261223532))) > 100 Then
                    MsgBox(Resources.StringDecoder.GetString(1261223536), 48, SharedState.strDialogTitle)
                    GetFirstTextBox.Focus()
                    GetFirstTextBox.SelectAll()
                    isValid = False
                End If
            End If
        End If

        If isValid Then
            ' Second row, built the same way from GetSecondTextBox and Perc2TextBox. Like the
            ' first row, it has only the upper-limit check and no combo pairing.
            If GetSecondTextBox.Text <> StringDecoder2.DecodeString(490695055) Then
                If DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(StringDecoder3.DecodeString(490695052), GetSecondTextBox.Text, Perc2TextBox.Text, StringDecryptor.DecodeString(1261223532))) > 100 Then
                    MsgBox(Resources.StringDecoder.GetString(1261223536), 48, SharedState.strDialogTitle)
                    GetSecondTextBox.Focus()
                    GetSecondTextBox.SelectAll()
                    isValid = False
                End If
            End If
        End If

        If isValid Then
            ' Rows 3 to 7 each get three checks in this order: combo chosen but joined amount
            ' equal to a constant (focus the amount box), amount given but combo equal to a
            ' constant (focus the combo), then the limit of 100. Here GetFirstComboBox pairs with
            ' GetThirdTextBox and Perc3TextBox.
            If Not (GetFirstComboBox.Text = StringDecoder2.DecodeString(490695055)) And DrillingHelpers.JoinParts(StringDecryptor.DecodeString(1261222979), GetThirdTextBox.Text, Perc3TextBox.Text, Resources.CharTable.Decrypt(1261222980)) = StringDecoder3.DecodeString(490695052) Then
                MsgBox(StringDecoder.Decode(490695643), 48, SharedState.strDialogTitle)
                GetThirdTextBox.Focus()
                isValid = False
            End If
        End If

        If isValid Then
            ' This is the mirror of the previous check. Together they catch a combo without an
            ' amount and an amount without a combo, each time putting focus on the field that is
            ' missing.
            If Not (DrillingHelpers.JoinParts(Resources.CharTable.Decrypt(1261222980), GetThirdTextBox.Text, Perc3TextBox.Text, StringDecoder.Decode(490695054)) = StringDecryptor.DecodeString(1261222979)) And GetFirstComboBox.Text = Resources.StringDecoder2.Decode(1261222983) Then
                MsgBox(StringDecoder3.DecodeString(490695617), 48, SharedState.strDialogTitle)
                GetFirstComboBox.Focus()
                isValid = False
            End If
        End If

        If isValid Then
            ' Limit check for the third row. It uses the same failure handling as the first row,
            ' with a different message id.
            If GetThirdTextBox.Text <> StringDecoder3.DecodeString(490695052) Then
                If DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(Resources.CharTable.Decrypt(1261222980), GetThirdTextBox.Text, Perc3TextBox.Text, StringDecoder.Decode(490695642))) > 100 Then
                    MsgBox(StringDecryptor.DecodeString(1261223535), 48, SharedState.strDialogTitle)
                    GetThirdTextBox.Focus()
                    GetThirdTextBox.SelectAll()
                    isValid = False
                End If
            End If
        End If

        If isValid Then
            ' The fourth row pairs GetSecondComboBox with GetFourthTextBox and Perc4TextBox,
            ' and follows the same three-step pattern.
            If Not (GetSecondComboBox.Text = StringDecoder3.DecodeString(490695052)) And DrillingHelpers.JoinParts(StringDecoder.Decode(490695054), GetFourthTextBox.Text, Perc4TextBox.Text, Resources.StringDecoder3.GetString(1261222982)) = Resources.CharTable.Decrypt(1261222980) Then
                MsgBox(Resources.StringDecoder2.Decode(1261223444), 48, SharedState.strDialogTitle)
                GetFourthTextBox.Focus()
                isValid = False
            End If
        End If

        If isValid Then
            If Not (DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), GetFourthTextBox.Text, Perc4TextBox.Text, Resources.StringDecoder2.Decode(1261222983)) = StringDecoder.Decode(490695054)) And GetSecondComboBox.Text = Resources.StringDecoder.GetString(1261222976) Then
                MsgBox(Resources.CharTable.Decrypt(1261223426), 48, SharedState.strDialogTitle)
                GetSecondComboBox.Focus()
                isValid = False
            End If
        End If

        If isValid Then
            If GetFourthTextBox.Text <> Resources.CharTable.Decrypt(1261222980) Then
                If DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), GetFourthTextBox.Text, Perc4TextBox.Text, Resources.StringDecoder2.Decode(1261223283))) > 100 Then
                    MsgBox(StringDecoder.Decode(490695637), 48, SharedState.strDialogTitle)
                    GetFourthTextBox.Focus()
                    GetFourthTextBox.SelectAll()
                    isValid = False
                End If
            End If
        End If

        If isValid Then
            ' The fifth row pairs FirstComboBox with FourthTextBox and Perc5TextBox. Note that
            ' the text box names do not follow the combo numbering.
            If Not (FirstComboBox.Text = Resources.CharTable.Decrypt(1261222980)) And DrillingHelpers.JoinParts(Resources.StringDecoder2.Decode(1261222983), FourthTextBox.Text, Perc5TextBox.Text, StringDecoder2.DecodeString(490695055)) = Resources.StringDecoder3.GetString(1261222982) Then
                MsgBox(Resources.StringDecoder.GetString(1261223539), 48, SharedState.strDialogTitle)
                FourthTextBox.Focus()
                isValid = False
            End If
        End If

        If isValid Then
            If Not (DrillingHelpers.JoinParts(StringDecoder2.DecodeString(490695055), FourthTextBox.Text, Perc5TextBox.Text, Resources.StringDecoder.GetString(1261222976)) = Resources.StringDecoder2.Decode(1261222983)) And FirstComboBox.Text = StringDecryptor.DecodeString(1261222979) Then
                MsgBox(Resources.StringDecoder3.GetString(1261223545), 48, SharedState.strDialogTitle)
                FirstComboBox.Focus()
                isValid = False
            End If
        End If

        If isValid Then
            If FourthTextBox.Text <> Resources.StringDecoder3.GetString(1261222982) Then
                If DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(StringDecoder2.DecodeString(490695055), FourthTextBox.Text, Perc5TextBox.Text, Resources.StringDecoder.GetString(1261223538))) > 100 Then
                    MsgBox(Resources.StringDecoder2.Decode(1261223447), 48, SharedState.strDialogTitle)
                    FourthTextBox.Focus()
                    FourthTextBox.SelectAll()
                    isValid = False
                End If
            End If
        End If

        If isValid Then
            ' The sixth row pairs SecondComboBox with SixthTextBox and Perc6TextBox.
            If Not (SecondComboBox.Text = Resources.StringDecoder3.GetString(1261222982)) And DrillingHelpers.JoinParts(Resources.StringDecoder.GetString(1261222976), SixthTextBox.Text, Perc6TextBox.Text, StringDecoder3.DecodeString(490695052)) = StringDecoder2.DecodeString(490695055) Then
                MsgBox(StringDecryptor.DecodeString(1261223534), 48, SharedState.strDialogTitle)
                SixthTextBox.Focus()
                isValid = False
            End If
        End If

        If isValid Then
            If Not (DrillingHelpers.JoinParts(StringDecoder3.DecodeString(490695052), SixthTextBox.Text, Perc6TextBox.Text, StringDecryptor.DecodeString(1261222979)) = Resources.StringDecoder.GetString(1261222976)) And SecondComboBox.Text = StringDecoder.Decode(490695054) Then
                MsgBox(StringDecoder2.DecodeString(490695588), 48, SharedState.strDialogTitle)
                SecondComboBox.Focus()
                isValid = False
            End If
        End If

        If isValid Then
            If SixthTextBox.Text <> StringDecoder2.DecodeString(490695055) Then
                If DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(StringDecoder3.DecodeString(490695052), SixthTextBox.Text, Perc6TextBox.Text, StringDecryptor.DecodeString(1261223532))) > 100 Then
                    MsgBox(Resources.StringDecoder.GetString(1261223536), 48, SharedState.strDialogTitle)
                    SixthTextBox.Focus()
                    SixthTextBox.SelectAll()
                    isValid = False
                End If
            End If
        End If

        If isValid Then
            ' The seventh row pairs ThirdComboBox with NinthTextBox and EleventhTextBox. It reuses
            ' the same message ids as the third row.
            If Not (ThirdComboBox.Text = StringDecoder2.DecodeString(490695055)) And DrillingHelpers.JoinParts(StringDecryptor.DecodeString(1261222979), NinthTextBox.Text, EleventhTextBox.Text, Resources.CharTable.Decrypt(1261222980)) = StringDecoder3.DecodeString(490695052) Then
                MsgBox(StringDecoder.Decode(490695643), 48, SharedState.strDialogTitle)
                NinthTextBox.Focus()
                isValid = False
            End If
        End If

        If isValid Then
            If Not (DrillingHelpers.JoinParts(Resources.CharTable.Decrypt(1261222980), NinthTextBox.Text, EleventhTextBox.Text, StringDecoder.Decode(490695054)) = StringDecryptor.DecodeString(1261222979)) And ThirdComboBox.Text = Resources.StringDecoder2.Decode(1261222983) Then
                MsgBox(StringDecoder3.DecodeString(490695617), 48, SharedState.strDialogTitle)
                ThirdComboBox.Focus()
                isValid = False
            End If
        End If

        If isValid Then
            If NinthTextBox.Text <> StringDecoder3.DecodeString(490695052) Then
                If DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(Resources.CharTable.Decrypt(1261222980), NinthTextBox.Text, EleventhTextBox.Text, StringDecoder.Decode(490695642))) > 100 Then
                    MsgBox(StringDecryptor.DecodeString(1261223535), 48, SharedState.strDialogTitle)
                    NinthTextBox.Focus()
                    NinthTextBox.SelectAll()
                    isValid = False
                End If
            End If
        End If

        ' This block is reached only when every single row passed. It then checks the combined
        ' total of all seven rows.
        If isValid Then
            Dim A, b, C, D, E, F As Double
            Dim G As Double

            ' Each value is rebuilt from the same two text boxes used in its row check. All seven
            ' rows are read regardless of their combo state, and whatever ParseDoubleSafe returns
            ' for each one is added in.
            A = DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(StringDecoder3.DecodeString(490695052), GetFirstTextBox.Text, TenthTextBox.Text, StringDecryptor.DecodeString(1261223532)))
            b = DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), GetSecondTextBox.Text, Perc2TextBox.Text, Resources.StringDecoder2.Decode(1261223283)))
            C = DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(StringDecoder3.DecodeString(490695052), GetThirdTextBox.Text, Perc3TextBox.Text, StringDecryptor.DecodeString(1261223532)))
            D = DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), GetFourthTextBox.Text, Perc4TextBox.Text, Resources.StringDecoder2.Decode(1261223283)))
            E = DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(StringDecoder3.DecodeString(490695052), FourthTextBox.Text, Perc5TextBox.Text, StringDecryptor.DecodeString(1261223532)))
            F = DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), SixthTextBox.Text, Perc6TextBox.Text, Resources.StringDecoder2.Decode(1261223283)))
            G = DrillingHelpers.ParseDoubleSafe(DrillingHelpers.JoinParts(StringDecoder3.DecodeString(490695052), NinthTextBox.Text, EleventhTextBox.Text, StringDecryptor.DecodeString(1261223532)))

            ' Worked example: rows giving 40, 30, 20 and 15 with the rest at 0 sum to 105. Since
            ' 105 > 100, the message is built with CStr(TOTPARTS), so "105" is embedded between
            ' two decoded pieces of text.
            Dim TOTPARTS As Double = A + b + C + D + E + F + G

            If TOTPARTS > 100 Then
                MsgBox(StringDecoder2.DecodeString(490695591) & CStr(TOTPARTS) & Resources.CharTable.Decrypt(1261223437), 48, SharedState.strDialogTitle)
                ' The boxes are visited from the last row to the first, and each Focus call
                ' replaces the one before it. Focus therefore ends on the earliest row whose main
                ' box differs from its compared constant. For instance, if both GetThirdTextBox
                ' and SixthTextBox qualify, GetThirdTextBox keeps the focus.
                If NinthTextBox.Text <> StringDecoder3.DecodeString(490695052) Then
                    NinthTextBox.Focus()
                    NinthTextBox.SelectAll()
                End If
                If SixthTextBox.Text <> StringDecoder.Decode(490695054) Then
                    SixthTextBox.Focus()
                    SixthTextBox.SelectAll()
                End If
                If FourthTextBox.Text <> StringDecoder2.DecodeString(490695055) Then
                    FourthTextBox.Focus()
                    FourthTextBox.SelectAll()
                End If
                If GetFourthTextBox.Text <> StringDecryptor.DecodeString(1261222979) Then
                    GetFourthTextBox.Focus()
                    GetFourthTextBox.SelectAll()
                End If
                If GetThirdTextBox.Text <> Resources.StringDecoder3.GetString(1261222982) Then
                    GetThirdTextBox.Focus()
                    GetThirdTextBox.SelectAll()
                End If
                If GetSecondTextBox.Text <> Resources.StringDecoder.GetString(1261222976) Then
                    GetSecondTextBox.Focus()
                    GetSecondTextBox.SelectAll()
                End If
                ' This is the last assignment, so GetFirstTextBox wins whenever it qualifies.
                If GetFirstTextBox.Text <> Resources.CharTable.Decrypt(1261222980) Then
                    GetFirstTextBox.Focus()
                    GetFirstTextBox.SelectAll()
                End If
                ' The total failure is set once, after all the focus moves. isValid stays False
                ' even if none of the seven boxes qualified for focus.
                isValid = False
            End If
        End If

        If isValid Then
            ' When GetFirstCheckBox is ticked, GetFifthTextBox must not equal the decoded
            ' constant. When the box is unticked, this text is never examined.
            If GetFirstCheckBox.Checked And GetFifthTextBox.Text = StringDecoder.Decode(490695054) Then
                MsgBox(StringDecoder2.DecodeString(490695590), 48, SharedState.strDialogTitle)
                GetFifthTextBox.Focus()
                isValid = False
            End If
        End If

        ' Unlike the rows, this value is read directly with ParseIntegerSafe on ThirdTextBox, with
        ' no JoinParts step. It must not exceed 100, and 100 itself passes.
        If isValid Then
            If ThirdTextBox.Text <> StringDecoder2.DecodeString(490695055) Then
                ' The result is compared as an integer. Any fractional part is handled entirely by
                ' ParseIntegerSafe before this comparison.
                If DrillingHelpers.ParseIntegerSafe(ThirdTextBox.Text) > 100 Then
                    MsgBox(Resources.StringDecoder3.GetString(1261223544), 48, SharedState.strDialogTitle)
                    ThirdTextBox.Focus()
                    ThirdTextBox.SelectAll()
                    isValid = False
                End If
            End If
        End If

        ' The result is True only if no block above cleared the flag. When it is False, focus has
        ' already been moved to the field that caused it.
        Return isValid
    End Function

End Class
End Namespace

Namespace EvraNo
    Partial Public Class CalibrationForm
        Inherits Form

        ''' <summary>
        ''' Returns True when the entries pass, or when no box differs from its comparison value;
        ''' otherwise returns False after warning the user and focusing the first failing box.
        ''' Required-field checks run first, then combined-degree limits, then the minute limits.
        ''' </summary>
        Public Function GpsLocationsAreValid() As Boolean
            Dim boolIsValid As Boolean
            ' Resets empty text boxes on the background panel before any text is read, so the
            ' comparisons below see the reset state rather than what the user left behind.
            Call Global.[Shared].DrillingHelpers.ResetEmptyTextBoxes(BackgroundPanel())
            boolIsValid = True

            ' All checks are skipped unless at least one of the eight boxes differs from its
            ' comparison value. If none differ, the method returns True untouched. Because Or does
            ' not short-circuit, all eight getters and decoder calls run every time.
            If GetNotesTextBox().Text <> Global.[Shared].StringDecoder2.DecodeString(490695055) Or _
                GetSearchTextBox().Text <> Global.Resources.CharTable.Decrypt(1261222980) Or _
                GetRateTextBox().Text <> Global.[Shared].StringDecryptor.DecodeString(1261222979) Or _
                get_LatitudeBox().Text <> Global.[Shared].StringDecoder3.DecodeString(490695052) Or _
                GetCodeTextBox().Text <> Global.Resources.StringDecoder.GetString(1261222976) Or _
                GetAmountTextBox().Text <> Global.[Shared].StringDecoder2.DecodeString(490695055) Or _
                GetQuantityTextBox().Text <> Global.Resources.StringDecoder2.Decode(1261222983) Or _
                get_LongitudeBox().Text <> Global.Resources.StringDecoder3.GetString(1261222982) Then

                ' Every later block is gated on boolIsValid, so only the first failing rule shows
                ' a message and moves focus, and later rules are not evaluated.
                If boolIsValid Then
                    ' ValidateFields shows its own message and sets focus, so no extra message is
                    ' needed here when it fails.
                    If Not ValidateFields() Then
                        boolIsValid = False
                    End If
                End If

                ''' Sum of degrees and minutes must not exceed 90
                If _activeGridMode = Global.[Shared].StringDecoder3.DecodeString(490695309) Or _
                    _activeGridMode = Global.Resources.StringDecoder3.GetString(1261223589) Or _
                    _activeGridMode = Global.[Shared].StringDecoder.Decode(490695322) Then
                    ' Runs only for the first group of three modes, and only if every earlier
                    ' check passed.
                    If boolIsValid Then
                        ' JoinParts combines four parts, two of them the Notes and Search texts,
                        ' and CDbl parses the result. CDbl throws InvalidCastException if the
                        ' result is not numeric, and nothing here catches it. The comparison is
                        ' strict: a parsed 90 passes and 90.5 fails.
                        If CDbl(Global.[Shared].DrillingHelpers.JoinParts(Global.[Shared].StringDecryptor.DecodeString(1261222979), GetNotesTextBox().Text, GetSearchTextBox().Text, Global.Resources.CharTable.Decrypt(1261223588))) > 90 Then
                            ' The message is built from three parts separated by SharedState.Rds.
                            ' Exclamation Or OkOnly combines the icon and button flags into one
                            ' style.
                            MsgBox(Global.Resources.StringDecoder3.GetString(1261223588) & Global.[Shared].SharedState.Rds & Global.Resources.CharTable.Decrypt(1261223585) & Global.[Shared].SharedState.Rds & Global.[Shared].StringDecoder3.DecodeString(490695296), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            ' Focus goes to Search when Notes equals this comparison value, and to
                            ' Notes otherwise, so the user lands on a box that holds part of the
                            ' combined value.
                            If GetNotesTextBox().Text = Global.Resources.StringDecoder.GetString(1261223748) Then
                                GetSearchTextBox().Focus()
                                GetSearchTextBox().SelectAll()
                            Else
                                GetNotesTextBox().Focus()
                                GetNotesTextBox().SelectAll()
                            End If
                            ' Setting this blocks every minute check below, so the user sees one
                            ' warning at a time.
                            boolIsValid = False
                        End If
                    End If
                End If

                ''' Sum of degrees and minutes must not exceed 180
                If _activeGridMode = Global.[Shared].StringDecoder2.DecodeString(490695533) Or _
                    _activeGridMode = Global.Resources.CharTable.Decrypt(1261223591) Or _
                    _activeGridMode = Global.[Shared].StringDecryptor.DecodeString(1261223580) Then
                    ' Runs only for the second group of three modes and after all earlier checks
                    ' passed. The limit here is 180, not 90.
                    If boolIsValid Then
                        ' Joins the Code and Search texts with two fixed parts before parsing. For
                        ' example, a parsed 180 passes and 180.01 fails. Non-numeric text makes
                        ' CDbl throw.
                        If CDbl(Global.[Shared].DrillingHelpers.JoinParts(Global.Resources.StringDecoder.GetString(1261222976), GetCodeTextBox().Text, GetSearchTextBox().Text, Global.[Shared].StringDecoder3.DecodeString(490695307))) > 180 Then
                            MsgBox(Global.Resources.CharTable.Decrypt(1261223584) & Global.[Shared].SharedState.Rds & Global.[Shared].StringDecoder3.DecodeString(490695299) & Global.[Shared].SharedState.Rds & Global.[Shared].StringDecoder2.DecodeString(490695535), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            ' When Code equals this comparison value, focus goes to Amount instead
                            ' of Code.
                            If GetCodeTextBox().Text = Global.Resources.StringDecoder2.Decode(1261223793) Then
                                GetAmountTextBox().Focus()
                                GetAmountTextBox().SelectAll()
                            Else
                                GetCodeTextBox().Focus()
                                GetCodeTextBox().SelectAll()
                            End If
                            boolIsValid = False
                        End If
                    End If
                End If

                ''' Minutes must be less than 60
                If _activeGridMode = Global.Resources.StringDecoder3.GetString(1261223589) Or _
                    _activeGridMode = Global.[Shared].StringDecoder3.DecodeString(490695300) Then
                    ' Search minutes are limited only in these two modes. The check runs only if
                    ' the combined-degree check left boolIsValid True.
                    If boolIsValid Then
                        ' The comparison is >= 60, so 59.99 passes and 60 fails. CDbl throws if
                        ' the text is not numeric.
                        If CDbl(GetSearchTextBox().Text) >= 60 Then
                            MsgBox(Global.Resources.StringDecoder2.Decode(1261223792), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            GetSearchTextBox().Focus()
                            GetSearchTextBox().SelectAll()
                            boolIsValid = False
                        End If
                    End If
                End If

                ' Same two modes and the same message as the Search check above, applied to the
                ' Amount box. It runs only if Search passed.
                If _activeGridMode = Global.Resources.StringDecoder3.GetString(1261223589) Or _
                    _activeGridMode = Global.[Shared].StringDecoder3.DecodeString(490695300) Then
                    If boolIsValid Then
                        ' The Amount value must parse as a number below 60. For example, 60 fails
                        ' and focus moves to Amount.
                        If CDbl(GetAmountTextBox().Text) >= 60 Then
                            MsgBox(Global.Resources.StringDecoder2.Decode(1261223792), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            GetAmountTextBox().Focus()
                            GetAmountTextBox().SelectAll()
                            boolIsValid = False
                        End If
                    End If
                End If

                ' Rate minutes are limited only in this single mode, with a message that differs
                ' from the two checks above.
                If _activeGridMode = Global.Resources.StringDecoder3.GetString(1261223591) Then
                    If boolIsValid Then
                        ' Fails on any parsed value of 60 or more. SelectAll after Focus lets the
                        ' user overtype the bad entry.
                        If CDbl(GetRateTextBox().Text) >= 60 Then
                            MsgBox(Global.[Shared].StringDecoder3.DecodeString(490695298), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            GetRateTextBox().Focus()
                            GetRateTextBox().SelectAll()
                            boolIsValid = False
                        End If
                    End If
                End If

                ' Quantity minutes are limited only in this one mode, which is also the mode in
                ' which ValidateFields requires Latitude and Longitude.
                If _activeGridMode = Global.Resources.StringDecoder.GetString(1261223751) Then
                    If boolIsValid Then
                        ' Same >= 60 rule as the other minute checks. Non-numeric text makes CDbl
                        ' throw.
                        If CDbl(GetQuantityTextBox().Text) >= 60 Then
                            MsgBox(Global.[Shared].StringDecoder.Decode(490695317), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            GetQuantityTextBox().Focus()
                            GetQuantityTextBox().SelectAll()
                            boolIsValid = False
                        End If
                    End If
                End If

            End If

            ' True only if no rule set the flag, or if the guard above skipped all checks.
            Return boolIsValid
        End Function


        ''' <summary>
        ''' Verify that the fields required by the selected grid mode are filled in
        ''' </summary>
        ''' <returns>All required fields filled: True
        ''' A required field empty: False</returns>
        Private Function ValidateFields() As Boolean
            Dim boolIsValid As Boolean = True
            ' Calls the same reset as GpsLocationsAreValid, so a direct call to this method also
            ' sees reset boxes.
            Call Global.[Shared].DrillingHelpers.ResetEmptyTextBoxes(BackgroundPanel())
            ' One message string is shared by every required-field failure in this method.
            Dim strMsg As String = Global.[Shared].StringDecoder3.DecodeString(490695325)

            ' Uses the same eight-box guard as GpsLocationsAreValid, so when every box matches, no
            ' field is required and True is returned.
            If GetNotesTextBox().Text <> Global.[Shared].StringDecoder.Decode(490695054) Or _
                GetSearchTextBox().Text <> Global.Resources.StringDecoder.GetString(1261222976) Or _
                GetRateTextBox().Text <> Global.[Shared].StringDecoder2.DecodeString(490695055) Or _
                get_LatitudeBox().Text <> Global.Resources.StringDecoder2.Decode(1261222983) Or _
                GetCodeTextBox().Text <> Global.Resources.StringDecoder3.GetString(1261222982) Or _
                GetAmountTextBox().Text <> Global.[Shared].StringDecoder.Decode(490695054) Or _
                GetQuantityTextBox().Text <> Global.Resources.CharTable.Decrypt(1261222980) Or _
                get_LongitudeBox().Text <> Global.[Shared].StringDecryptor.DecodeString(1261222979) Then

                ' For these four modes, Notes, Search, Code and Amount must each differ from their
                ' comparison values. They are checked in that order, and the first match stops the
                ' rest.
                If _activeGridMode = Global.[Shared].StringDecoder3.DecodeString(490695309) Or _
                    _activeGridMode = Global.Resources.StringDecoder3.GetString(1261223589) Or _
                    _activeGridMode = Global.[Shared].StringDecoder.Decode(490695322) Or _
                    _activeGridMode = Global.Resources.CharTable.Decrypt(1261223588) Then

                    If boolIsValid Then
                        ' On failure focus moves to Notes without SelectAll, unlike the range
                        ' checks in GpsLocationsAreValid.
                        If GetNotesTextBox().Text = Global.[Shared].StringDecoder3.DecodeString(490695052) Then
                            MsgBox(strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            GetNotesTextBox().Focus()
                            boolIsValid = False
                        End If
                    End If

                    If boolIsValid Then
                        If GetSearchTextBox().Text = Global.[Shared].StringDecoder2.DecodeString(490695055) Then
                            MsgBox(strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            GetSearchTextBox().Focus()
                            boolIsValid = False
                        End If
                    End If

                    If boolIsValid Then
                        If GetCodeTextBox().Text = Global.Resources.StringDecoder3.GetString(1261222982) Then
                            MsgBox(strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            GetCodeTextBox().Focus()
                            boolIsValid = False
                        End If
                    End If

                    If boolIsValid Then
                        If GetAmountTextBox().Text = Global.Resources.CharTable.Decrypt(1261222980) Then
                            MsgBox(strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            GetAmountTextBox().Focus()
                            boolIsValid = False
                        End If
                    End If

                End If

                ' Rate and Quantity are checked only when the mode passes both this test and the
                ' nested one below.
                If _activeGridMode = Global.[Shared].StringDecoder.Decode(490695327) Or _
                    _activeGridMode = Global.Resources.StringDecoder.GetString(1261223751) Or _
                    _activeGridMode = Global.[Shared].StringDecoder2.DecodeString(490694684) Then

                    ' This inner test uses a different set of mode values than the enclosing one,
                    ' so both must hold at the same time.
                    If _activeGridMode = Global.Resources.StringDecoder3.GetString(1261223589) Or _
                        _activeGridMode = Global.[Shared].StringDecoder3.DecodeString(490695300) Then

                        If boolIsValid Then
                            ' Rate is checked before Quantity, so a failing Rate hides any
                            ' Quantity problem.
                            If GetRateTextBox().Text = Global.Resources.StringDecoder2.Decode(1261222983) Then
                                MsgBox(strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                                GetRateTextBox().Focus()
                                boolIsValid = False
                            End If
                        End If

                        If boolIsValid Then
                            If GetQuantityTextBox().Text = Global.[Shared].StringDecoder.Decode(490695054) Then
                                MsgBox(strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                                GetQuantityTextBox().Focus()
                                boolIsValid = False
                            End If
                        End If

                    End If
                End If

                ' Latitude and Longitude are required only in this mode, and only if all earlier
                ' required-field checks passed.
                If _activeGridMode = Global.Resources.StringDecoder.GetString(1261223751) Then

                    If boolIsValid Then
                        If get_LatitudeBox().Text = Global.[Shared].StringDecoder.Decode(490695054) Then
                            MsgBox(strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            get_LatitudeBox().Focus()
                            boolIsValid = False
                        End If
                    End If

                    If boolIsValid Then
                        ' Longitude is checked only after Latitude passes, keeping to the
                        ' one-message-per-call pattern.
                        If get_LongitudeBox().Text = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
                            MsgBox(strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Global.[Shared].SharedState.strDialogTitle)
                            get_LongitudeBox().Focus()
                            boolIsValid = False
                        End If
                    End If

                End If

            End If

            ' False means a message has already been shown and focus placed on the offending box.
            Return boolIsValid
        End Function

    End Class
End Namespace

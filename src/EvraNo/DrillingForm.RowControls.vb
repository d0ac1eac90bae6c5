Imports [Shared]

Namespace EvraNo
    Partial Public Class DrillingForm
        Inherits Form

        ''' <summary>
        ''' Holds only the most recently built text box; AddTextBox stores each new box in
        ''' _textBoxes and wires its events with AddHandler.
        ''' </summary>
        Private WithEvents _tempTextBox As TextBox
        Private WithEvents _tempComboBox As ComboBox
        Private WithEvents _tempCheckBox As CheckBox
        Private WithEvents _tempButton As Button

        ''' <summary>
        ''' Switches a row's last four text boxes and its three combo boxes by the coding mode. Mode
        ''' "0" shows the text boxes and hides the combos. Mode "3" does the opposite. Any other
        ''' mode leaves the row's controls as they are, and the first two text boxes are never
        ''' touched here.
        ''' </summary>
        Private Sub UpdateRowVisibility(ByVal row As Integer)

            If SharedState.strNen5104GrondCodeAanUit = "0" Then
                _textBoxes(row * 6 - (3)).Visible = True
                _textBoxes(row * 6 - (2)).Visible = True
                _textBoxes(row * 6 - (1)).Visible = True
                _textBoxes(row * 6 - (0)).Visible = True

                _comboBoxes(row * 3 - (2)).Visible = False
                _comboBoxes(row * 3 - (1)).Visible = False
                _comboBoxes(row * 3 - (0)).Visible = False
            End If

            If SharedState.strNen5104GrondCodeAanUit = "3" Then
                _textBoxes(row * 6 - (3)).Visible = False
                _textBoxes(row * 6 - (2)).Visible = False
                _textBoxes(row * 6 - (1)).Visible = False
                _textBoxes(row * 6 - (0)).Visible = False

                _comboBoxes(row * 3 - (2)).Visible = True
                _comboBoxes(row * 3 - (1)).Visible = True

                ' The third combo is shown only when it has choices, or when the first combo's
                ' text is "0", which the next check forces.
                If _comboBoxes(row * 3 - (0)).Items.Count > 0 Then
                    _comboBoxes(row * 3 - (0)).Visible = True
                Else
                    _comboBoxes(row * 3 - (0)).Visible = False
                End If

                If _comboBoxes(row * 3 - (2)).Text = "0" Then
                    _comboBoxes(row * 3 - (0)).Visible = True
                End If
            End If

        End Sub

        ''' <summary>
        ''' Fills a row's three combo boxes from the four values through BuildTranslationRows, using
        ''' elements 1 to 3 of the array it returns.
        ''' </summary>
        Private Sub FillComboRow(ByVal row As Integer, ByVal value1 As String, ByVal value2 As String, ByVal value3 As String, ByVal value4 As String)

            Dim strSplit() As String

            strSplit = New String(3) {}
            strSplit = DrillingHelpers.BuildTranslationRows(value1, value2, value3, value4)

            ' The first combo's text is set before PopulateLayerChoices receives all three combos
            ' of the row.
            _comboBoxes(row * 3 - (2)).Text = strSplit(1)
            PopulateLayerChoices(_comboBoxes(row * 3 - (2)), _comboBoxes(row * 3 - (1)), _comboBoxes(row * 3 - (0)))

            ' A first value of "0" leaves the second and third combos as PopulateLayerChoices left
            ' them.
            If strSplit(1) <> "0" Then
                ' Mid(..., 1, 1) takes the first character. The second combo must hold at least
                ' two items whenever the first value isn't "0", since VB's And evaluates Items(1)
                ' even when the left side is False. Example: with element 2 "41" and item 1
                ' starting with "2", the second combo gets "41".
                If Mid(strSplit(2), 1, 1) = "4" And Mid(_comboBoxes(row * 3 - (1)).Items(1).ToString, 1, 1) = "2" Then
                    _comboBoxes(row * 3 - (1)).Text = strSplit(2)
                End If

                If strSplit(2) = "2" Then
                    If Mid(strSplit(3), 1, 1) = "4" And Mid(_comboBoxes(row * 3 - (1)).Items(1).ToString, 1, 1) = "9" Then
                        _comboBoxes(row * 3 - (1)).Text = strSplit(3)
                    End If
                End If

                ' The third combo always receives element 3 here, whether or not the checks above
                ' fired.
                _comboBoxes(row * 3 - (0)).Text = strSplit(3)
            End If

        End Sub

        Private Sub OnComboSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim row As Integer
            Dim column As Integer

            ' Does nothing unless the shared flag is set, so changes made while the form fills the
            ' combos are not marked as user edits.
            If SharedState.blnComboBoxChanged Then

                If UBound(_comboChanged) < UBound(_levelButtons) Then
                    ReDim Preserve _comboChanged(UBound(_levelButtons))
                End If

                ' The row number is read from the combo's name, skipping its first 8 characters
                ' and its last 2. Example: a 12-character name gives characters 9 and 10 as the
                ' row.
                row = CInt(Mid(CType(sender, ComboBox).Name, 9, Len(CType(sender, ComboBox).Name) - 10))

                ' the row has been changed by the user, not only filled from the data
                _comboChanged(row) = True

                If SharedState.strNen5104GrondCodeAanUit = "3" Then
                    ' The column is the single character that follows the two decoded name parts
                    ' with the row number between them. Only a change in column 1, the row's first
                    ' combo, rebuilds the row's other two combos.
                    column = CInt(Mid(CType(sender, ComboBox).Name, Len(Global.Resources.StringDecoder3.GetString(1261223138) & CStr(row) & Global.Resources.StringDecoder2.Decode(1261223156)) + 1, 1))

                    If column = 1 Then
                        PopulateLayerChoices(_comboBoxes(row * 3 - (2)), _comboBoxes(row * 3 - (1)), _comboBoxes(row * 3 - (0)))
                    End If
                End If

            End If
        End Sub

        Private Sub HideRowControls(ByVal row As Integer) 'remove screen fields from edit screen

            _textBoxes(row * 6 - (5)).Visible = False
            _textBoxes(row * 6 - (4)).Visible = False
            _textBoxes(row * 6 - (3)).Visible = False
            _textBoxes(row * 6 - (2)).Visible = False
            _textBoxes(row * 6 - (1)).Visible = False
            _textBoxes(row * 6 - (0)).Visible = False

            _comboBoxes(row * 3 - (2)).Visible = False
            _comboBoxes(row * 3 - (1)).Visible = False
            _comboBoxes(row * 3 - (0)).Visible = False

            ' Re-enabling the check box here means a row that is shown again starts with an
            ' enabled check box.
            _checkBoxes(row * 1 - (0)).Visible = False
            _checkBoxes(row * 1 - (0)).Enabled = True

            _levelButtons(row * 1 - (0)).Visible = False
        End Sub

        ''' <summary>
        ''' Builds one text box, scales its size and position by intPixelFactor, places it on
        ''' FooterPanel and stores it at index. The array must already be large enough for that
        ''' index.
        ''' </summary>
        Private Sub AddTextBox(ByVal controlName As String, ByVal controlWidth As Integer, ByVal controlHeight As Integer, _
                               ByVal controlTop As Integer, ByVal controlLeft As Integer, ByVal isEnabled As Boolean, _
                               ByVal fontSize As Integer, ByVal boldFlag As String, ByVal maxLength As Integer, ByVal index As Integer)

            'Textbox
            _tempTextBox = New TextBox()
            _tempTextBox.Multiline = True
            _tempTextBox.MaxLength = maxLength
            _tempTextBox.TextAlign = HorizontalAlignment.Right
            _tempTextBox.Name = controlName
            _tempTextBox.Width = controlWidth * SharedState.intPixelFactor
            _tempTextBox.Height = controlHeight * SharedState.intPixelFactor
            _tempTextBox.Top = controlTop * SharedState.intPixelFactor
            _tempTextBox.Left = controlLeft * SharedState.intPixelFactor
            _tempTextBox.Enabled = isEnabled

            ' A boldFlag of "0" selects bold; any other value gives the regular style.
            If boldFlag = "0" Then
                _tempTextBox.Font = New Font(_tempTextBox.Font.Name, fontSize, FontStyle.Bold)
            Else
                _tempTextBox.Font = New Font(_tempTextBox.Font.Name, fontSize, FontStyle.Regular)
            End If

            ' The three TextChanged handlers run in the order they are added, so the font sizing
            ' comes before normalising and number formatting.
            AddHandler _tempTextBox.TextChanged, AddressOf OnTextBoxTextChanged
            AddHandler _tempTextBox.TextChanged, AddressOf OnTextChangedRefresh
            AddHandler _tempTextBox.TextChanged, AddressOf FormatTextBoxes
            AddHandler _tempTextBox.GotFocus, AddressOf UpdateMessagePanel

            ' Only the second box of each row gets this handler, for example index 8 in row 2,
            ' since 8 Mod 6 = 2.
            If index Mod 6 = 2 Then
                AddHandler _tempTextBox.TextChanged, AddressOf OnLevelTextBoxLeave
            End If

            FooterPanel.Controls.Add(_tempTextBox)
            _tempTextBox.BringToFront()
            _tempTextBox.Visible = True
            Cursor.Current = Cursors.WaitCursor
            _textBoxes(index) = _tempTextBox

        End Sub

        Private Sub AddComboBox(ByVal controlName As String, ByVal controlWidth As Integer, ByVal controlHeight As Integer, _
                                ByVal controlTop As Integer, ByVal controlLeft As Integer, ByVal isEnabled As Boolean, _
                                ByVal index As Integer)

            'ComboBox
            _tempComboBox = New ComboBox()
            _tempComboBox.Name = controlName
            _tempComboBox.Width = controlWidth * SharedState.intPixelFactor
            _tempComboBox.Height = controlHeight * SharedState.intPixelFactor
            _tempComboBox.Top = controlTop * SharedState.intPixelFactor
            _tempComboBox.Left = controlLeft * SharedState.intPixelFactor
            _tempComboBox.Enabled = isEnabled
            AddHandler _tempComboBox.SelectedIndexChanged, AddressOf OnComboSelectionChanged
            FooterPanel.Controls.Add(_tempComboBox)
            _tempComboBox.BringToFront()
            _tempComboBox.Visible = True
            ' Only the first combo of each row gets the material items, for example index 4 in row
            ' 2, since 4 Mod 3 = 1.
            If index Mod 3 = 1 Then
                AddMaterialItems(_tempComboBox)
            End If

            Cursor.Current = Cursors.WaitCursor
            _comboBoxes(index) = _tempComboBox

        End Sub

        Private Sub AddCheckBox(ByVal controlName As String, ByVal controlWidth As Integer, ByVal controlHeight As Integer, _
                                ByVal controlTop As Integer, ByVal controlLeft As Integer, ByVal isEnabled As Boolean, _
                                ByVal index As Integer)
            'Checkbox

            _tempCheckBox = New CheckBox()
            _tempCheckBox.Name = controlName
            _tempCheckBox.Width = controlWidth * SharedState.intPixelFactor
            _tempCheckBox.Height = controlHeight * SharedState.intPixelFactor
            _tempCheckBox.Top = controlTop * SharedState.intPixelFactor
            _tempCheckBox.Left = controlLeft * SharedState.intPixelFactor
            _tempCheckBox.Enabled = isEnabled

            FooterPanel.Controls.Add(_tempCheckBox)
            _tempCheckBox.BringToFront()
            _tempCheckBox.Visible = True
            Cursor.Current = Cursors.WaitCursor

            AddHandler _tempCheckBox.GotFocus, AddressOf UpdateMessagePanel

            _checkBoxes(index) = _tempCheckBox

        End Sub

        Private Sub AddButton(ByVal controlName As String, ByVal caption As String, ByVal controlWidth As Integer, _
                              ByVal controlHeight As Integer, ByVal controlTop As Integer, ByVal controlLeft As Integer, ByVal index As Integer)

            'Big Button
            _tempButton = New Button()
            _tempButton.Name = controlName
            _tempButton.Text = caption
            _tempButton.Width = controlWidth * SharedState.intPixelFactor
            _tempButton.Height = controlHeight * SharedState.intPixelFactor
            _tempButton.Top = controlTop * SharedState.intPixelFactor

            _tempButton.Left = controlLeft * SharedState.intPixelFactor

            ' Every level button opens the level editor through one shared Click handler.
            AddHandler _tempButton.Click, AddressOf OpenDrillingLevelEditor
            AddHandler _tempButton.GotFocus, AddressOf UpdateMessagePanel

            FooterPanel.Controls.Add(_tempButton)
            _tempButton.BringToFront()
            _tempButton.Visible = True
            Cursor.Current = Cursors.WaitCursor

            _levelButtons(index) = _tempButton

        End Sub

        ''' <summary>
        ''' Any text change resizes the fonts of the first two boxes of every row, not just the box
        ''' that raised the event.
        ''' </summary>
        Private Sub OnTextBoxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim row As Integer

            If SharedState.blnTextBoxChanged Then
                ' long texts get a smaller font

                row = 1

                ' The index runs 1, 7, 13 and so on, the first box of each row. Text longer than 3
                ' characters gets a 6-point font and shorter text gets 8 points, always bold.
                ' Example: "1234" gets 6 points.
                Do While row <= UBound(_textBoxes)
                    If Len(_textBoxes(row).Text) > 3 Then
                        _textBoxes(row).Font = New Font(_textBoxes(row).Font.Name, 6, FontStyle.Bold)
                    Else
                        _textBoxes(row).Font = New Font(_textBoxes(row).Font.Name, 8, FontStyle.Bold)
                    End If

                    If Len(_textBoxes(row + 1).Text) > 3 Then
                        _textBoxes(row + 1).Font = New Font(_textBoxes(row + 1).Font.Name, 6, FontStyle.Bold)
                    Else
                        _textBoxes(row + 1).Font = New Font(_textBoxes(row + 1).Font.Name, 8, FontStyle.Bold)
                    End If

                    row = row + 6
                Loop

            End If

        End Sub

        Private Sub OnTextChangedRefresh(ByVal sender As Object, ByVal e As System.EventArgs)
            'TextBox Scan Routine

            If SharedState.blnTextBoxChanged Then
                ' Works on the control that has focus inside FooterPanel rather than on the
                ' sender.
                DrillingHelpers.NormalizeTextInput(DrillingHelpers.FindFocusedChild(FooterPanel))
            End If
        End Sub

        Private Sub FormatTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)

            ' Values of 100 and more are replaced; the other values get the normal font.

            Dim row As Integer
            Dim column As Integer

            If SharedState.blnTextBoxChanged Then

                ' The inner loop covers boxes 3 to 6 of each row (row + 2 to row + 5), the same
                ' four that mode "0" shows. It doesn't overlap the boxes sized by
                ' OnTextBoxTextChanged.
                For row = 1 To UBound(_textBoxes) Step 6

                    For column = 2 To 5
                        ' The text "A" and text that is not a number are left alone and not
                        ' converted.
                        If _textBoxes(row + column).Text <> "A" AndAlso IsNumeric(_textBoxes(row + column).Text) Then

                            If CInt(_textBoxes(row + column).Text) < 100 Then
                                _textBoxes(row + column).Font = New Font(_textBoxes(row + column).Font.Name, 8, FontStyle.Regular)
                            Else
                                ' Example: "150" becomes "0" with a 6-point font. Assigning Text
                                ' raises TextChanged again, so all handlers run once more before
                                ' the font line below.
                                _textBoxes(row + column).Text = "0"
                                _textBoxes(row + column).Font = New Font(_textBoxes(row + column).Font.Name, 6, FontStyle.Regular)
                            End If

                        End If
                    Next

                Next

            End If

        End Sub

        ''' <summary>
        ''' The project name is checked first, and the drilling levels are checked only when the
        ''' name passes. The result is False as soon as either check fails.
        ''' </summary>
        Private Function ValidateEntries() As Boolean

            Dim isValid As Boolean

            isValid = True

            If ValidateProjectName() = False Then
                isValid = False
            End If

            If isValid Then
                If ValidateDrillingLevels() = False Then
                    isValid = False
                End If
            End If

            Return isValid

        End Function

    End Class
End Namespace

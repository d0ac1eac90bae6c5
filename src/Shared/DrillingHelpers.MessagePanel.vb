Imports Microsoft.WindowsCE.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.Win32


Namespace [Shared]
Partial Module DrillingHelpers

#Region "Beep"


#End Region

#Region "mbox()"
    ''' <summary>
    ''' Returns as soon as the panel is built and does not wait for a click. Callers learn which
    ''' button was pressed later, through _dialogResult. The panel's height and the button row both
    ''' grow by 14 units for each wrapped line.
    ''' </summary>
    Public Sub ShowWrappedMessage(ByVal targetForm As Form, ByVal message As String, ByVal buttons As String, _
                     ByVal title As String)

        Dim panelFound As Boolean
        Dim wrapPos, position, lineIndex As Integer

        ' The maximum number of characters per wrapped line. The 14-unit row height used in the
        ' layout below assumes this wrapping.
        Dim lineWidth As Integer = 30 'line width
        position = 0
        Dim lineLength As Integer = 0
        Dim lineCount As Integer = 1
        Dim messageText As String
        ' Index 0 is never filled because lines start at 1. That makes UBound(lines) equal to the
        ' line count, which the layout arithmetic relies on.
        Dim lines(1) As String
        Do While position <= Len(message)
            position = position + 1
            If lineLength < lineWidth Then
                lineLength = lineLength + 1
                lines(lineCount) = lines(lineCount) + Mid(message, position, 1)
                ' When a line has just filled and the next character does not equal this decoded
                ' value, it looks back for a break character. If one is found at column 25, the
                ' line keeps columns 1–25 and position moves back 5, so those characters start the
                ' next line.
                If lineLength = lineWidth And Mid(message, position + 1, 1) <> [Shared].StringDecryptor.DecodeString(1261222949) Then
                    For wrapPos = lineWidth To 1 Step -1
                        If Mid(lines(lineCount), wrapPos, 1) = [Shared].StringDecoder2.DecodeString(490695136) Then
                            lines(lineCount) = Mid(lines(lineCount), 1, wrapPos)
                            position = position - (lineWidth - wrapPos)
                            Exit For
                        End If
                    Next
                End If
                ' When a line is exactly full and the next character equals this decoded value,
                ' that character is skipped so it does not open the next line.
                If lineLength = lineWidth And Mid(message, position + 1, 1) = Resources.StringDecoder2.Decode(1261222967) Then position = position + 1
            ElseIf position < Len(message) Then
                lineLength = 0
                position = position - 1
                lineCount = lineCount + 1
                ReDim Preserve lines(lineCount)
            End If
        Loop

        ' Builds the label text from a decoded prefix, then wraps each line in decoded separators.
        messageText = Resources.StringDecoder2.Decode(1261222927)
        For lineIndex = 1 To UBound(lines)
            messageText = messageText & Resources.StringDecoder2.Decode(1261223898) & lines(lineIndex) & [Shared].StringDecoder.Decode(490695109)
        Next

        panelFound = False
        ' For Each typed As Panel throws InvalidCastException as soon as the form holds a control
        ' that is not a Panel. The Catch then repeats the name search over plain Controls.
        Try
            For Each existingPanel As Panel In targetForm.Controls
                If existingPanel.Name = [Shared].StringDecoder2.DecodeString(490695367) Then
                    panelFound = True
                End If
            Next
        Catch ex As Exception
            For Each existingControl As Control In targetForm.Controls
                If existingControl.Name = [Shared].StringDecoder3.DecodeString(490695412) Then
                    panelFound = True
                End If
            Next
        End Try

        ' Each call adds a new panel to the form. Layout numbers are design units multiplied by
        ' intPixelFactor. With 3 lines the height is (69 + 42) = 111 units.
        Dim myPanel As New Panel
        myPanel.Name = targetForm.Name & Resources.StringDecoder.GetString(1261223422)
        myPanel.Width = 220 * [Shared].SharedState.intPixelFactor
        myPanel.Height = (69 + (14 * UBound(lines))) * [Shared].SharedState.intPixelFactor
        myPanel.Top = 50 * [Shared].SharedState.intPixelFactor
        myPanel.Left = 10 * [Shared].SharedState.intPixelFactor
        myPanel.Enabled = True
        targetForm.Controls.Add(myPanel)
        ' The new panel is found again by the name it was just given and stored in
        ' SharedState.MessagePanel; the labels and buttons below go onto it. If several controls
        ' share the name the last match wins.
        Try
            For Each candidatePanel As Panel In targetForm.Controls
                If candidatePanel.Name = targetForm.Name & Resources.StringDecoder.GetString(1261223422) Then
                    [Shared].SharedState.MessagePanel = candidatePanel
                End If
            Next
        Catch ex As Exception
            For Each candidateControl As Control In targetForm.Controls
                If candidateControl.Name = targetForm.Name & Resources.StringDecoder.GetString(1261223422) Then
                    [Shared].SharedState.MessagePanel = candidateControl
                End If
            Next
        End Try

        [Shared].SharedState.MessagePanel.BringToFront()
        [Shared].SharedState.MessagePanel.Visible = True

        ' A black strip across the top 25 units. Together with the 1-unit insets of the coloured
        ' labels, it draws a border around the header.
        Dim myLabelBack As New Label
        myLabelBack.Name = [Shared].StringDecoder3.DecodeString(490695415)
        myLabelBack.Width = 220 * [Shared].SharedState.intPixelFactor
        myLabelBack.Height = 25 * [Shared].SharedState.intPixelFactor
        myLabelBack.Top = 0
        myLabelBack.Left = 0
        myLabelBack.Enabled = True
        myLabelBack.BackColor = Color.Black
        [Shared].SharedState.MessagePanel.Controls.Add(myLabelBack)
        myLabelBack.BringToFront()
        myLabelBack.Visible = True

        ' A 5-unit coloured band at the top of the header, directly above the title label.
        Dim myLabelHeaderBand As New Label
        myLabelHeaderBand.Name = [Shared].StringDecoder2.DecodeString(490695366)
        myLabelHeaderBand.Width = 218 * [Shared].SharedState.intPixelFactor
        myLabelHeaderBand.Height = 5 * [Shared].SharedState.intPixelFactor
        myLabelHeaderBand.Top = 1 * [Shared].SharedState.intPixelFactor
        myLabelHeaderBand.Left = 1 * [Shared].SharedState.intPixelFactor
        myLabelHeaderBand.Enabled = True
        myLabelHeaderBand.BackColor = Color.FromArgb(0, 128, 255)
        [Shared].SharedState.MessagePanel.Controls.Add(myLabelHeaderBand)
        myLabelHeaderBand.BringToFront()
        myLabelHeaderBand.Visible = True

        Dim myLabelTitle As New Label
        myLabelTitle.Name = [Shared].StringDecoder2.DecodeString(490695361)
        myLabelTitle.Width = 218 * [Shared].SharedState.intPixelFactor
        myLabelTitle.Height = 18 * [Shared].SharedState.intPixelFactor
        myLabelTitle.Top = 6 * [Shared].SharedState.intPixelFactor
        myLabelTitle.Left = 1 * [Shared].SharedState.intPixelFactor
        myLabelTitle.Enabled = True
        myLabelTitle.BackColor = Color.FromArgb(0, 128, 255)
        myLabelTitle.Font = New Font(myLabelTitle.Font.Name, 9, FontStyle.Bold)
        myLabelTitle.ForeColor = Color.White
        myLabelTitle.Text = Resources.StringDecoder.GetString(1261223373) & title
        [Shared].SharedState.MessagePanel.Controls.Add(myLabelTitle)
        myLabelTitle.BringToFront()
        myLabelTitle.Visible = True

        ' A black background from unit 25 down to the panel bottom (25 + 44 + 14n = 69 + 14n). The
        ' white message label sits 1 unit inside it on each side, leaving a thin black frame.
        Dim myLabelBackOne As New Label
        myLabelBackOne.Name = [Shared].StringDecoder2.DecodeString(490695360)
        myLabelBackOne.Width = 220 * [Shared].SharedState.intPixelFactor
        myLabelBackOne.Height = (44 + (14 * UBound(lines))) * [Shared].SharedState.intPixelFactor
        myLabelBackOne.Top = 25 * [Shared].SharedState.intPixelFactor
        myLabelBackOne.Left = 0
        myLabelBackOne.Enabled = True
        myLabelBackOne.BackColor = Color.Black
        [Shared].SharedState.MessagePanel.Controls.Add(myLabelBackOne)
        myLabelBackOne.BringToFront()
        myLabelBackOne.Visible = True

        Dim myLabelMessageBack As New Label
        myLabelMessageBack.Name = Resources.StringDecoder2.Decode(1261223909)
        myLabelMessageBack.Width = 218 * [Shared].SharedState.intPixelFactor
        ' Starts at 15, so the label overlaps the lower header. It ends at 68 + 14n, one unit
        ' above the panel bottom.
        myLabelMessageBack.Height = (53 + (14 * UBound(lines))) * [Shared].SharedState.intPixelFactor
        myLabelMessageBack.Top = 15 * [Shared].SharedState.intPixelFactor
        myLabelMessageBack.Left = 1 * [Shared].SharedState.intPixelFactor
        myLabelMessageBack.Enabled = True
        myLabelMessageBack.BackColor = Color.White
        myLabelMessageBack.Font = New Font(myLabelMessageBack.Font.Name, 9, FontStyle.Regular)
        myLabelMessageBack.ForeColor = Color.Black
        myLabelMessageBack.Text = messageText
        [Shared].SharedState.MessagePanel.Controls.Add(myLabelMessageBack)
        myLabelMessageBack.BringToFront()
        myLabelMessageBack.Visible = True
        ' The message label was added after the header labels and overlaps them. Bringing the
        ' header labels forward again keeps the title visible above it.
        myLabelBack.BringToFront()
        myLabelHeaderBand.BringToFront()
        myLabelTitle.BringToFront()

        Dim myButtonYes As New Button
        myButtonYes.Name = Resources.CharTable.Decrypt(1261223697)
        myButtonYes.Width = 61 * [Shared].SharedState.intPixelFactor
        myButtonYes.Height = 25 * [Shared].SharedState.intPixelFactor
        ' All three buttons share this row, at 36 + 14n units, ending 25 units lower and inside
        ' the message area. Their left edges are 10, 79 and 148, each 61 units wide.
        myButtonYes.Top = (36 + (14 * UBound(lines))) * [Shared].SharedState.intPixelFactor
        myButtonYes.Left = 10 * [Shared].SharedState.intPixelFactor
        myButtonYes.Enabled = True
        myButtonYes.Font = New Font(myButtonYes.Font.Name, 9, FontStyle.Bold)
        myButtonYes.Text = Resources.StringDecoder2.Decode(1261223908)
        ' The first button reports 6, the second (myButtonNo) reports 7, and the third
        ' (myButtonCancel) reports 2.
        AddHandler myButtonYes.Click, AddressOf OnYesClick
        [Shared].SharedState.MessagePanel.Controls.Add(myButtonYes)
        myButtonYes.BringToFront()
        _defaultButton = myButtonYes

        Dim myButtonNo As New Button
        myButtonNo.Name = [Shared].StringDecoder2.DecodeString(490695363)
        myButtonNo.Width = 61 * [Shared].SharedState.intPixelFactor
        myButtonNo.Height = 25 * [Shared].SharedState.intPixelFactor
        myButtonNo.Top = (36 + (14 * UBound(lines))) * [Shared].SharedState.intPixelFactor
        myButtonNo.Left = 79 * [Shared].SharedState.intPixelFactor
        myButtonNo.Enabled = True
        ' Reuses the first button's font family so all three buttons match.
        myButtonNo.Font = New Font(myButtonYes.Font.Name, 9, FontStyle.Bold)
        myButtonNo.Text = [Shared].StringDecryptor.DecodeString(1261223686)
        AddHandler myButtonNo.Click, AddressOf OnNoClick
        [Shared].SharedState.MessagePanel.Controls.Add(myButtonNo)
        myButtonNo.BringToFront()
        myButtonNo.Visible = True

        Dim myButtonCancel As New Button
        myButtonCancel.Name = [Shared].StringDecoder3.DecodeString(490695414)
        myButtonCancel.Width = 61 * [Shared].SharedState.intPixelFactor
        myButtonCancel.Height = 25 * [Shared].SharedState.intPixelFactor
        myButtonCancel.Top = (36 + (14 * UBound(lines))) * [Shared].SharedState.intPixelFactor
        myButtonCancel.Left = 148 * [Shared].SharedState.intPixelFactor
        myButtonCancel.Enabled = True
        myButtonCancel.Font = New Font(myButtonYes.Font.Name, 9, FontStyle.Bold)
        myButtonCancel.Text = Resources.StringDecoder3.GetString(1261223686)
        AddHandler myButtonCancel.Click, AddressOf OnCancelClick
        [Shared].SharedState.MessagePanel.Controls.Add(myButtonCancel)
        myButtonCancel.BringToFront()
        ' The third button is shown only when the buttons argument equals this decoded value;
        ' otherwise only two buttons appear.
        If buttons = [Shared].StringDecryptor.DecodeString(1261223017) Then
            myButtonCancel.Visible = True
        Else
            myButtonCancel.Visible = False
        End If

        myButtonYes.Focus()
    End Sub

    Private Sub OnYesClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _dialogResult = DialogResult.Yes
    End Sub

    Private Sub OnNoClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _dialogResult = DialogResult.No
    End Sub

    Private Sub OnCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _dialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The messagePanel argument is not read. This requires ShowWrappedMessage to have run at least
    ''' once, because _defaultButton is Nothing before then.
    ''' </summary>
    Public Sub FocusOkButton(ByVal messagePanel As Panel)
        _defaultButton.Focus()
    End Sub

#End Region

#Region "Sub DisableMenuItems()"

    ''' <summary>
    ''' Disables only the direct children of each menu. The two menu items themselves and any nested
    ''' submenu entries keep their state.
    ''' </summary>
    Public Sub DisableMenuItems(ByVal firstMenu As MenuItem, ByVal secondMenu As MenuItem)

        Dim firstItem As MenuItem
        For Each firstItem In firstMenu.MenuItems
            firstItem.Enabled = False
        Next

        Dim secondItem As MenuItem
        For Each secondItem In secondMenu.MenuItems
            secondItem.Enabled = False
        Next

    End Sub

#End Region

#Region "Sub EnableMenuItems()"

    ''' <summary>
    ''' Mirror of DisableMenuItems: it re-enables only the direct children of both menus.
    ''' </summary>
    Public Sub EnableMenuItems(ByVal firstMenu As MenuItem, ByVal secondMenu As MenuItem)

        Dim firstItem As MenuItem
        For Each firstItem In firstMenu.MenuItems
            firstItem.Enabled = True
        Next

        Dim secondItem As MenuItem
        For Each secondItem In secondMenu.MenuItems
            secondItem.Enabled = True
        Next

    End Sub

#End Region

#Region "Sub ToggleBarcodeChecksum()"

    'barcode Checksum

    Public Sub ToggleBarcodeChecksum(ByVal checksumMenu As MenuItem, ByVal toggle As Boolean)
        ' OpenSubKey returns Nothing when a key is absent, so these parent keys must already
        ' exist. This runs before On Error Resume Next, so a failure here propagates to the
        ' caller. CreateSubKey opens the child key if present and creates it otherwise.
        Dim mainKey As RegistryKey = Registry.LocalMachine.OpenSubKey(Resources.StringDecoder.GetString(1261223675), True).CreateSubKey([Shared].StringDecoder3.DecodeString(490695499))
        Dim barcodeKey As RegistryKey = Registry.LocalMachine.OpenSubKey([Shared].StringDecryptor.DecodeString(1261223647), True).CreateSubKey(Resources.CharTable.Decrypt(1261223676))

        'barcode 39
        On Error Resume Next

        ' If the value is missing, ToString fails and On Error Resume Next skips the line, so the
        ' setting keeps its previous in-memory value. This error mode stays in force for the rest
        ' of the Sub.
        [Shared].SharedState.strBarcode39Checksum = barcodeKey.GetValue(Resources.StringDecoder.GetString(1261223876)).ToString
        mainKey.Close()
        barcodeKey.Close()

        ' Any stored text other than the two accepted values is replaced by a decoded default
        ' before use.
        If [Shared].SharedState.strBarcode39Checksum <> Resources.StringDecoder.GetString(1261223879) And _
            [Shared].SharedState.strBarcode39Checksum <> [Shared].StringDecryptor.DecodeString(1261223152) Then
            [Shared].SharedState.strBarcode39Checksum = [Shared].StringDecoder2.DecodeString(490695509)
        End If

        'text
        If toggle = False Then
            ' With toggle False, only the menu caption is refreshed from the current setting and
            ' the registry is not written.
            If [Shared].SharedState.strBarcode39Checksum = Resources.StringDecoder3.GetString(1261223135) Then
                checksumMenu.Text = Resources.StringDecoder2.Decode(1261223911) 'enabled
            Else
                checksumMenu.Text = Resources.CharTable.Decrypt(1261223696) 'disabled
            End If
            Exit Sub
        End If

        'change
        If [Shared].SharedState.strBarcode39Checksum = Resources.StringDecoder.GetString(1261223879) Then
            [Shared].SharedState.strBarcode39Checksum = Resources.StringDecoder2.Decode(1261223166)
            checksumMenu.Text = Resources.CharTable.Decrypt(1261223696) 'disabled
        Else
            [Shared].SharedState.strBarcode39Checksum = Resources.StringDecoder3.GetString(1261223135)
            checksumMenu.Text = [Shared].StringDecryptor.DecodeString(1261223200) 'enabled
        End If

        ' The wait cursor covers the registry write. Because errors are skipped from here on, a
        ' failing open or SetValue still reaches the line that restores the default cursor.
        Cursor.Current = Cursors.WaitCursor
        Dim mainKeyWrite As RegistryKey = Registry.LocalMachine.OpenSubKey(Resources.StringDecoder2.Decode(1261223600), True).CreateSubKey([Shared].StringDecoder2.DecodeString(490695485))
        Dim barcodeKeyWrite As RegistryKey = Registry.LocalMachine.OpenSubKey(Resources.CharTable.Decrypt(1261223703), True).CreateSubKey([Shared].StringDecoder.Decode(490695179))
        'barcode 39

        On Error Resume Next
        barcodeKeyWrite.SetValue([Shared].StringDecoder.Decode(490695173), [Shared].SharedState.strBarcode39Checksum)
        mainKeyWrite.Close()
        barcodeKeyWrite.Close()
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "Sub HandleChecksumKeyPress()"

    Public Sub HandleChecksumKeyPress(ByVal barcodeTextBox As TextBox, ByVal e As KeyPressEventArgs)

        ' Keys are ignored unless the text box has focus, so other controls sharing the handler
        ' are unaffected.
        If barcodeTextBox.Focused = False Then Exit Sub

        ' Characters above 32 are appended by hand and marked handled, so scanned text always
        ' grows at the end whatever the caret position. Space and control keys such as Backspace
        ' fall through to normal handling.
        If Asc(e.KeyChar) > 32 Then
            e.Handled = True
            barcodeTextBox.Text = barcodeTextBox.Text & e.KeyChar
        End If

        ' Enter ends a scan. The text is trimmed and, only when the checksum setting holds this
        ' value, the check character is verified and removed.
        If Asc(e.KeyChar) = 13 Then
            'remove all leading and trailing spaces in textbox:
            barcodeTextBox.Text = Trim(barcodeTextBox.Text)
            e.Handled = True
            If [Shared].SharedState.strBarcode39Checksum = Resources.StringDecoder3.GetString(1261223135) Then
                barcodeTextBox.Text = StripCode39Checksum(barcodeTextBox.Text)
            End If
        End If

        ' Moves the caret to the end after text was replaced, keeping later appended characters in
        ' order.
        barcodeTextBox.Select(barcodeTextBox.Text.Length, 0)
    End Sub

    Public Function StripCode39Checksum(ByVal value As String) As String

        Dim checkDigit As Integer
        Dim total As Integer
        Dim index As Integer

        ' Sets the default return value, so the skip path and the mismatch path both return the
        ' input unchanged.
        StripCode39Checksum = value
        If value <> [Shared].StringDecoder2.DecodeString(490695055) Then
            total = 0
            ' Sums the mapped values of every character except the last. A one-character value
            ' skips the loop, so its only character must map to 0.
            For index = 1 To Len(value) - 1
                total = total + MapCodeToNumber(Mid(value, index, 1))
            Next

            ' Code 39 uses a mod 43 check: a total of 100 gives 100 mod 43 = 14, so the final
            ' character must map to 14.
            checkDigit = total Mod 43

            ' On a mismatch the user sees a message box and the check character stays in the
            ' returned text. On a match, the value is returned without its last character.
            If MapCodeToNumber(Mid(value, Len(value), 1)) <> checkDigit Then
                MsgBox(Resources.StringDecoder2.Decode(1261223910), MsgBoxStyle.Information, [Shared].SharedState.strDialogTitle)
            Else
                Return Mid(value, 1, Len(value) - 1)
            End If
        End If
    End Function

#End Region

End Module
End Namespace

Namespace [Shared]
Partial Module DrillingHelpers

  ''' <summary>
  ''' Three cases. An exact match on one fixed value gives a fixed result. If
  ''' NormalizeFileName(code) equals a second value, the first character of code is replaced by a
  ''' prefix. Otherwise the prefix is put in front of the whole code.
  ''' </summary>
  Public Function ExpandLeadingCode(ByVal code As String) As String
    If code = Resources.StringDecoder3.GetString(1261222982) Then
      ExpandLeadingCode = Resources.StringDecoder.GetString(1261222976)
    ElseIf NormalizeFileName(code) = StringDecoder3.DecodeString(490694915) Then
      ExpandLeadingCode = Resources.CharTable.Decrypt(1261223084) + Mid(code, 2, Len(code))
    Else
      ExpandLeadingCode = StringDecoder.Decode(490694698) + code
    End If
  End Function

  ''' <summary>
  ''' Same three-way pattern as ExpandLeadingCode, built from a different set of strings.
  ''' </summary>
  Public Function ExpandLeadingMarker(ByVal code As String) As String
    If code = Resources.StringDecoder.GetString(1261222976) Then
      ExpandLeadingMarker = Resources.CharTable.Decrypt(1261222980)
    ElseIf NormalizeFileName(code) = StringDecoder.Decode(490694987) Then
      ExpandLeadingMarker = Resources.StringDecoder2.Decode(1261223264) + Mid(code, 2, Len(code))
    Else
      ExpandLeadingMarker = StringDecoder2.DecodeString(490694665) + code
    End If
  End Function

  ''' <summary>
  ''' Picks a prefix by exact text length from 0 to 5. For example "AB" has length 2, so the Case 2
  ''' prefix goes in front of "AB". Any text longer than 5 characters gives one fixed string, and
  ''' the input text is dropped.
  ''' </summary>
  Public Function BuildLengthTag(ByVal text As String) As String
    Select Case Len(text)
      Case 3
        BuildLengthTag = StringDecoder3.DecodeString(490695420) + text
      Case 2
        BuildLengthTag = Resources.StringDecoder.GetString(1261223736) + text
      Case 4
        BuildLengthTag = StringDecryptor.DecodeString(1261222978) + text
      Case 1
        BuildLengthTag = StringDecoder2.DecodeString(490695373) + text
      Case 5
        BuildLengthTag = Resources.CharTable.Decrypt(1261222980) + text
      Case 0
        BuildLengthTag = Resources.StringDecoder2.Decode(1261223903) + text
      Case Else
        BuildLengthTag = Resources.StringDecoder2.Decode(1261222983)
    End Select
  End Function

#Region "Functions For Screen Resizing"

  ''' <summary>
  ''' blnLocalSipStatusChanged is False while the layout changes and True when it ends. It is set
  ''' back to True even when blnTextBoxChanged is False and nothing else runs.
  ''' </summary>
  Public Sub EnableSipLayout(ByVal frm As Form, ByVal pnl As Panel) 'open keyboard and show the panel with the sip
    blnLocalSipStatusChanged = False
    If blnTextBoxChanged = True Then
      ' Enabling the input panel first matters, because FitPanelToDesktop chooses its branch from
      ' SIP.Enabled.
      My.Forms.MainForm.SIP.Enabled = True
      FitPanelToDesktop(frm, pnl)
      ScrollToFocusedTextBox(frm, pnl)
    End If
    blnLocalSipStatusChanged = True
  End Sub

  Public Sub CollapseSipPanel(ByVal frm As Form, ByVal pnl As Panel) 'close keyboard and hide panel with sip
    blnLocalSipStatusChanged = False
    ' The width is reset before the panel is disabled. FitPanelToDesktop then takes its Enabled =
    ' False branch and restores the full form height.
    pnl.Width = 240 * intPixelFactor
    My.Forms.MainForm.SIP.Enabled = False
    FitPanelToDesktop(frm, pnl)
    blnLocalSipStatusChanged = True
  End Sub

  ''' <summary>
  ''' The two Ifs test opposite values of the same property, and nothing between them changes it, so
  ''' exactly one branch runs.
  ''' </summary>
  Public Sub FitPanelToDesktop(ByVal frm As Form, ByVal pnl As Panel) 'geometry of the panel
    If My.Forms.MainForm.SIP.Enabled = True Then
      pnl.Height = My.Forms.MainForm.SIP.VisibleDesktop.Height
      pnl.AutoScroll = True
      pnl.AutoScroll = True
    End If
    If My.Forms.MainForm.SIP.Enabled = False Then
      ' Scrolling back to the top before the panel regains the form's height leaves the content at
      ' its unscrolled origin.
      pnl.AutoScrollPosition = New Point(0, 0)
      pnl.Height = frm.Height
    End If
  End Sub

  ''' <summary>
  ''' Only direct child TextBoxes of pnl are checked. A focused one whose Y is greater than 110 *
  ''' intPixelFactor (220 when the factor is 2) is scrolled to the top of the panel. Higher
  ''' TextBoxes leave the scroll unchanged.
  ''' </summary>
  Public Sub ScrollToFocusedTextBox(ByVal frm As Form, ByVal pnl As Panel) 'if focus and enabled and below the listview
    For Each ctl As Control In pnl.Controls
      If TypeOf ctl Is TextBox Then
        If ctl.Focused = True And ctl.Location.Y > 110 * intPixelFactor Then
          pnl.AutoScrollPosition = New Point(0, ctl.Location.Y)
        End If
      End If
    Next
  End Sub
#End Region

#Region "Functions For Screen Resizing with Scrollbar"


  Public Sub ExpandSipPanel(ByVal frm As Form, ByVal pnl As Panel, ByVal panelHeight As Integer) 'open keyboard and show the panel with the sip with scrollbar
    blnLocalSipStatusChanged = False
    If blnTextBoxChanged = True Then
      My.Forms.MainForm.SIP.Enabled = True
      ' The panel is widened to 280 units while its height is set and the focused box is scrolled
      ' into view, then narrowed to 240. CollapsePanelToHeight uses 224.
      pnl.Width = 280 * intPixelFactor
      SetPanelHeight(frm, pnl, panelHeight)
      ScrollFocusedTextBoxIntoView(frm, pnl)
      pnl.Width = 240 * intPixelFactor
    End If
    blnLocalSipStatusChanged = True
  End Sub

  Public Sub CollapsePanelToHeight(ByVal frm As Form, ByVal pnl As Panel, ByVal panelHeight As Integer) 'close keyboard and hide Panel with sip with scrollbar
    blnLocalSipStatusChanged = False
    My.Forms.MainForm.SIP.Enabled = False
    SetPanelHeight(frm, pnl, panelHeight)
    pnl.Width = 224 * intPixelFactor
    blnLocalSipStatusChanged = True
  End Sub

  ''' <summary>
  ''' Like FitPanelToDesktop, but when the keyboard is closed the height is panelHeight scaled by
  ''' intPixelFactor, not the form height. For example, 200 with factor 2 gives 400.
  ''' </summary>
  Public Sub SetPanelHeight(ByVal frm As Form, ByVal pnl As Panel, ByVal panelHeight As Integer) 'ganze Liste-Panel
    If My.Forms.MainForm.SIP.Enabled = True Then
      pnl.Height = My.Forms.MainForm.SIP.VisibleDesktop.Height
      pnl.AutoScroll = True
    End If
    If My.Forms.MainForm.SIP.Enabled = False Then
      pnl.AutoScrollPosition = New Point(0, 0)
      pnl.Height = panelHeight * intPixelFactor
    End If
  End Sub

  Public Sub ScrollFocusedTextBoxIntoView(ByVal frm As Form, ByVal pnl As Panel) 'if focus and enabled and below the listview
    For Each ctl As Control In pnl.Controls
      If TypeOf ctl Is TextBox Then
        If ctl.Focused = True And ctl.Location.Y > 110 * intPixelFactor Then
          pnl.AutoScrollPosition = New Point(0, ctl.Location.Y)
        End If
      End If
    Next
  End Sub
#End Region

#Region "Functions For enabling/disabling_checked, total count of checkboxes/each column"
  ''' <summary>
  ''' Only direct children are affected. CheckBoxes inside nested containers are left alone.
  ''' </summary>
  Public Sub DisableAndUncheckCheckBoxes(ByVal container As Control) 'disable chk box
    For Each ctl As Control In container.Controls
      If TypeOf ctl Is CheckBox Then
        CType(ctl, CheckBox).Enabled = False
        CType(ctl, CheckBox).Checked = False
      End If
    Next
  End Sub

  ''' <summary>
  ''' Only Enabled changes. Checked states stay as DisableAndUncheckCheckBoxes or the user left
  ''' them.
  ''' </summary>
  Public Sub EnableCheckBoxes(ByVal container As Control) 'enable chk box
    For Each ctl As Control In container.Controls
      If TypeOf ctl Is CheckBox Then
        CType(ctl, CheckBox).Enabled = True
      End If
    Next
  End Sub

  Public Function AnyCheckBoxChecked(ByVal container As Control) As Boolean 'true if a CheckBox is checked
    AnyCheckBoxChecked = False
    For Each ctl As Control In container.Controls
      If TypeOf ctl Is CheckBox AndAlso DirectCast(ctl, CheckBox).Checked Then
        AnyCheckBoxChecked = True
        Exit For
      End If
    Next
  End Function

  ''' <summary>
  ''' boxes is a 1-based grid in row order, with columns boxes per row, and element 0 is never read.
  ''' The clicked box is found by Name. Mode 1 then unchecks every other box in its row. Mode 2
  ''' clears the whole row, including the clicked box, once three are checked. Any other mode does
  ''' nothing.
  ''' </summary>
  Public Sub ResetCheckBoxPage(ByVal boxes As CheckBox(), ByVal sender As Object, ByVal columns As Integer, ByVal mode As Integer)
    Dim clicked As CheckBox = CType(sender, CheckBox)
    For index As Integer = 1 To boxes.Length - 1
      If Not boxes(index) Is Nothing Then
        If boxes(index).Name = clicked.Name Then
          Dim row As Integer
          ' row is index divided by columns, rounded up. With 7 columns, index 9 gives 9 Mod 7 = 2
          ' and (9 - 2) / 7 + 1 = 2. Index 14 gives 14 Mod 7 = 0, so 14 / 7 = 2.
          If index Mod columns = 0 Then
            row = CInt((index - index Mod columns) / columns)
          Else
            row = CInt((index - index Mod columns) / columns + 1)
          End If
          If mode = 1 Then
            ' Row 2 with 7 columns covers indexes 8 to 14.
            Dim firstIndex As Integer = row * columns - columns + 1
            Dim lastIndex As Integer = row * columns
            For other As Integer = firstIndex To lastIndex
              If index <> other And Not boxes(other) Is Nothing Then
                boxes(other).Checked = False
              End If
            Next
            Exit For
          ElseIf mode = 2 Then
            Dim checkedCount As Integer = 0
            Dim firstIndex As Integer = row * columns - columns + 1
            Dim lastIndex As Integer = row * columns
            ' Unlike mode 1, this loop does not skip Nothing entries, so every box in the row must
            ' exist. The count goes left to right, and the reset happens as soon as the third
            ' checked box is reached.
            For other As Integer = firstIndex To lastIndex
              If boxes(other).Checked Then
                checkedCount = checkedCount + 1
              End If
              If checkedCount >= 3 Then
                Dim resetFirst As Integer = row * columns - columns + 1
                Dim resetLast As Integer = row * columns
                For resetIndex As Integer = resetFirst To resetLast
                  boxes(resetIndex).Checked = False
                Next
                Exit For
              End If
            Next
          End If
        End If
      End If
    Next
  End Sub

  ''' <summary>
  ''' labels is 1-based with one entry per row. Each recognised value checks the box in column 1, 2,
  ''' 3, 4, 6 or 7 of that row, and column 5 is never set. Nothing is unchecked, and a row with no
  ''' matching label is left as it was. The same array object that came in is changed and returned.
  ''' </summary>
  Public Function CheckMatchingBoxes(ByVal labels() As String, ByVal boxes() As CheckBox, ByVal rows As Integer, ByVal columns As Integer) As CheckBox()

    For row As Integer = 1 To rows
      If labels(row) = StringDecryptor.DecodeString(1261223800) Then
        boxes(row * columns - columns + 1).Checked = True
      End If
      If labels(row) = Resources.StringDecoder3.GetString(1261223802) Then
        boxes(row * columns - columns + 2).Checked = True
      End If
      If labels(row) = Resources.StringDecoder.GetString(1261223739) Then
        boxes(row * columns - columns + 3).Checked = True
      End If
      If labels(row) = Resources.CharTable.Decrypt(1261223688) Then
        boxes(row * columns - columns + 4).Checked = True
      End If
      If labels(row) = Resources.StringDecoder2.Decode(1261223902) Then
        boxes(row * columns - columns + 6).Checked = True
      End If
      If labels(row) = StringDecoder3.DecodeString(490695423) Then
        boxes(row * columns - columns + 7).Checked = True
      End If
    Next
    Return boxes
  End Function

  Public Function CollectCheckedLabels(ByVal boxes() As CheckBox, ByVal rows As Integer, ByVal columns As Integer) As String()
    ' Dim labels(rows) makes rows + 1 elements, so index 0 stays unused and matches the 1-based
    ' rows.
    Dim labels(rows) As String
    For row As Integer = 1 To rows 'row
      For col As Integer = 1 To columns 'col

        ' A missing box writes a fallback value but does not stop the scan, so a checked box
        ' further right in the row still replaces it. A row with no checked box and no missing box
        ' stays Nothing.
        If boxes(row * columns - columns + col) Is Nothing Then
          labels(row) = StringDecoder2.DecodeString(490695055)
        ElseIf col = 1 And boxes(row * columns - columns + col).Checked = True Then
          labels(row) = StringDecoder3.DecodeString(490695422)
          Exit For
        ElseIf col = 2 And boxes(row * columns - columns + col).Checked = True Then
          labels(row) = Resources.StringDecoder3.GetString(1261223802)
          Exit For
        ElseIf col = 3 And boxes(row * columns - columns + col).Checked = True Then
          labels(row) = StringDecoder3.DecodeString(490695417)
          Exit For
        ElseIf col = 4 And boxes(row * columns - columns + col).Checked = True Then
          labels(row) = StringDecoder.Decode(490695180)
          Exit For
        ElseIf col = 6 And boxes(row * columns - columns + col).Checked = True Then
          labels(row) = StringDecoder2.DecodeString(490695374)
          Exit For
        ElseIf col = 7 And boxes(row * columns - columns + col).Checked = True Then
          labels(row) = StringDecryptor.DecodeString(1261223803)
          Exit For
        End If
      Next
    Next
    Return labels
  End Function

  ''' <summary>
  ''' Returns the same fixed string on every call.
  ''' </summary>
  Public Function GetLabelText() As String
    GetLabelText = StringDecoder.Decode(490695183)
  End Function
#End Region
End Module
End Namespace

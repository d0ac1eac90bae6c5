Option Explicit On

Imports [Shared]

Namespace EvraNo
Partial Public Class BatchPlanForm
    Inherits Form


    ''' <summary>
    ''' Runs a fixed chain of checks, each guarded by the result so far. The first failing check
    ''' shows its warning, moves focus (on some checks switching the tab first), and sets the result
    ''' to False, which skips every later check. The result stays True only when all of them pass.
    ''' </summary>
    Private Function ValidateFields() As Boolean

        Dim intEntered, intRequired As Integer

        ValidateFields = True
        _savedText = ProtocolCombo.Text

        If ValidateFields Then
            ' Each side joins two text boxes between decoded prefix and suffix strings into one
            ' number string and parses it with ParseNumber, passing -1 as the second argument. The
            ' check fails when the Eighth/Ninth value is below the Sixth/Seventh value; for
            ' example 2 against 5 fails, while 5 against 5 passes.
            If DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(StringDecryptor.DecodeString(1261222979), EighthTextBox.Text, NinthTextBox.Text, Resources.CharTable.Decrypt(1261222980)), -1) < _
               DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(Resources.CharTable.Decrypt(1261222980), SixthTextBox.Text, SeventhTextBox.Text, StringDecoder.Decode(490695054)), -1) Then
                ' The message rebuilds both joined strings, so the user sees the two values that
                ' were compared.
                MsgBox(Resources.StringDecoder2.Decode(1261223356) & _
                       DrillingHelpers.JoinParts(StringDecoder3.DecodeString(490695052), EighthTextBox.Text, NinthTextBox.Text, StringDecryptor.DecodeString(1261222979)) & _
                       StringDecoder.Decode(490695567) & _
                       DrillingHelpers.JoinParts(StringDecoder2.DecodeString(490695055), SixthTextBox.Text, SeventhTextBox.Text, Resources.StringDecoder.GetString(1261222976)) & _
                       StringDecryptor.DecodeString(1261223282), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
                ' Tab 1 is selected before the focus call so the page holding SixthTextBox is in
                ' front when it takes focus.
                MainTabs.SelectedIndex = 1
                SixthTextBox.Focus()
                ValidateFields = False
            End If
        End If

        If ValidateFields Then
            ' Links GrabCountText to the ProtocolCombo selection: a mismatch between the entry and
            ' the selection sends focus to the combo on tab 1.
            If GrabCountText.Text <> StringDecoder3.DecodeString(490695052) And _
               ProtocolCombo.Text = Resources.StringDecoder3.GetString(1261222982) Then
                MsgBox(Resources.StringDecoder.GetString(1261223329), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
                MainTabs.SelectedIndex = 1
                ProtocolCombo.Focus()
                ValidateFields = False
            End If
        End If

        If ValidateFields Then
            ' Each pair is compared as one concatenated string. This block fires when the
            ' Sixth/Seventh pair differs from one decoded value while the Eighth/Ninth pair equals
            ' another; the next block is the same test with the roles of the two pairs swapped.
            If SixthTextBox.Text & SeventhTextBox.Text <> StringDecoder2.DecodeString(490695055) And _
               EighthTextBox.Text & NinthTextBox.Text = Resources.CharTable.Decrypt(1261222980) Then
                MsgBox(Resources.StringDecoder2.Decode(1261223359), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
                EighthTextBox.Focus()
                ValidateFields = False
            End If
        End If

        If ValidateFields Then
            If EighthTextBox.Text & NinthTextBox.Text <> Resources.StringDecoder2.Decode(1261222983) And _
               SixthTextBox.Text & SeventhTextBox.Text = StringDecryptor.DecodeString(1261222979) Then
                MsgBox(Resources.StringDecoder3.GetString(1261223344), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
                SixthTextBox.Focus()
                ValidateFields = False
            End If
        End If

        If ValidateFields Then
            ' All three conditions are evaluated, because VB's And does not short-circuit; only
            ' then are the two integers parsed and compared.
            If GrabCountText.Text <> Resources.StringDecoder2.Decode(1261222983) And _
               ProtocolCombo.Text <> StringDecryptor.DecodeString(1261222979) And _
               _savedText <> StringDecryptor.DecodeString(1261223320) Then
                intEntered = DrillingHelpers.ParseIntegerSafe(GrabCountText.Text)
                ' The required count is parsed from the description text that GetDescription
                ' returns for the current combo selection, not from the combo text itself.
                intRequired = DrillingHelpers.ParseIntegerSafe(DrillingHelpers.GetDescription(ProtocolCombo.Text))
                ' For example, entered 3 with required 5 warns; entered 5 with required 5 passes.
                If intEntered < intRequired Then
                    MsgBox(StringDecoder.Decode(490695566) & CStr(intEntered) & _
                           Resources.StringDecoder3.GetString(1261223347) & _savedText & _
                           Resources.StringDecoder2.Decode(1261223358) & CStr(intRequired) & _
                           StringDecoder2.DecodeString(490694737), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
                    MainTabs.SelectedIndex = 2
                    GrabCountText.Focus()
                    ' SelectAll highlights the rejected number so the next keystroke replaces it.
                    GrabCountText.SelectAll()
                    ValidateFields = False
                End If
            End If
        End If

        If ValidateFields Then
            ' Same joined-range comparison as the first check, with other decoded prefix and
            ' suffix strings, and focus moves without a tab switch.
            If DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), EighthTextBox.Text, NinthTextBox.Text, Resources.StringDecoder2.Decode(1261222983)), -1) < _
               DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(Resources.StringDecoder2.Decode(1261222983), SixthTextBox.Text, SeventhTextBox.Text, StringDecoder2.DecodeString(490695055)), -1) Then
                MsgBox(StringDecoder3.DecodeString(490694772) & _
                       DrillingHelpers.JoinParts(StringDecoder.Decode(490695054), EighthTextBox.Text, NinthTextBox.Text, Resources.StringDecoder3.GetString(1261222982)) & _
                       StringDecoder2.DecodeString(490694736) & _
                       DrillingHelpers.JoinParts(StringDecryptor.DecodeString(1261222979), SixthTextBox.Text, SeventhTextBox.Text, Resources.CharTable.Decrypt(1261222980)) & _
                       Resources.StringDecoder3.GetString(1261223280), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
                SixthTextBox.Focus()
                ValidateFields = False
            End If
        End If

        If ValidateFields Then
            ' Mirrors the second check but with different comparison values, and focus goes to the
            ' combo without changing tabs.
            If GrabCountText.Text <> Resources.StringDecoder3.GetString(1261222982) And _
               ProtocolCombo.Text = StringDecoder3.DecodeString(490695052) Then
                MsgBox(StringDecoder.Decode(490695561), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
                ProtocolCombo.Focus()
                ValidateFields = False
            End If
        End If

        If ValidateFields Then
            ' Supplier and Notes are compared only when both differ from the decoded comparison
            ' values; identical text in the two fails and highlights Notes for overwriting.
            If SupplierText.Text <> Resources.StringDecoder3.GetString(1261222982) And _
               NotesText.Text <> StringDecoder3.DecodeString(490695052) Then
                If SupplierText.Text = NotesText.Text Then
                    MsgBox(StringDecryptor.DecodeString(1261223322), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
                    NotesText.Focus()
                    NotesText.SelectAll()
                    ValidateFields = False
                End If
            End If
        End If

        If ValidateFields Then
            ' Notes holding something while Supplier still equals the comparison value fails, and
            ' focus goes to Supplier.
            If NotesText.Text <> StringDecoder3.DecodeString(490695052) And _
               SupplierText.Text = Resources.StringDecoder3.GetString(1261222982) Then
                MsgBox(Resources.StringDecoder.GetString(1261223328), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
                SupplierText.Focus()
                ValidateFields = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Single check on CommentTextBox. On failure it focuses the box and then collapses
    ''' ContentPanel's keyboard layout through CollapseSipPanel.
    ''' </summary>
    Private Function ValidateFirstField() As Boolean

        ValidateFirstField = True

        If ValidateFirstField Then
            If CommentTextBox.Text <> StringDecryptor.DecodeString(1261222979) Then
                MsgBox(StringDecoder.Decode(490695560), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
                ValidateFirstField = False
                CommentTextBox.Focus()
                DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
            End If
        End If

    End Function

    Private Sub OnMassInputChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateMass()
    End Sub

    Private Sub OnIntervalInputChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateGrabInterval()
    End Sub

    ''' <summary>
    ''' An informational notice only: it returns nothing, leaves focus where it is, and blocks
    ''' nothing.
    ''' </summary>
    Private Sub OnInputTextCheck(ByVal sender As Object, ByVal e As System.EventArgs)
        If GrabCountText.Text <> StringDecoder.Decode(490695054) Then
            MsgBox(Resources.StringDecoder2.Decode(1261223353), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, SharedState.strDialogTitle)
        End If
    End Sub

    Private Sub OnActionPanelClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
    End Sub

    Private Sub OnActivityBoxFocused(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommentTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, ContentPanel)
    End Sub

    ''' <summary>
    ''' The keyboard layout is enabled first, so the scroll step below works on the rearranged
    ''' panel.
    ''' </summary>
    Private Sub OnTab3BoxFocused(ByVal sender As Object, ByVal e As System.EventArgs) Handles SupplierText.GotFocus, NotesText.GotFocus, CountText.GotFocus
        DrillingHelpers.EnableSipLayout(Me, ContentPanel)
        PanelTab3PositionManagement()
    End Sub

    'Die Individuellen Scroll prozeduren
    Public Sub PanelTab2PositionManagement()
        ' Scrolls ContentPanel so that a focused TextBox lying below 110 scaled pixels moves
        ' toward the top. With intPixelFactor 2 the threshold is 220, so a focused box at Y 300
        ' sets AutoScrollPosition to (0, 300). Only text boxes that are direct children of the
        ' panel are examined.
        For Each cP As Control In DetailPanel.Controls
            'testen, ob es ein Steuerelement (textbox) ist
            If TypeOf cP Is TextBox Then
                If cP.Focused And cP.Location.Y > (110 * SharedState.intPixelFactor) Then
                    ContentPanel.AutoScrollPosition = New Point(0, cP.Location.Y)
                End If
            End If
        Next
    End Sub
    Public Sub PanelTab3PositionManagement()
        ' Same scrolling rule as PanelTab2PositionManagement, applied to the text boxes in
        ' SecondPanel.
        For Each cP As Control In SecondPanel.Controls
            'testen, ob es ein Steuerelement (textbox) ist
            If TypeOf cP Is TextBox Then
                If cP.Focused And cP.Location.Y > (110 * SharedState.intPixelFactor) Then
                    ContentPanel.AutoScrollPosition = New Point(0, cP.Location.Y)
                End If
            End If
        Next
    End Sub
    Public Sub PanelTab4PositionManagement()
        ' Same scrolling rule, applied to the text boxes in ActionPanel.
        For Each cP As Control In ActionPanel.Controls
            'testen, ob es ein Steuerelement (textbox) ist
            If TypeOf cP Is TextBox Then
                If cP.Focused And cP.Location.Y > (110 * SharedState.intPixelFactor) Then
                    ContentPanel.AutoScrollPosition = New Point(0, cP.Location.Y)
                End If
            End If
        Next
    End Sub

    Private Sub OnFirstPanelClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
    End Sub

    ''' <summary>
    ''' When the shared flag is set, all six panels are re-laid out; otherwise only DetailPanel and
    ''' ActionPanel follow EntryInputPanel.Enabled.
    ''' </summary>
    Private Sub OnSipStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EntryInputPanel.EnabledChanged
        If SharedState.blnLocalSIPChanged Then
            If EntryInputPanel.Enabled Then
                ' The flag is cleared while the panels are rearranged and set again afterwards, so
                ' any handler that checks blnLocalSIPChanged during these calls sees False.
                SharedState.blnLocalSIPChanged = False
                EntryInputPanel.Enabled = False

                DrillingHelpers.EnableSipLayout(Me, HeaderPanel)
                DrillingHelpers.EnableSipLayout(Me, DetailPanel)
                DrillingHelpers.EnableSipLayout(Me, SecondPanel)
                DrillingHelpers.EnableSipLayout(Me, ActionPanel)
                DrillingHelpers.EnableSipLayout(Me, FooterPanel)
                DrillingHelpers.EnableSipLayout(Me, FirstPanel)
                SharedState.blnLocalSIPChanged = True
            ElseIf EntryInputPanel.Enabled = False Then
                SharedState.blnLocalSIPChanged = False
                EntryInputPanel.Enabled = False

                DrillingHelpers.CollapseSipPanel(Me, HeaderPanel)
                DrillingHelpers.CollapseSipPanel(Me, DetailPanel)
                DrillingHelpers.CollapseSipPanel(Me, SecondPanel)
                DrillingHelpers.CollapseSipPanel(Me, ActionPanel)
                DrillingHelpers.CollapseSipPanel(Me, FooterPanel)
                DrillingHelpers.CollapseSipPanel(Me, FirstPanel)
                SharedState.blnLocalSIPChanged = True
            End If
        Else
            If EntryInputPanel.Enabled Then
                DrillingHelpers.EnableSipLayout(Me, DetailPanel)
                DrillingHelpers.EnableSipLayout(Me, ActionPanel)
            Else
                DrillingHelpers.CollapseSipPanel(Me, DetailPanel)
                DrillingHelpers.CollapseSipPanel(Me, ActionPanel)
            End If
        End If
    End Sub

    Private Sub ShowMaterialEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaterialCombo.SelectedIndexChanged
        ' The wait cursor is reset at the end of the handler on every path, including when the
        ' flag is off.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If SharedState.blnComboBoxChanged Then
            ' Replaces the combo with SecondHiddenTextBox. The text box takes the combo's tab position
            ' and the combo moves to tab index 1000, so tabbing reaches the text box where the
            ' combo was.
            If MaterialCombo.Text = StringDecoder2.DecodeString(490694915) Then
                SecondHiddenTextBox.Text = Resources.CharTable.Decrypt(1261222980)
                MaterialCombo.Visible = False
                SecondHiddenTextBox.TabIndex = MaterialCombo.TabIndex
                MaterialCombo.TabIndex = 1000
                SecondHiddenTextBox.Visible = True
            End If

            If MaterialCombo.Text = Resources.StringDecoder2.Decode(1261222983) Then
                SecondHiddenTextBox.Text = StringDecryptor.DecodeString(1261222979)
            End If

            ' Focus passes through ContentPanel before landing on one of the two fields.
            ContentPanel.Focus()

            If MaterialCombo.Text = Resources.StringDecoder.GetString(1261223135) Then
                SecondHiddenTextBox.Focus()
            Else
                MaterialCombo.Focus()
            End If
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' Reattaching the saved menu runs on every call, after the cursor is restored.
        Menu = _mainMenu
    End Sub

End Class
End Namespace

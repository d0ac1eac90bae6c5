Imports [Shared]

Namespace EvraNo
Partial Public Class BatchPlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recolours GrabCountText only when SharedState.blnTextBoxChanged is set. Both values go
    ''' through DrillingHelpers.ParseNumber with -1 as the second argument, and the two results are
    ''' compared as Doubles.
    ''' </summary>
    Private Sub UpdateMatchColor()
        Dim n1 As Double
        Dim n2 As Double

        If SharedState.blnTextBoxChanged Then
            ' The description of ProtocolCombo's text is what gets parsed, not the raw combo text.
            n1 = DrillingHelpers.ParseNumber(DrillingHelpers.GetDescription(ProtocolCombo.Text), -1)
            n2 = DrillingHelpers.ParseNumber(GrabCountText.Text, -1)

            ' The light green and white colours here match the ones ValidateEntry uses for
            ' RemarksText.
            If n1 = n2 Then
                GrabCountText.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
            Else
                GrabCountText.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Also runs only when SharedState.blnTextBoxChanged is set. It compares RemarksText exactly,
    ''' case included, against the text built by BuildDisplayText.
    ''' </summary>
    Private Sub ValidateEntry()
        If SharedState.blnTextBoxChanged Then
            Dim expectedText As String = BuildDisplayText()
            Dim actualText As String = RemarksText.Text

            If expectedText = actualText Then
                RemarksText.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
            Else
                ' On a mismatch it does more than turn the box white: it also overwrites
                ' FirstTextBox and ThirdTextBox with decoded resource text.
                RemarksText.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
                ' These assignments raise the TextChanged handlers that RegisterEventHandlers
                ' attached to FirstTextBox and ThirdTextBox, so OnMassInputChanged, OnIntervalInputChanged,
                ' UpdateMinSampleMass and the rest run from inside this method.
                FirstTextBox.Text = Resources.StringDecoder.GetString(1261222976)
                ThirdTextBox.Text = Resources.CharTable.Decrypt(1261222980)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only direct children of ContentPanel and FooterPanel are scanned. Controls nested inside the
    ''' tab pages or other containers get no GotFocus handler here.
    ''' </summary>
    Private Sub WireFocusEvents()
        For Each ctrl As Control In ContentPanel.Controls
            If TypeOf ctrl Is TextBox Or _
                TypeOf ctrl Is ComboBox Or _
                TypeOf ctrl Is CheckBox Or _
                TypeOf ctrl Is ListBox Or _
                TypeOf ctrl Is Button Then
                AddHandler ctrl.GotFocus, AddressOf OnFieldFocused

            End If
            ' The TabControl check is separate from the focus check above, so a TabControl gets
            ' only the tab-change handler and never the focus handler.
            If TypeOf ctrl Is TabControl Then
                AddHandler DirectCast(ctrl, TabControl).SelectedIndexChanged, AddressOf OnTabChanged

            End If
        Next

        For Each ctrl As Control In FooterPanel.Controls
            If TypeOf ctrl Is TextBox Or _
                TypeOf ctrl Is ComboBox Or _
                TypeOf ctrl Is CheckBox Or _
                TypeOf ctrl Is ListBox Or _
                TypeOf ctrl Is Button Then
                AddHandler ctrl.GotFocus, AddressOf OnFieldFocused

            End If
        Next

        ' OnFieldFocused also runs when the print menu pops up, so the menus get disabled and the
        ' OK button focused while the form's message panel is showing.
        AddHandler Me.PrintMenuItem.Popup, AddressOf OnFieldFocused

    End Sub

    ''' <summary>
    ''' When SharedState.MessagePanel belongs to this form (name suffix ":3001") and is visible,
    ''' this moves focus to its OK button and disables the Save and Print menus. If the sender is a
    ''' TabControl, it also reverts the tab.
    ''' </summary>
    Private Sub OnFieldFocused(ByVal sender As Object, ByVal e As EventArgs)

        If Not SharedState.MessagePanel.IsDisposed Then
            If SharedState.MessagePanel.Name = Me.Name & ":3001" And SharedState.MessagePanel.Visible = True Then
                DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                DrillingHelpers.DisableMenuItems(SaveMenuItem, PrintMenuItem)
                If TypeOf sender Is TabControl Then
                    CType(sender, TabControl).SelectedIndex = _pageIndex
                End If
            End If
        Else
            ' Save and Print are enabled again only in this branch, once the panel has been
            ' disposed. A live panel that is hidden or belongs to another form leaves the menus as
            ' they are.
            DrillingHelpers.EnableMenuItems(SaveMenuItem, PrintMenuItem)
        End If
    End Sub

    ''' <summary>
    ''' Accepts a new tab only when no message panel is alive. A visible panel named with this form
    ''' and ":3000" forces the tab back to _pageIndex instead.
    ''' </summary>
    Private Sub OnTabChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not _isLocked Then
            ' Reverting SelectedIndex raises this event again. That second call finds
            ' SelectedIndex equal to _pageIndex and does nothing, so the revert cannot loop.
            If _pageIndex <> Me.MainTabs.SelectedIndex Then
                If SharedState.MessagePanel.IsDisposed Then
                    _pageIndex = Me.MainTabs.SelectedIndex
                    ' Any accepted switch to a page other than index 4 clears the ActivityListBox
                    ' selection.
                    If Me.MainTabs.SelectedIndex <> 4 Then
                        ActivityListBox.SelectedIndex = -1
                    End If
                Else
                    If SharedState.MessagePanel.Name = Me.Name & ":3000" And SharedState.MessagePanel.Visible = True Then
                        If TypeOf sender Is TabControl Then
                            CType(sender, TabControl).SelectedIndex = _pageIndex
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handlers for one event run in the order they are added. For example, a change in ProtocolCombo
    ''' runs OnStatusFieldChanged first and OnIntervalInputChanged last. Reordering these lines changes which
    ''' handler sees which state.
    ''' </summary>
    Private Sub RegisterEventHandlers()
        AddHandler SixthTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler SeventhTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler EighthTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler NinthTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler FirstTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler ThirdTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler RemarksText.TextChanged, AddressOf OnTextBoxChanged
        AddHandler SecondTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler FifthTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler GrabCountText.TextChanged, AddressOf OnTextBoxChanged
        AddHandler FlowText.TextChanged, AddressOf OnTextBoxChanged

        ' FirstTextBox and ThirdTextBox already got OnTextBoxChanged above, so their text is
        ' normalised before these extra handlers run.
        AddHandler FirstTextBox.TextChanged, AddressOf OnMassInputChanged
        AddHandler FirstTextBox.TextChanged, AddressOf OnIntervalInputChanged

        AddHandler ThirdTextBox.TextChanged, AddressOf OnMassInputChanged
        AddHandler ThirdTextBox.TextChanged, AddressOf UpdateMinGrabMass
        AddHandler ThirdTextBox.TextChanged, AddressOf UpdateMinSampleMass
        AddHandler ThirdTextBox.TextChanged, AddressOf OnDetailChanged
        AddHandler ThirdTextBox.TextChanged, AddressOf OnIntervalInputChanged

        AddHandler Me.ProtocolCombo.SelectedIndexChanged, AddressOf OnStatusFieldChanged
        AddHandler Me.ProtocolCombo.SelectedIndexChanged, AddressOf UpdateMinGrabMass
        AddHandler Me.ProtocolCombo.SelectedIndexChanged, AddressOf UpdateGrabDiameter
        AddHandler Me.ProtocolCombo.SelectedIndexChanged, AddressOf UpdateMinSampleMass
        AddHandler Me.ProtocolCombo.SelectedIndexChanged, AddressOf OnDetailChanged
        AddHandler Me.ProtocolCombo.SelectedIndexChanged, AddressOf OnInputTextCheck
        AddHandler Me.ProtocolCombo.SelectedIndexChanged, AddressOf OnResultChanged
        AddHandler Me.ProtocolCombo.SelectedIndexChanged, AddressOf OnRemarkChanged
        AddHandler Me.ProtocolCombo.SelectedIndexChanged, AddressOf OnNoteChanged
        AddHandler Me.ProtocolCombo.SelectedIndexChanged, AddressOf OnIntervalInputChanged

        AddHandler Me.SecondTextBox.TextChanged, AddressOf UpdateMinGrabMass
        AddHandler Me.SecondTextBox.TextChanged, AddressOf UpdateGrabDiameter
        AddHandler Me.SecondTextBox.TextChanged, AddressOf UpdateMinSampleMass
        AddHandler Me.SecondTextBox.TextChanged, AddressOf OnDetailChanged

        AddHandler Me.SelectionComboBox.SelectedIndexChanged, AddressOf OnBatchSelectionChanged
        ' SaveButton, CancelButton and NextButton are wired to the hint and signature handlers,
        ' whatever their names suggest.
        AddHandler Me.SaveButton.Click, AddressOf OnHintLabelClick
        AddHandler Me.CancelButton.Click, AddressOf OnProjectLeaderSignClick
        AddHandler Me.NextButton.Click, AddressOf OnSampleTakerSignClick

        AddHandler Me.GrabCountText.TextChanged, AddressOf OnSignatureTextChanged
        AddHandler Me.RemarksText.TextChanged, AddressOf OnSignatureNameChanged
        AddHandler Me.FlowText.TextChanged, AddressOf OnIntervalInputChanged
    End Sub

    Private Sub OnTextBoxChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The cast assumes every sender is a TextBox. Only TextBox TextChanged events are wired to
        ' this handler.
        Call DrillingHelpers.NormalizeTextInput(CType(sender, System.Windows.Forms.TextBox))
    End Sub

    Private Sub OnSignatureTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Call UpdateMatchColor()
    End Sub

    Private Sub OnSignatureNameChanged(ByVal sender As Object, ByVal e As EventArgs)
        Call ValidateEntry()
    End Sub

    Private Sub OnHintLabelClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Hides the button that raised the click.
        SaveButton.Visible = False
    End Sub

#Region "parttijkeuring"

    Private Sub OnProjectLeaderSignClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Asks for a signature only when NotesLabel differs from a decoded resource string.
        ' Otherwise it shows a critical message box.
        If NotesLabel.Text <> StringDecoder3.DecodeString(490695052) Then
            curPartijkeuringPlan.SignatureProjectLeader = DrillingHelpers.PromptForSignature("Artikel Signatuur overnemen?", NotesLabel.Text, "Naam medewerker om signatuur projectleider over te nemen", SampleDate.Text)

            ' A signature counts only if it is non-empty and SharedState.blnSignatureStarted is
            ' set. In that case ApproveButton replaces CancelButton and gets focus; otherwise the
            ' buttons return to their original state.
            If curPartijkeuringPlan.SignatureProjectLeader <> "" And SharedState.blnSignatureStarted Then
                CancelButton.Visible = False
                ApproveButton.Visible = True
                ApproveButton.Focus()
            Else
                CancelButton.Visible = True
                ApproveButton.Visible = False
            End If
        Else
            MsgBox(Resources.CharTable.Decrypt(1261223351), MsgBoxStyle.Critical, SharedState.strDialogTitle)
        End If

        Menu = _mainMenu
    End Sub

    Private Sub OnSampleTakerSignClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Same flow as the project leader prompt, but it checks SupplierText and uses
        ' DeliveryDate. On rejection it also puts focus back on SupplierText.
        If SupplierText.Text <> StringDecoder.Decode(490695054) Then
            curPartijkeuringPlan.SignatureSampleTaker1 = DrillingHelpers.PromptForSignature("Monsternemer Signatuur overnemen?", SupplierText.Text, "Naam medewerker om signatuur monsternemer over te nemen", DeliveryDate.Text)

            ' RejectButton replaces NextButton only for a non-empty signature taken while
            ' SharedState.blnSignatureStarted is set.
            If curPartijkeuringPlan.SignatureSampleTaker1 <> "" And SharedState.blnSignatureStarted Then
                NextButton.Visible = False
                RejectButton.Visible = True
                RejectButton.Focus()
            Else
                NextButton.Visible = True
                RejectButton.Visible = False
            End If
        Else
            MsgBox(Resources.StringDecoder2.Decode(1261223347), MsgBoxStyle.Critical, SharedState.strDialogTitle)
            SupplierText.Focus()
        End If

        Menu = _mainMenu
    End Sub

    Private Sub OnLeaderSignatureConfirm(ByVal sender As Object, ByVal e As EventArgs) Handles ApproveButton.Click
        ' Shows the stored project leader signature along with NotesLabel and SampleDate. It does
        ' not write back to the plan.
        Call DrillingHelpers.ShowSignatureForm(Resources.StringDecoder2.Decode(1261223346), NotesLabel.Text, Resources.StringDecoder2.Decode(1261223357), SampleDate.Text, curPartijkeuringPlan.SignatureProjectLeader)
        Menu = _mainMenu
    End Sub

    Private Sub OnSampleTakerSignatureConfirm(ByVal sender As Object, ByVal e As EventArgs) Handles RejectButton.Click
        ' Shows the stored sample taker signature along with SupplierText and DeliveryDate, then
        ' restores the main menu.
        Call DrillingHelpers.ShowSignatureForm(StringDecoder3.DecodeString(490694778), SupplierText.Text, StringDecoder3.DecodeString(490694773), DeliveryDate.Text, curPartijkeuringPlan.SignatureSampleTaker1)
        Menu = _mainMenu
    End Sub

#End Region

    ''' <summary>
    ''' Any change in the batch selection only refreshes button visibility through
    ''' UpdateButtonVisibility.
    ''' </summary>
    Private Sub OnBatchSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Call UpdateButtonVisibility()
    End Sub
End Class
End Namespace

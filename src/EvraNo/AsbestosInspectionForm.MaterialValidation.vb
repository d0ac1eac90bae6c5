Imports [Shared]

Namespace EvraNo
Partial Public Class AsbestosInspectionForm
    Inherits Form

        ''' <summary>
        ''' Compares the Text of each visible control against a fixed decoded value, and any visible
        ''' control whose text differs marks the form invalid; hidden controls are skipped, so a
        ''' combo hidden by a SwapToPanel handler no longer counts. The text boxes those handlers
        ''' reveal (AttachedTextBox, QuantityUnitTextBox, MaterialTextBox and SpaceDetailTextBox) are
        ''' not among the controls checked here. VB's And does not short-circuit, so Text is read even
        ''' for hidden controls.
        ''' </summary>
        Private Function ValidateInputs() As Boolean
            Dim blnValid As Boolean = True
            ' blnValid was just set to True, so this block always runs.
            If blnValid Then
                If SpaceDetailComboBox.Visible And Not SpaceDetailComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) Then blnValid = False
                If MaterialComboBox.Visible And Not MaterialComboBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052) Then blnValid = False
                If BindingComboBox.Visible And Not BindingComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) Then blnValid = False
                If TypeBox.Visible And Not TypeBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052) Then blnValid = False
                If ConditieComboBox.Visible And Not ConditieComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) Then blnValid = False
                If QuantityTextBox.Visible And Not QuantityTextBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052) Then blnValid = False
                If QuantityUnitComboBox.Visible And Not QuantityUnitComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) Then blnValid = False
                ' All failures share one message box, then a focus pass that runs in the reverse
                ' of the check order and ignores Visible.
                If Not blnValid Then
                    MsgBox(Global.[Shared].StringDecoder3.DecodeString(490695482), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    ' Each control whose text differs from its value gets Focus in turn, so the
                    ' last call wins: if QuantityTextBox and MaterialComboBox both qualify, focus ends
                    ' on MaterialComboBox.
                    If QuantityTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976) Then QuantityTextBox.Focus()
                    If QuantityUnitComboBox.Text <> Global.[Shared].StringDecoder2.DecodeString(490695055) Then QuantityUnitComboBox.Focus()
                    If ConditieComboBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Then ConditieComboBox.Focus()
                    If TypeBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Then TypeBox.Focus()
                    If BindingComboBox.Text <> Global.[Shared].StringDecoder.Decode(490695054) Then BindingComboBox.Focus()
                    If MaterialComboBox.Text <> Global.Resources.CharTable.Decrypt(1261222980) Then MaterialComboBox.Focus()
                    If SpaceDetailComboBox.Text <> Global.[Shared].StringDecryptor.DecodeString(1261222979) Then SpaceDetailComboBox.Focus()
                End If
            End If
            Return blnValid
        End Function

        ''' <summary>
        ''' Two stages, each guarded by blnValid, so a failure in the first stops the second; each
        ''' failure shows its own message, puts the caret in the name box with its text selected,
        ''' and returns False.
        ''' </summary>
        Private Function ValidateMaterial() As Boolean
            Dim blnValid As Boolean = True
            If blnValid Then
                ' A name whose text equals this decoded value is rejected before any lookup in the
                ' space.
                If Tab2MateriaalNaamTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983) Then
                    MsgBox(Global.Resources.StringDecoder.GetString(1261223668), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Tab2MateriaalNaamTextBox.Focus()
                    Tab2MateriaalNaamTextBox.SelectAll()
                    blnValid = False
                End If
            End If
            If blnValid Then
                ' Editing an existing material skips the lookup, so its current name is not tested
                ' against the space.
                If Not _isEditing Then
                    ' A True result keeps blnValid True and records _duplicateWarned; a False
                    ' result is the failing branch below.
                    If DrillingHelpers.IsMaterialNameFreeInSpace(Tab2MateriaalNaamTextBox.Text, _selectedMaterial, _currentSpace) Then
                        _duplicateWarned = True
                    Else
                        ' The message is the typed name placed between two decoded pieces, e.g.
                        ' typing "Plaat A" yields first piece & "Plaat A" & second piece.
                        MsgBox(Global.Resources.StringDecoder3.GetString(1261223641) & Tab2MateriaalNaamTextBox.Text & Global.Resources.StringDecoder3.GetString(1261223640), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        Tab2MateriaalNaamTextBox.Focus()
                        Tab2MateriaalNaamTextBox.SelectAll()
                        blnValid = False
                    End If
                End If
            End If
            Return blnValid
        End Function

        ''' <summary>
        ''' strChoice selects which field to test by matching one of the decoded keys below; a key
        ''' that matches none returns True. Each block fails when its field's text equals a decoded
        ''' value, and once one fails blnValid is False, so every later block is skipped and only
        ''' one message is ever shown.
        ''' </summary>
        Private Function ValidateChoice(ByVal strChoice As String) As Boolean
            Dim blnValid As Boolean = True
            If blnValid Then
                If strChoice = Global.Resources.StringDecoder2.Decode(1261223555) Then
                    If SpaceDetailComboBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052) Then
                        MsgBox(Global.Resources.CharTable.Decrypt(1261223651), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        SpaceDetailComboBox.Focus()
                        blnValid = False
                    End If
                End If
            End If
            If blnValid Then
                If strChoice = Global.Resources.StringDecoder.GetString(1261223644) Then
                    If MaterialComboBox.Text = Global.Resources.CharTable.Decrypt(1261222980) Then
                        MsgBox(Global.Resources.StringDecoder3.GetString(1261223653), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        MaterialComboBox.Focus()
                        blnValid = False
                    End If
                End If
            End If
            If blnValid Then
                If strChoice = Global.[Shared].StringDecryptor.DecodeString(1261223486) Then
                    If BindingComboBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) Then
                        MsgBox(Global.[Shared].StringDecoder2.DecodeString(490695451), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        BindingComboBox.Focus()
                        blnValid = False
                    End If
                End If
            End If
            If blnValid Then
                If strChoice = Global.[Shared].StringDecoder.Decode(490695462) Then
                    If TypeBox.Text = Global.[Shared].StringDecoder2.DecodeString(490695055) Then
                        MsgBox(Global.[Shared].StringDecoder3.DecodeString(490695476), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        TypeBox.Focus()
                        blnValid = False
                    End If
                End If
            End If
            If blnValid Then
                If strChoice = Global.Resources.StringDecoder2.Decode(1261223554) Then
                    If ConditieComboBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052) Then
                        MsgBox(Global.Resources.CharTable.Decrypt(1261223650), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        ConditieComboBox.Focus()
                        blnValid = False
                    End If
                End If
            End If
            If blnValid Then
                If strChoice = Global.Resources.StringDecoder.GetString(1261223647) Then
                    If QuantityTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980) Then
                        MsgBox(Global.Resources.StringDecoder3.GetString(1261223652), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        QuantityTextBox.Focus()
                        blnValid = False
                    End If
                End If
            End If
            If blnValid Then
                If strChoice = Global.[Shared].StringDecryptor.DecodeString(1261223638) Then
                    ' This block needs both tests: QuantityTextBox text differing from one value and
                    ' QuantityUnitComboBox text equal to another; Not binds before And here, and focus
                    ' goes to QuantityTextBox even though QuantityUnitComboBox decides the second half.
                    If Not QuantityTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) And QuantityUnitComboBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052) Then
                        MsgBox(Global.[Shared].StringDecoder.Decode(490695495), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        QuantityTextBox.Focus()
                        blnValid = False
                    End If
                End If
            End If
            If blnValid Then
                If strChoice = Global.[Shared].StringDecoder3.DecodeString(490695471) Then
                    If MeetmethodeComboBox.Text = Global.[Shared].StringDecoder.Decode(490695054) Then
                        MsgBox(Global.Resources.StringDecoder2.Decode(1261223576), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        MeetmethodeComboBox.Focus()
                        blnValid = False
                    End If
                End If
            End If
            Return blnValid
        End Function

        ''' <summary>
        ''' Only direct children of HeaderPanel are scanned, so controls nested in a child container
        ''' get no handler. Each call adds the handlers again, so calling this twice runs
        ''' HandleMessagePanelPopup twice per event.
        ''' </summary>
        Private Sub WireFocusEvents()
            Dim oCtl As Control
            For Each oCtl In Me.HeaderPanel.Controls
                If TypeOf oCtl Is TextBox _
                    Or TypeOf oCtl Is ComboBox _
                    Or TypeOf oCtl Is CheckBox _
                    Or TypeOf oCtl Is ListBox _
                    Or TypeOf oCtl Is Button Then
                    AddHandler oCtl.GotFocus, AddressOf HandleMessagePanelPopup
                End If
            Next
            ' Opening the Save menu runs the same check as focusing a header control, so the menu
            ' cannot be used while the panel is up.
            AddHandler SaveMenuItem.Popup, AddressOf HandleMessagePanelPopup
        End Sub

        ''' <summary>
        ''' While the shared message panel exists, is visible and carries this form's name plus
        ''' "lstArea", any focus change or menu popup sends focus back to it through FocusOkButton
        ''' and disables Save and Exit. Menus are re-enabled only once the panel is disposed; a
        ''' panel that exists but is hidden or named otherwise leaves the menus as they are.
        ''' </summary>
        Private Sub HandleMessagePanelPopup(ByVal sender As Object, ByVal e As System.EventArgs)
            If Not SharedState.MessagePanel.IsDisposed Then
                ' For a form named "AsbestosInspectionForm" the expected panel name is
                ' "AsbestosInspectionFormlstArea"; both sides of And are evaluated.
                If SharedState.MessagePanel.Name = Me.Name & "lstArea" And SharedState.MessagePanel.Visible Then
                    DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                    DrillingHelpers.DisableMenuItems(Me.SaveMenuItem, ExitMenuItem)
                End If
            Else
                DrillingHelpers.EnableMenuItems(Me.SaveMenuItem, ExitMenuItem)
            End If
        End Sub

        ''' <summary>
        ''' Runs only while SharedState.blnComboBoxChanged is True, then swaps SpaceDetailComboBox for
        ''' SpaceDetailTextBox when "Closed" is picked. The text box takes the combo's tab position and
        ''' the combo moves to 1001, which places it after the form's other controls: a combo at tab
        ''' 4 leaves SpaceDetailTextBox at 4 and itself at 1001. EnableSipLayout then receives the form
        ''' and HeaderPanel.
        ''' </summary>
        Private Sub SwapToPanelC(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpaceDetailComboBox.SelectedIndexChanged
            If Not SharedState.blnComboBoxChanged Then Exit Sub
            If SpaceDetailComboBox.Text = "Closed" Then
                SpaceDetailComboBox.Visible = False
                SpaceDetailTextBox.Visible = True
                SpaceDetailTextBox.TabIndex = SpaceDetailComboBox.TabIndex
                SpaceDetailComboBox.TabIndex = 1001
                SpaceDetailTextBox.Focus()
                DrillingHelpers.EnableSipLayout(Me, HeaderPanel)
            End If
        End Sub

        ''' <summary>
        ''' Same swap as SwapToPanelC, for MaterialComboBox with "OpenedAt", revealing MaterialTextBox.
        ''' </summary>
        Private Sub SwapToPanelB(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaterialComboBox.SelectedIndexChanged
            If Not SharedState.blnComboBoxChanged Then Exit Sub
            If MaterialComboBox.Text = "OpenedAt" Then
                MaterialComboBox.Visible = False
                MaterialTextBox.Visible = True
                MaterialTextBox.TabIndex = MaterialComboBox.TabIndex
                MaterialComboBox.TabIndex = 1001
                MaterialTextBox.Focus()
                DrillingHelpers.EnableSipLayout(Me, HeaderPanel)
            End If
        End Sub

        ''' <summary>
        ''' Same swap for TypeBox with "Keys", revealing AttachedTextBox, so TypeBox drops out of the
        ''' Visible checks in ValidateInputs.
        ''' </summary>
        Private Sub SwapToPanelD(ByVal sender As Object, ByVal e As System.EventArgs) Handles TypeBox.SelectedIndexChanged
            If Not SharedState.blnComboBoxChanged Then Exit Sub
            If TypeBox.Text = "Keys" Then
                TypeBox.Visible = False
                AttachedTextBox.Visible = True
                AttachedTextBox.TabIndex = TypeBox.TabIndex
                TypeBox.TabIndex = 1001
                AttachedTextBox.Focus()
                DrillingHelpers.EnableSipLayout(Me, HeaderPanel)
            End If
        End Sub

        ''' <summary>
        ''' Same swap for QuantityUnitComboBox with "Smoke", revealing QuantityUnitTextBox; the literal must match
        ''' the combo text exactly for the swap to happen.
        ''' </summary>
        Private Sub SwapToPanelE(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuantityUnitComboBox.SelectedIndexChanged
            If Not SharedState.blnComboBoxChanged Then Exit Sub
            If QuantityUnitComboBox.Text = "Smoke" Then
                QuantityUnitComboBox.Visible = False
                QuantityUnitTextBox.Visible = True
                QuantityUnitTextBox.TabIndex = QuantityUnitComboBox.TabIndex
                QuantityUnitComboBox.TabIndex = 1001
                QuantityUnitTextBox.Focus()
                DrillingHelpers.EnableSipLayout(Me, HeaderPanel)
            End If
        End Sub

End Class
End Namespace

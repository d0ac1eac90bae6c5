Imports [Shared]

Namespace EvraNo
''' <summary>
''' Form for one drilling layer. The caller assigns curProject, curDrilling and curDrillingLevel
''' before the form loads, because Load reads them into the controls and Closing writes the edits
''' back. curProject has no default value and is passed to LoadDrillingSystems and
''' ProjectContainsBarcode.
''' </summary>
Public Class SampleEntryForm
    Public curProject As B2B6DataProject
    Public curDrilling As B2B6DataProjectSIKB2000Drilling = New B2B6DataProjectSIKB2000Drilling
    Public curDrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel = New B2B6DataProjectSIKB2000DrillingDrillingLevel
    ''' <summary>
    ''' The sample that the move, store and lookup steps work on. GetMonsterByBarcode points it at
    ''' an existing sample of the layer. StoreBarcodeSample adds this initial instance as ID 1 when
    ''' the layer has no samples yet, and otherwise replaces it with the newly added sample.
    ''' </summary>
    Private curBarcodeSample As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample = New B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample

    Private Sub Form304_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor

        ' The order matters: FillLabCombo fills DrillingSystemComboBox.Items, and FillForm then
        ' searches those items for the layer's drilling system. HideAllFields runs first so both
        ' start from empty controls.
        HideAllFields()
        FillLabCombo()
        ' Passes False here, while the menu handler passes True when the user toggles it.
        DrillingHelpers.ToggleBarcodeChecksum(ControlCheckMenuItem, False)
        FillForm()
        BarcodeTextBox.Focus()

        Cursor.Current = Cursors.Default
        Me.Menu = MainMenuBar
        Me.Menu = MainMenuBar
    End Sub

    Private Sub Form304_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Moving focus to the barcode box raises LostFocus on a focused lab or drilling-system
        ' text box. Those handlers commit the typed value before StoreInFields reads the combo
        ' texts.
        HideKeyboard()
        ' A non-empty barcode box cancels the close, so the layer is not written and the form
        ' stays open.
        If CheckAllFields() = False Then
            e.Cancel = True
        Else
            Cursor.Current = Cursors.WaitCursor
            StoreInFields()
            SharedState.blnCloseCallingForm = True
            Cursor.Current = Cursors.Default
        End If
        Me.Menu = MainMenuBar
    End Sub

    Private Sub Form304_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Navigeren met de pijltjestoetsen
        Dim nav As Navigate
        ' KeyPreview is set on the form, so arrow keys reach this handler before the focused
        ' control. e.Handled takes the Navigate result, which decides whether the control also
        ' handles the key.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            nav = New Navigate
            If e.KeyCode = Keys.Up Then
                e.Handled = nav.Up(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = nav.Down(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = nav.Right(BackgroundPanel)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = nav.Left(BackgroundPanel)
            End If
        End If
    End Sub

    Private Sub Form304_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Checksum handling applies only while the scan timer is running, which TextChanged starts
        ' and the first Tick stops, and only to keys typed into the barcode box.
        If BarcodeScanTimer.Enabled Then
            If BarcodeTextBox.Focused Then
                DrillingHelpers.HandleChecksumKeyPress(BarcodeTextBox, e)
            End If
        End If
    End Sub

#Region "Menu"
    Private Sub cmdTerug_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackMenuItem.Click
        SharedState.blnCloseCallingForm = True
        ' Close raises Closing, which can still cancel when the barcode box holds text.
        Close()
        Me.Menu = MainMenuBar
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click
        ' Save data menu item
        StoreInFields()
        My.Forms.MainForm2.cmdSave_Click(sender, e)
        Me.Menu = MainMenuBar
    End Sub

    Private Sub cmdVerplaatsBarcodeNaarLab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveToLabMenuItem.Click
        ' Verplaatsen van de geselecteerde barcode uit de lijst met te bewaren monsters naar het laboratorium.
        ' Als er geen barcode is geselecteerd wordt een melding gegeven
        Dim strBarcode As String

        ' A barcode must be selected in the save list and a lab must be chosen. The sample is
        ' looked up before the lab check, so curBarcodeSample can change even when the move is
        ' refused.
        If SaveBarcodeList.Text = "" Then
            MsgBox("Selecteer eerst een barcode.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            strBarcode = ""
            If SaveBarcodeList.Text <> "" Then
                strBarcode = SaveBarcodeList.Text
            End If
            GetMonsterByBarcode(strBarcode)
            If LabComboBox.Text = "" Then
                MsgBox("Kies eerst een laboratorium", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                LabComboBox.Focus()
            Else
                ' Setting the lab is what moves the sample. FillList puts every sample with a
                ' non-empty TransportedToLab into the lab list.
                curBarcodeSample.TransportedToLab = LabComboBox.Text
                FillList()
                ' Reselects the moved barcode in its new list after FillList has cleared both
                ' lists.
                LabBarcodeList.SelectedItem = curBarcodeSample.Barcode
            End If
        End If
        Me.Menu = MainMenuBar
    End Sub

    Private Sub cmdVerplaatsBarcodeNaarBewaren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveToSaveMenuItem.Click
        ' Verplaatsen van de geselecteerde barcode naar de lijst met te bewaren monsters
        Dim strBarcode As String

        If LabBarcodeList.Text = "" Then
            MsgBox("Selecteer eerst een barcode", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            strBarcode = ""
            If LabBarcodeList.Text <> "" Then
                strBarcode = LabBarcodeList.Text
            End If
            GetMonsterByBarcode(strBarcode)
            ' Nothing compares equal to "" in Visual Basic, so FillList puts this sample back into
            ' the save list.
            curBarcodeSample.TransportedToLab = Nothing
            FillList()
            SaveBarcodeList.SelectedItem = curBarcodeSample.Barcode
        End If
        Me.Menu = MainMenuBar
    End Sub

    Private Sub cmdVerwijder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveBarcodeMenuItem.Click
        ' Verwijder het geselecteerde monster.
        Cursor.Current = Cursors.WaitCursor
        ' The GotFocus handlers clear the other list's selection, so normally only one list has
        ' text. If both do, the save-list barcode wins because it is read last.
        If LabBarcodeList.Text = "" And SaveBarcodeList.Text = "" Then
            MsgBox("Selecteer eerst een monster te verwijderen", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            Dim strBarcode As String = ""
            If LabBarcodeList.Text <> "" Then
                strBarcode = LabBarcodeList.Text
            End If
            If SaveBarcodeList.Text <> "" Then
                strBarcode = SaveBarcodeList.Text
            End If

            ' Starts as Yes, so the user is asked to confirm only when ProjectContainsBarcode
            ' finds the barcode. Otherwise the sample is deleted without a prompt.
            Dim Response As Double = MsgBoxResult.Yes
            If DrillingHelpers.ProjectContainsBarcode(strBarcode, curProject) Then
                Cursor.Current = Cursors.Default
                Response = DrillingHelpers.CloseMessagePanel(Me, "Monster verwijderen?", "", SharedState.strDialogTitle)
                Cursor.Current = Cursors.WaitCursor
            End If

            If Response = MsgBoxResult.Yes Then    ' User chose Yes.
                ' De proef verwijderen
                Dim objSample As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
                Dim objSamples() As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample = curDrillingLevel.BarcodeSamples
                Dim i As Integer = 0
                ' Deletes only the first sample with this barcode, then leaves the loop. That
                ' matters because the layer's sample array changes when a sample is deleted.
                Do While i < objSamples.Length
                    objSample = objSamples(i)
                    If objSample.Barcode = strBarcode Then
                        curDrillingLevel.DeleteBarcodeSample(objSample, True)
                        Exit Do
                    End If
                    i += 1
                Loop
            End If
        End If
        ' Runs on every path, including after a refused or cancelled delete, so the lists always
        ' reflect the layer.
        FillList()
        Cursor.Current = Cursors.Default
        Me.Menu = MainMenuBar
    End Sub

    Private Sub cmdZetGebruikControleGetalAanUit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ControlCheckMenuItem.Click
        DrillingHelpers.ToggleBarcodeChecksum(ControlCheckMenuItem, True)
        Me.Menu = MainMenuBar
    End Sub

#End Region

#Region "Schermelementen"
    ''' <summary>
    ''' Tapping the panel background or focusing a list, button, check box or the barcode box
    ''' collapses the input panel. The free-text boxes (remark, lab, drilling system) call
    ''' EnableSipLayout instead.
    ''' </summary>
    Private Sub pnlAchtergrond_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub chkGeroerd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeroerdCheck.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub chkSteekbus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SteekbusCheck.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub txtBarcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarcodeTextBox.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub txtBarcode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarcodeTextBox.TextChanged
        ' Zodra er een barcode wordt gescand, wordt de scantimer gestart.
        BarcodeScanTimer.Enabled = True
    End Sub

    Private Sub tmrBarcodeScanCompleted_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarcodeScanTimer.Tick
        ' One-shot: the timer switches itself off on its first tick, which ends the window in
        ' which KeyPress routes keys to the checksum helper.
        BarcodeScanTimer.Enabled = False
    End Sub

    Private Sub cmdNaarLab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabButton.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub cmdBewaren_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub cmdNaarProefsleuf_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrenchButton.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    ''' <summary>
    ''' LabBarcodeList.GotFocus has two handlers. Both this one and lboBCLab_GotFocus run.
    ''' </summary>
    Private Sub lboBCLab_CollapseSip(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeList.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub lboBCBewaren_CollapseSip(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveBarcodeList.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub lboBCLab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeList.GotFocus
        ' The flag is cleared while the other list's selection is removed, so selection handlers
        ' that check it skip the change. Leaving one list selected is what the remove and move
        ' handlers rely on.
        SharedState.blnListBoxChanged = False
        SaveBarcodeList.SelectedItem = Nothing
        SharedState.blnListBoxChanged = True
        Me.Menu = MainMenuBar
    End Sub

    Private Sub lboBCBewaren_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveBarcodeList.GotFocus
        ' Clearing LabBarcodeList here raises its SelectedIndexChanged. The lowered flag makes
        ' that handler skip its lookup.
        SharedState.blnListBoxChanged = False
        LabBarcodeList.SelectedItem = Nothing
        SharedState.blnListBoxChanged = True
        Me.Menu = MainMenuBar
    End Sub

    Private Sub lboBCLab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeList.SelectedIndexChanged
        ' Het lab van de geselecteerde barcode tonen.
        Dim monster As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        Dim monsters() As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        Dim intCounter As Integer

        ' Shows the lab of the selected barcode in LabComboBox. The loop has no exit, so with
        ' duplicate barcodes the last matching sample's lab is shown.
        If SharedState.blnListBoxChanged AndAlso LabBarcodeList.SelectedItem IsNot Nothing Then
            monsters = curDrillingLevel.BarcodeSamples
            intCounter = 0
            Do While intCounter < monsters.Length
                monster = monsters(intCounter)
                If monster.Barcode = LabBarcodeList.SelectedItem.ToString Then
                    LabComboBox.Text = monster.TransportedToLab
                End If
                intCounter = intCounter + 1
            Loop
        End If
        Me.Menu = MainMenuBar
    End Sub

    Private Sub lboBCLab_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeList.SelectedValueChanged
        Dim monster As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        Dim monsters() As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        Dim intCounter As Integer

        ' Does the same lookup as the SelectedIndexChanged handler, but is guarded only by the
        ' list text and not by blnListBoxChanged.
        If LabBarcodeList.Text <> "" Then
            monsters = curDrillingLevel.BarcodeSamples
            intCounter = 0
            Do While intCounter < monsters.Length
                monster = monsters(intCounter)
                If monster.Barcode = LabBarcodeList.SelectedItem.ToString Then
                    LabComboBox.Text = monster.TransportedToLab
                End If
                intCounter = intCounter + 1
            Loop
        End If
        Me.Menu = MainMenuBar
    End Sub

    Private Sub txtOpmerking_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemarkTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
    End Sub
#End Region

#Region "Eigenschappen"
    Private Sub cmd_boorsysteem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrillingSystemComboBox.SelectedIndexChanged
        ' Bij de keuze voor een eigen boorsysteem wordt het tekstvak getoond.
        If SharedState.blnComboBoxChanged Then
            If DrillingSystemComboBox.Text = "" Then
                DrillingSystemComboBox.Visible = False
                DrillingSystemTextBox.Visible = True
                DrillingSystemTextBox.Focus()
                DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
            End If
        End If
        Me.Menu = MainMenuBar
    End Sub

    Private Sub txtBoorSysteem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrillingSystemTextBox.LostFocus
        ' Een ingevoerd boorsysteem toevoegen aan de lijst met boorsystemen.
        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
        If DrillingSystemTextBox.Text <> "" Then
            ' Inserts at index 1, so the first item keeps its place. For example, with items A, B
            ' and the empty entry, typing X gives A, X, B and the empty entry. The shared array is
            ' then rebuilt with all four items.
            DrillingSystemComboBox.Items.Insert(1, DrillingSystemTextBox.Text)
            ReDim SharedState.strBoorsystemenArr(DrillingSystemComboBox.Items.Count - 1)
            For i As Integer = 0 To DrillingSystemComboBox.Items.Count - 1
                SharedState.strBoorsystemenArr(i) = DrillingSystemComboBox.Items(i).ToString
            Next
            DrillingSystemComboBox.Text = DrillingSystemTextBox.Text
        End If
        DrillingSystemTextBox.Text = ""
        DrillingSystemTextBox.Visible = False
        DrillingSystemComboBox.Visible = True
        If DrillingSystemComboBox.Text = "" Then
            DrillingSystemComboBox.Text = ""
        End If
        SharedState.blnComboBoxChanged = True
        Me.Menu = MainMenuBar
    End Sub

    Private Sub chkGeroerd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeroerdCheck.CheckStateChanged
        ' Geroerd and Steekbus are kept opposite. Checking one unchecks the other and unchecking
        ' one checks the other. The handler raised on the other box then sets a value this box
        ' already has, so the chain stops after one round.
        If GeroerdCheck.Checked = True Then
            SteekbusCheck.Checked = False
        Else
            SteekbusCheck.Checked = True

        End If
        Me.Menu = MainMenuBar
    End Sub


    Private Sub chkSteekbus_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SteekbusCheck.CheckStateChanged
        If SteekbusCheck.Checked = True Then

            GeroerdCheck.Checked = False

        Else
            GeroerdCheck.Checked = True

        End If
        Me.Menu = MainMenuBar
    End Sub

    Private Sub cmdNaarLab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabButton.Click
        ' Button om monsters naar het lab toe te voegen.
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
        ' Suppresses the lab combo's selection handler while focus and text change during the
        ' store.
        SharedState.blnComboBoxChanged = False

        If BarcodeTextBox.Text <> "" Then
            ' And binds tighter than Or, so this reads as (visible combo with a lab) or (visible
            ' text box with a lab).
            If LabComboBox.Visible And Not LabComboBox.Text = "" Or LabTextBox.Visible And Not LabTextBox.Text = "" Then
                Cursor.Current = Cursors.WaitCursor
                ' Adds the scanned barcode as a sample sent to the chosen lab, then clears the box
                ' and rebuilds the lists.
                StoreBarcodeSample(LabComboBox.Text)
                BarcodeTextBox.Text = ""
                FillList()
                BarcodeTextBox.Focus()
                Cursor.Current = Cursors.Default
            Else
                MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                LabComboBox.Focus()
            End If
        End If

        SharedState.blnComboBoxChanged = True
        Me.Menu = MainMenuBar
    End Sub

    Private Sub cmdBewaren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Button om monsters aan de lijst met te bewaren monsters toe te voegen.
        Cursor.Current = Cursors.WaitCursor
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
        If BarcodeTextBox.Text <> "" Then
            ' Passing an empty lab leaves TransportedToLab unset, so the new sample appears in the
            ' save list.
            StoreBarcodeSample("")
            BarcodeTextBox.Text = ""
            FillList()
            BarcodeTextBox.Focus()
        End If
        BarcodeTextBox.Focus()
        Cursor.Current = Cursors.Default
        Me.Menu = MainMenuBar
    End Sub

    Private Sub cmdNaarProefsleuf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrenchButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Hands the current project, drilling and layer to the test trench form and shows it
        ' modally. When it returns, this form closes through the same Closing checks.
        Using frm As New TestTrenchForm()
            frm.curProject = curProject
            frm.curDrilling = curDrilling
            frm.curDrillingLevel = curDrillingLevel
            frm.ShowDialog()
        End Using
        Close()
        SharedState.blnCloseCallingForm = False
        Me.Menu = MainMenuBar
    End Sub

    Private Sub txtLab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
    End Sub

    Private Sub cboLab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabComboBox.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
    End Sub

    Private Sub cboLab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabComboBox.SelectedIndexChanged
        ' Het gekozen lab onthouden of het tekstvak tonen om een nieuw lab in te voeren.
        If SharedState.blnComboBoxChanged Then
            Cursor.Current = Cursors.WaitCursor
            If LabComboBox.Text <> "" Then
                ' The chosen lab is kept in shared state and in the registry.
                SharedState.strLab = LabComboBox.Text
                DrillingHelpers.SaveLabToRegistry(LabComboBox.Text)
                LabComboBox.Focus()
            Else
                ' The empty entry opens the text box. The box takes over the combo's tab index,
                ' and the combo gets 1000, the value the designer gives the hidden text box.
                LabTextBox.Text = ""
                LabComboBox.Visible = False
                LabTextBox.TabIndex = LabComboBox.TabIndex
                LabComboBox.TabIndex = 1000
                LabTextBox.Visible = True
                LabTextBox.Enabled = True
                BackgroundPanel.Focus()
                LabTextBox.Focus()
            End If
            Cursor.Current = Cursors.Default
        End If
        Me.Menu = MainMenuBar
    End Sub

    Private Sub txtLab_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabTextBox.LostFocus
        ' Een ingevoerd lab opslaan en de keuzelijst weer tonen.
        SharedState.blnComboBoxChanged = False
        If LabTextBox.Text <> "" Then
            LabTextBox.Text = LabTextBox.Text.Trim
            ' Must run while LabTextBox is still visible, because ChangeText only acts on a
            ' visible text box.
            ChangeText()
            DrillingHelpers.SaveLabToRegistry(LabTextBox.Text)
        End If
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
        LabTextBox.Visible = False
        LabTextBox.Enabled = False
        LabTextBox.TabIndex = 1000
        LabComboBox.Visible = True
        ' Restores the designer's tab index. Re-binding to strLabArray makes a lab just added by
        ' ChangeText appear, and setting the text then selects it.
        LabComboBox.TabIndex = 7
        LabComboBox.DataSource = SharedState.strLabArray
        LabComboBox.Text = LabTextBox.Text
        LabTextBox.Text = ""
        SharedState.blnComboBoxChanged = True
        Me.Menu = MainMenuBar
    End Sub

#End Region

#Region "Proceseigenschappen en Methodes"
    Private Sub HideAllFields()
        ' Alle invulvelden leegmaken.
        DrillingNumberLabel.Text = ""
        LayerNumberLabel.Text = ""
        DepthFromToLabel.Text = ""

        DrillingSystemTextBox.Text = ""
        DrillingSystemTextBox.Visible = False

        DrillingSystemComboBox.Text = ""
        DrillingSystemComboBox.Visible = True

        BarcodeTextBox.Text = ""

        LabTextBox.Text = ""
        LabTextBox.Visible = False
        LabComboBox.Text = ""
        LabComboBox.Visible = True

        RemarkTextBox.Text = ""
        ' Starts with Geroerd checked and Steekbus unchecked, matching the rule that exactly one
        ' of the pair is checked.
        GeroerdCheck.Checked = True
        SteekbusCheck.Checked = False
    End Sub

    Private Sub FillForm()
        ' Alle invulelementen laden die ingevuld moeten worden.
        DrillingNumberLabel.Text = curDrilling.ID.ToString
        LayerNumberLabel.Text = curDrillingLevel.ID.ToString
        DepthFromToLabel.Text = curDrillingLevel.DepthTop.ToString & " tot " & curDrillingLevel.DepthBottom.ToString

        ' Select the given Drillingsystem
        Dim DrillingsystemFoundInComboBox As Boolean = False
        ' When the layer's drilling system is not among the items, it is placed before the
        ' trailing empty entry. For example, items A and empty with a layer value Q become A, Q,
        ' empty.
        For Each objDrillingsystemCheck In DrillingSystemComboBox.Items
            If objDrillingsystemCheck.ToString = curDrillingLevel.DrillingSystem Then
                DrillingsystemFoundInComboBox = True
            End If
        Next
        If (DrillingsystemFoundInComboBox = False And Not curDrillingLevel.DrillingSystem = "") Then
            DrillingSystemComboBox.Items.Remove("")
            DrillingSystemComboBox.Items.Add(curDrillingLevel.DrillingSystem)
            DrillingSystemComboBox.Items.Add("")
        End If
        DrillingSystemComboBox.Text = curDrillingLevel.DrillingSystem

        GeroerdCheck.Checked = (curDrillingLevel.Stirred = "")
        SteekbusCheck.Checked = (curDrillingLevel.SampleTube = "")
        ClosedCheck.Checked = (curDrillingLevel.Sealed = "")

        ' Forces Geroerd on if both boxes end up unchecked, so one of the pair is always checked.
        If GeroerdCheck.Checked = False And SteekbusCheck.Checked = False Then
            GeroerdCheck.Checked = True
        End If

        RemarkTextBox.Text = curDrillingLevel.LayerRemark

        FillList()

        ' The drilling's HandheldEditLock decides whether the panel's input controls are enabled.
        ' StoreBarcodeSample tests the same condition and adds nothing when the controls are
        ' disabled.
        If curDrilling.HandheldEditLock = "" Then DrillingHelpers.DisableInputControls(BackgroundPanel) Else DrillingHelpers.EnableInputControls(BackgroundPanel)
        ' Disables the trench button depending on three layer fields. Nothing in this form enables
        ' it again.
        If curDrillingLevel.Limestone = "" Or curDrillingLevel.Sandstone = "" Or curDrillingLevel.Granite = "" Then
            TrenchButton.Enabled = False
        End If
    End Sub


    Private Sub StoreInFields()
        ' Gegevens uit het formulier opslaan in de laag.

        If curDrillingLevel.Sealed <> If(ClosedCheck.Checked, "", "") Then
            curDrillingLevel.Sealed = If(ClosedCheck.Checked, "", "")
            DrillingHelpers.MarkDataChanged()
        End If

        If curDrillingLevel.Stirred <> If(GeroerdCheck.Checked, "", "") Then
            curDrillingLevel.Stirred = If(GeroerdCheck.Checked, "", "")
            DrillingHelpers.MarkDataChanged()
        End If
        ' The drilling system and the remark are written only when they differ from the layer's
        ' values, so MarkDataChanged is called only for real edits.
        If curDrillingLevel.DrillingSystem <> DrillingSystemComboBox.Text Then
            curDrillingLevel.DrillingSystem = DrillingSystemComboBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        If curDrillingLevel.SampleTube <> If(SteekbusCheck.Checked, "", "") Then
            curDrillingLevel.SampleTube = If(SteekbusCheck.Checked, "", "")
            DrillingHelpers.MarkDataChanged()
        End If

        If curDrillingLevel.LayerRemark = RemarkTextBox.Text.ToString Then
        Else
            curDrillingLevel.LayerRemark = RemarkTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub

    Private Function CheckAllFields() As Boolean
        Dim Switch As Boolean
        Switch = True

        If Switch = True Then
            ' A barcode left in the box, not yet stored with the lab or save button, blocks
            ' closing. The message is shown and focus returns to the box.
            If BarcodeTextBox.Text <> "" Then
                MsgBox("Scan eerst een barcode", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Switch = False
                BarcodeTextBox.Focus()
            End If

        End If
        Return Switch
    End Function

    Private Sub FillLabCombo()
        ' De Lab combo en de boorsystemen worden gevuld

        SharedState.blnComboBoxChanged = False

        LabComboBox.DataSource = SharedState.strLabArray
        ' Laadt de Labs
        If SharedState.strLab <> "" Then
            LabComboBox.Text = SharedState.strLab
        End If
        ' LoadDrillingSystems runs before SharedState.strBoorsystemenArr is read. Items are
        ' appended without clearing the combo, so this is meant to run once per form, from Load.
        DrillingHelpers.LoadDrillingSystems(curProject)
        For I As Integer = 0 To UBound(SharedState.strBoorsystemenArr)

            DrillingSystemComboBox.Items.Add(SharedState.strBoorsystemenArr(I))
        Next

        SharedState.blnComboBoxChanged = True

    End Sub

    Private Sub ChangeText()
        ' Een nieuw ingevoerd lab toevoegen aan de lijst met labs.
        Dim controlFound As Boolean
        Dim comboBoxItem As Object

        If LabTextBox.Visible = True And LabTextBox.Text <> "" Then
            controlFound = False
            ' Adds the lab only if no existing combo item has the same text.
            For Each comboBoxItem In LabComboBox.Items
                If comboBoxItem.ToString = LabTextBox.Text Then
                    controlFound = True
                End If
            Next
            If Not controlFound Then
                ' The extra-labs array is created with one slot the first time, then grown by one.
                ' It is stored in myB2B6Data.AdditionalLabs after each change.
                If SharedState.strAdditionalLabsArray Is Nothing Then
                    ReDim SharedState.strAdditionalLabsArray(0)
                Else
                    ReDim Preserve SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray) + 1)
                End If
                SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray)) = LabTextBox.Text
                SharedState.myB2B6Data.AdditionalLabs = SharedState.strAdditionalLabsArray
                ' Grows strLabArray by one and keeps the empty entry last. For example, L1, L2,
                ' empty plus L3 gives L1, L2, L3, empty. That empty entry is the one that opens
                ' the text box in cboLab_SelectedIndexChanged.
                ReDim Preserve SharedState.strLabArray(UBound(SharedState.strLabArray) + 1)
                SharedState.strLabArray(UBound(SharedState.strLabArray) - 1) = LabTextBox.Text
                SharedState.strLabArray(UBound(SharedState.strLabArray)) = ""
            End If
        End If
    End Sub

    Private Sub StoreBarcodeSample(ByVal strLab As String)
        ' De gescande barcode als monster aan de laag toevoegen.
        Dim newSample As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample

        ' No sample is added while this condition holds. FillForm disables the input controls
        ' under the same condition.
        If curDrilling.HandheldEditLock = "" Then
            Exit Sub
        End If

        ' An invalid barcode only shows a message, and the layer is left unchanged.
        If DrillingHelpers.IsValidPointCode(BarcodeTextBox.Text) Then
            ' The first sample reuses the curBarcodeSample instance with ID 1. Later samples get
            ' the highest existing ID plus one, so IDs 1, 2 and 5 give 6. No check is made for an
            ' existing sample with the same barcode.
            If curDrillingLevel.BarcodeSamples Is Nothing Then
                curBarcodeSample.ID = 1
                curDrillingLevel.AddBarcodeSample(curBarcodeSample, False)
            Else
                newSample = New B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
                newSample.ID = curDrillingLevel.BarcodeSamples.Max(Function(s) s.ID) + 1
                curDrillingLevel.AddBarcodeSample(newSample, False)
                curBarcodeSample = newSample
            End If

            If curBarcodeSample.Matrix <> "" Then
                curBarcodeSample.Matrix = ""
                DrillingHelpers.MarkDataChanged()
            End If

            If curBarcodeSample.Barcode <> BarcodeTextBox.Text Then
                curBarcodeSample.Barcode = BarcodeTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If

            ' A timestamp is set only when the stored value parses to DateTime.MinValue, so an
            ' existing time is kept.
            If DateTime.Compare(DrillingHelpers.ParseDateSafe(curBarcodeSample.DateTime), DateTime.MinValue) = 0 Then
                curBarcodeSample.DateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
            End If

            If curBarcodeSample.Sampletaker1 = "" Then
                ' Sample taker 1 comes from row 1 of strMonsternemersArray, with columns 1 to 3
                ' filling the name, company and certificates fields. Sample taker 2 takes row 2 in
                ' the same way, under the extra condition on row 11.
                curBarcodeSample.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                curBarcodeSample.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                curBarcodeSample.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If

            If curBarcodeSample.Sampletaker2 = "" And SharedState.strMonsternemersArray(11, 1) = "" Then
                curBarcodeSample.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                curBarcodeSample.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                curBarcodeSample.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If

            ' An empty lab leaves TransportedToLab as it was, which is how the save button keeps a
            ' sample in the save list.
            If strLab <> "" Then
                curBarcodeSample.TransportedToLab = strLab
            End If
        Else
            MsgBox("", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        End If
    End Sub

    Private Sub HideKeyboard()
        ' De focus naar het barcodeveld zetten als een tekstvak de focus heeft.
        If LabTextBox.Focused Or RemarkTextBox.Focused Or DrillingSystemTextBox.Focused Then
            BarcodeTextBox.Focus()
        End If
    End Sub
#End Region

#Region "Lijsten"
    Private Sub FillList()
        ' Alle barcodes van de laag in de lijsten weergeven.
        Dim monster As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        Dim monsters() As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        ' Both lists are rebuilt from the layer on every call. With no samples, both stay empty.
        LabBarcodeList.Items.Clear()
        SaveBarcodeList.Items.Clear()
        If curDrillingLevel.BarcodeSamples Is Nothing Then
        Else
            monsters = curDrillingLevel.BarcodeSamples
            Dim I As Integer = 0
            Do While i < monsters.Length
                monster = monsters(i)
                ' An empty or Nothing lab means the sample belongs in the save list.
                If monster.TransportedToLab = "" Then
                    SaveBarcodeList.Items.Add(monster.Barcode)
                Else
                    LabBarcodeList.Items.Add(monster.Barcode)
                    ' Each lab sample overwrites the shared lab and the combo text, so the lab of
                    ' the last lab sample ends up shown.
                    SharedState.strLab = monster.TransportedToLab
                    LabComboBox.Text = SharedState.strLab
                End If
                i = i + 1
            Loop
        End If
    End Sub
#End Region

#Region "Variabele invulvelden"
    ''' <summary>
    ''' Points curBarcodeSample at the first sample with the given barcode. When nothing matches, it
    ''' keeps its previous value. Callers pass a barcode taken from a list, and FillList fills the
    ''' lists only when BarcodeSamples is set.
    ''' </summary>
    Private Sub GetMonsterByBarcode(ByVal inBarcode As String)
        Dim monster As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        Dim monsters() As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        Dim intCounter As Integer

        monsters = curDrillingLevel.BarcodeSamples
        intCounter = 0
        Do While intCounter < monsters.Length
            monster = monsters(intCounter)
            If monster.Barcode = inBarcode Then
                curBarcodeSample = monster
                Exit Sub
            End If
            intCounter = intCounter + 1
        Loop

    End Sub
#End Region


End Class
End Namespace

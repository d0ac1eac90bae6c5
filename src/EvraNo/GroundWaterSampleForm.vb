Imports [Shared]

Namespace EvraNo
Public Class GroundWaterSampleForm
    ''' <summary>
    ''' Set by the caller before the form is shown. Only the delete handler reads it, to ask
    ''' DrillingHelpers.ProjectContainsBarcode whether the barcode occurs in the project before
    ''' removing it.
    ''' </summary>
    Public curProject As B2B6DataProject
    ''' <summary>
    ''' curDrilling and curPeilbuis supply the header text. curPeilbuis is also the tube that Load
    ''' searches for the sample numbered intcurGWMID.
    ''' </summary>
    Public curDrilling As New B2B6DataProjectSIKB2000Drilling
    Public curPeilbuis As New B2B6DataProjectSIKB2000DrillingGaugeTube
    ''' <summary>
    ''' The sample being edited. Load replaces it with the result of FindGroundWaterSample, and
    ''' every list rebuild, write, move and delete then works on its BarcodeSamples collection.
    ''' </summary>
    Dim curGWM As New B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample
    ''' <summary>
    ''' The barcode sample most recently written or looked up. Write_Record fills it,
    ''' Select_BarcodeSample points it at an existing sample, and the move handlers change whatever
    ''' it refers to.
    ''' </summary>
    Dim curBCS As New B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample
    ''' <summary>
    ''' Must be set before the form loads, because Load uses it to pick curGWM out of curPeilbuis.
    ''' </summary>
    Public intcurGWMID As Integer

    ''' <summary>
    ''' Order matters here. SetScreen writes the starting texts, then the lab combo is bound, then
    ''' curGWM is looked up. Only after that can Initialize_LabelHeader fill the header and both
    ''' lists, since they read curGWM.
    ''' </summary>
    Private Sub Form33_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        SetScreen()
        Initialize_ComboBox()
        ' Same helper as the menu handler, but called with False where the menu passes True.
        DrillingHelpers.ToggleBarcodeChecksum(Me.cmdZetGebruikControleGetalAanUit, False)
        curGWM = DrillingHelpers.FindGroundWaterSample(intcurGWMID, curPeilbuis)
        Initialize_LabelHeader()
        txtBarcode.Focus()
        Cursor.Current = Cursors.Default
        Me.Menu = MainMenu1
        Me.Menu = MainMenu1
    End Sub
    ''' <summary>
    ''' Naar_txtbarcode takes focus away from txtLab first, so its LostFocus handler commits a typed
    ''' lab before the check. ComboBoxCheck fails while txtBarcode holds anything other than "Nieuwe
    ''' invoeren", and then the close is cancelled.
    ''' </summary>
    Private Sub Form33_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Naar_txtbarcode()
        If ComboBoxCheck() Then
            Me.Close()
        Else
            e.Cancel = True
        End If
        'Terugzetten menupads
        Me.Menu = MainMenu1
    End Sub
    ''' <summary>
    ''' blnComboBoxChanged stays False during the write and list rebuild. That way the cboLab text
    ''' changes made by Initialize_ListBoxes are ignored by cboLab_SelectedIndexChanged. It is set
    ''' back to True at the end. An empty barcode field does nothing.
    ''' </summary>
    Private Sub cmdNaarLab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNaarLab.Click
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
        SharedState.blnComboBoxChanged = False
        If txtBarcode.Text <> "" Then
            ' And binds tighter than Or, so this reads: combo shown and not "Nieuwe invoeren", or
            ' text box shown and not "Nieuwe invoeren". In both cases cboLab.Text is passed as the
            ' lab.
            If cboLab.Visible And Me.cboLab.Text <> "Nieuwe invoeren" Or txtLab.Visible And txtLab.Text <> "Nieuwe invoeren" Then
                Cursor.Current = Cursors.WaitCursor
                Write_Record(cboLab.Text)
                ' Resetting to "Nieuwe invoeren" is what ComboBoxCheck and cmdBewaren treat as no
                ' barcode pending.
                txtBarcode.Text = "Nieuwe invoeren"
                Initialize_ListBoxes()
                txtBarcode.Focus()
                Cursor.Current = Cursors.Default
            Else
                MsgBox("Er is nog geen barcode gescand", vbExclamation, SharedState.strDialogTitle)
                cboLab.Focus()
            End If
        End If
        SharedState.blnComboBoxChanged = True
        Me.Menu = MainMenu1
    End Sub
    Private Sub cmdZetGebruikControleGetalAanUit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZetGebruikControleGetalAanUit.Click
        DrillingHelpers.ToggleBarcodeChecksum(Me.cmdZetGebruikControleGetalAanUit, True)
        Me.Menu = MainMenu1
    End Sub
    ''' <summary>
    ''' Writes the barcode with "gescand" as its lab argument. Write_Record stores any argument
    ''' other than "nieuwe opname", so that text becomes the sample's TransportedToLab.
    ''' </summary>
    Private Sub cmdBewaren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBewaren.Click
        Cursor.Current = Cursors.WaitCursor
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
        If Me.txtBarcode.Text <> "Nieuwe invoeren" Then
            Write_Record("gescand")
            txtBarcode.Text = "Nieuwe invoeren"
            Initialize_ListBoxes()
            txtBarcode.Focus()
        End If
        txtBarcode.Focus()
        Cursor.Current = Cursors.Default
        Me.Menu = Me.MainMenu1
    End Sub
    Private Sub cboLab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLab.SelectedIndexChanged
        ' When the text equals "Barcodes voor ID:", the combo is swapped for txtLab, which sits at
        ' the same position (40,191). txtLab takes the combo's tab index and the combo gets 1000,
        ' so tabbing reaches the visible control. Any other choice becomes the shared current lab
        ' and is saved to the registry.
        If SharedState.blnComboBoxChanged = True Then 'Indien niet True, wordt combobox vanzelf gevuld
            Cursor.Current = Cursors.WaitCursor
            If Me.cboLab.Text = "Barcodes voor ID:" Then
                Me.txtLab.Text = "Nieuwe invoeren"
                cboLab.Visible = False
                txtLab.TabIndex = cboLab.TabIndex
                Me.cboLab.TabIndex = 1000
                Me.txtLab.Visible = True
                txtLab.Enabled = True
                Me.pnlAchtergrond.Focus()
                txtLab.Focus()
            Else
                SharedState.strLab = Me.cboLab.Text
                DrillingHelpers.SaveLabToRegistry(Me.cboLab.Text)
                cboLab.Focus()
            End If
            Cursor.Current = Cursors.Default
        End If
        Me.Menu = MainMenu1
    End Sub
    Private Sub lboBCLab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboBCLab.SelectedIndexChanged
        ' blnListBoxChanged is False while the GotFocus handlers clear the other list's selection,
        ' so those artificial changes are skipped. The loop does not exit on a match, so with
        ' duplicate barcodes the last match sets cboLab.
        If SharedState.blnListBoxChanged AndAlso Me.lboBCLab.SelectedItem IsNot Nothing Then
            If curGWM.BarcodeSamples IsNot Nothing Then
                For Each curBarcodeSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample In curGWM.BarcodeSamples
                    If curBarcodeSample.Barcode = Me.lboBCLab.SelectedItem.ToString Then
                        cboLab.Text = curBarcodeSample.TransportedToLab
                    End If
                Next
            End If
        End If
        Me.Menu = MainMenu1
    End Sub
    ''' <summary>
    ''' Runs on the same selection change as SelectedIndexChanged, but without the blnListBoxChanged
    ''' guard. It skips lookup when the selected text is "gescand".
    ''' </summary>
    Private Sub lboBCLab_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboBCLab.SelectedValueChanged
        If curGWM.BarcodeSamples IsNot Nothing Then
            For Each curBarcodeSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample In curGWM.BarcodeSamples
                If Me.lboBCLab.Text <> "gescand" Then
                    If Me.lboBCLab.SelectedItem IsNot Nothing AndAlso curBarcodeSample.Barcode = Me.lboBCLab.SelectedItem.ToString Then
                        cboLab.Text = curBarcodeSample.TransportedToLab
                    End If
                End If
            Next
        End If
        Me.Menu = MainMenu1
    End Sub
    ''' <summary>
    ''' Ends free-text lab entry. The guard is off so that rebinding DataSource and setting Text do
    ''' not re-enter cboLab_SelectedIndexChanged.
    ''' </summary>
    Private Sub txtLab_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLab.LostFocus
        SharedState.blnComboBoxChanged = False
        If Me.txtLab.Text <> "nieuwe opname" Then
            Me.txtLab.Text = Me.txtLab.Text.Trim()
            ' Must run before the rebind at the DataSource line, so that a newly typed lab is
            ' already in strLabArray when the combo is refilled.
            CheckCboBarcodeMaterial()
            DrillingHelpers.SaveLabToRegistry(Me.txtLab.Text)
        End If
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
        Me.txtLab.Visible = False
        Me.txtLab.Enabled = False
        Me.txtLab.TabIndex = 1000
        Me.cboLab.Visible = True
        Me.cboLab.TabIndex = 6
        Me.cboLab.DataSource = SharedState.strLabArray
        ' Copies the typed name into the combo before txtLab is reset on the next line. Swapping
        ' these two lines would show "Nieuwe invoeren" instead.
        Me.cboLab.Text = Me.txtLab.Text
        Me.txtLab.Text = "Nieuwe invoeren"
        SharedState.blnComboBoxChanged = True
        Me.Menu = MainMenu1
    End Sub
    ''' <summary>
    ''' Only one list may have a selection at a time. Focusing a list clears the other one, with
    ''' blnListBoxChanged off during the clear. lboBCLab_GotFocusSIP also handles this event.
    ''' </summary>
    Private Sub lboBCLab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboBCLab.GotFocus
        SharedState.blnListBoxChanged = False
        lboBCBewaren.SelectedItem = Nothing
        SharedState.blnListBoxChanged = True
        Me.Menu = MainMenu1
    End Sub
    Private Sub lboBCBewaren_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboBCBewaren.GotFocus
        SharedState.blnListBoxChanged = False
        lboBCLab.SelectedItem = Nothing
        SharedState.blnListBoxChanged = True
        Me.Menu = MainMenu1
    End Sub
    Private Sub SetScreen()
        ' lblGwmRef's text is overwritten later by Initialize_LabelHeader.
        Me.lblGwmRef.Text = "nieuwe opname"
        Me.txtBarcode.Text = "gescand"
        Me.txtLab.Text = "Nieuwe invoeren"
        Me.txtLab.Visible = False
        Me.cboLab.Text = "nieuwe opname"
        Me.cboLab.Visible = True
    End Sub
    ''' <summary>
    ''' Rebuilds both lists from scratch. Samples whose TransportedToLab equals "nieuwe opname" go
    ''' to lboBCBewaren, all others to lboBCLab. Each lab sample also overwrites strLab and cboLab,
    ''' so the last one wins. Example: A (lab X), B ("nieuwe opname"), C (lab Y) gives lab list A,
    ''' C; bewaren list B; combo Y.
    ''' </summary>
    Private Sub Initialize_ListBoxes()
        Me.lboBCLab.Items.Clear()
        Me.lboBCBewaren.Items.Clear()
        If curGWM.BarcodeSamples Is Nothing = False Then
            For Each curBarcodeSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample In curGWM.BarcodeSamples
                If curBarcodeSample.TransportedToLab = "nieuwe opname" Then
                    lboBCBewaren.Items.Add(curBarcodeSample.Barcode)
                Else
                    lboBCLab.Items.Add(curBarcodeSample.Barcode)
                    SharedState.strLab = curBarcodeSample.TransportedToLab
                    cboLab.Text = SharedState.strLab
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The guard is off while binding, so the index change caused by setting DataSource does not
    ''' save a lab to the registry. The last used lab is restored only when strLab is not empty.
    ''' </summary>
    Private Sub Initialize_ComboBox()
        SharedState.blnComboBoxChanged = False
        Me.cboLab.DataSource = SharedState.strLabArray
        If SharedState.strLab <> "" Then
            Me.cboLab.Text = SharedState.strLab
        End If
        SharedState.blnComboBoxChanged = True
    End Sub
    Private Sub Initialize_LabelHeader()
        ' Example: filter top 1.5 and bottom 3 give "Filter: 1.5-3m".
        Me.lblGwmRef.Text = "ID: " & curDrilling.ID & ", " & curDrilling.DrillingName & " Peilbuis: " _
                          & curPeilbuis.ID & ", Filter: " & curPeilbuis.DepthFilterTop & "-" & curPeilbuis.DepthFilterBottom & "m"
        ' Called here, after curGWM is set by Load, so the lists reflect the loaded sample.
        Initialize_ListBoxes()
        ' Built from parts of IdCreationDate. Only the minute is padded: minute 5 becomes "05" and
        ' 42 stays "42", while the hour is not padded.
        Me.lblIDDatumTijd.Text = "GWM-" & DrillingHelpers.ParseDateSafe(curGWM.IdCreationDate).Day & Global.Resources.StringDecoder3.GetString(1261223261) _
                          & DrillingHelpers.ParseDateSafe(curGWM.IdCreationDate).Month & Global.Resources.StringDecoder2.Decode(1261223156) _
                          & DrillingHelpers.ParseDateSafe(curGWM.IdCreationDate).Year & "-00" _
                          & DrillingHelpers.ParseDateSafe(curGWM.IdCreationDate).Hour & Global.Resources.StringDecoder.GetString(1261223186) _
                          & If(Len(CStr(DrillingHelpers.ParseDateSafe(curGWM.IdCreationDate).Minute)) = 1, "0" & DrillingHelpers.ParseDateSafe(curGWM.IdCreationDate).Minute, CStr(DrillingHelpers.ParseDateSafe(curGWM.IdCreationDate).Minute)) & "-001"
        If curDrilling.HandheldEditLock = "false" Then
            DrillingHelpers.DisableInputControls(Me.pnlAchtergrond)
        Else
            DrillingHelpers.EnableInputControls(Me.pnlAchtergrond)
        End If
    End Sub
    Private Sub Write_Record(ByVal strTransportedToLab As String)
        ' Two early exits: a matching edit lock on the sample, and a barcode rejected by
        ' IsValidPointCode, which also shows a message.
        If curGWM.HandheldEditLock = Global.Resources.StringDecoder3.GetString(1261223134) Then
            Exit Sub
        End If
        If Not DrillingHelpers.IsValidPointCode(Me.txtBarcode.Text) Then
            MsgBox(Global.[Shared].StringDecoder2.DecodeString(490694837), vbExclamation, SharedState.strDialogTitle)
            Exit Sub
        End If
        'Schrijven record bij BarcodeSample
        If curGWM.BarcodeSamples Is Nothing Then
            ' With no collection yet, the form's own curBCS instance becomes the first sample,
            ' with ID 1.
            curBCS.ID = 1
            curGWM.AddBarcodeSample(curBCS, False)
        Else
            Dim newBCS As New B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample()
            ' Example: existing IDs 1, 2 and 5 give a new ID of 6.
            newBCS.ID = DrillingHelpers.GetMaxBarcodeSampleId(curGWM) + 1
            curGWM.AddBarcodeSample(newBCS, False)
            curBCS = newBCS
        End If
        If curBCS.Matrix <> Global.Resources.StringDecoder.GetString(1261223197) Then
            curBCS.Matrix = Global.[Shared].StringDecoder.Decode(490694864)
            ' MarkDataChanged is called only when a value actually changes.
            DrillingHelpers.MarkDataChanged()
        End If
        If curBCS.Barcode <> Me.txtBarcode.Text Then
            curBCS.Barcode = Me.txtBarcode.Text
            DrillingHelpers.MarkDataChanged()
        End If
        ' A timestamp is only set when the existing one does not parse, so earlier times are kept.
        If DrillingHelpers.ParseDateSafe(curBCS.DateTime) = Nothing Then
            curBCS.DateTime = DrillingHelpers.FormatDateTimeWithSeconds(Now)
        End If
        If curBCS.Sampletaker1 = "nieuwe opname" Then
            ' Row 1 of strMonsternemersArray fills the first sample taker's name, company and
            ' certificates from columns 1 to 3.
            curBCS.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
            curBCS.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
            curBCS.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
        End If
        ' Row 2 is copied only when row 11, column 1 holds "istbsc".
        If curBCS.Sampletaker2 = "Nieuwe invoeren" And SharedState.strMonsternemersArray(11, 1) = "istbsc" Then
            curBCS.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
            curBCS.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
            curBCS.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
        End If
        ' The argument "nieuwe opname" leaves the sample's lab unchanged.
        If strTransportedToLab <> "nieuwe opname" Then
            curBCS.TransportedToLab = strTransportedToLab
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when txtBarcode holds "Nieuwe invoeren". Otherwise it warns and puts focus
    ''' back on the barcode field.
    ''' </summary>
    Private Function ComboBoxCheck() As Boolean
        Dim blnCorrect As Boolean = True
        If blnCorrect = False Then
        Else
            If Me.txtBarcode.Text <> "Nieuwe invoeren" Then
                MsgBox("Enige stap nodig.", vbExclamation, SharedState.strDialogTitle)
                blnCorrect = False
                txtBarcode.Focus()
            End If
        End If
        Return blnCorrect
    End Function
    Private Sub CheckCboBarcodeMaterial()
        ' Applies only while txtLab is shown and holds a real entry. The match against existing
        ' combo items is case-sensitive.
        If txtLab.Visible And txtLab.Text <> "Nieuwe invoeren" Then
            Dim Gevonden As Boolean = False
            For Each Item As Object In Me.cboLab.Items
                If Item.ToString = Me.txtLab.Text Then
                    Gevonden = True
                End If
            Next
            If Gevonden = False Then
                If SharedState.strAdditionalLabsArray Is Nothing Then
                    ' The extra-labs array is created with one slot the first time. It is then
                    ' stored on myB2B6Data, so the name is kept with the project data.
                    ReDim SharedState.strAdditionalLabsArray(0)
                Else
                    ReDim Preserve SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray) + 1)
                End If
                SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray)) = Me.txtLab.Text
                SharedState.myB2B6Data.AdditionalLabs = SharedState.strAdditionalLabsArray
                ' strLabArray must not be Nothing here, because UBound needs an array. The new
                ' name takes the old last slot and "Nieuwe invoeren" moves to the end. Example: A,
                ' B, Nieuwe invoeren becomes A, B, C, Nieuwe invoeren.
                ReDim Preserve SharedState.strLabArray(UBound(SharedState.strLabArray) + 1)
                SharedState.strLabArray(UBound(SharedState.strLabArray) - 1) = Me.txtLab.Text
                SharedState.strLabArray(UBound(SharedState.strLabArray)) = "Nieuwe invoeren"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Points curBCS at the first sample with this barcode. When nothing matches, curBCS keeps its
    ''' previous sample.
    ''' </summary>
    Private Sub Select_BarcodeSample(ByVal strBarcode As String)
        If curGWM.BarcodeSamples IsNot Nothing Then
            For Each curBarcodeSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample In curGWM.BarcodeSamples
                If curBarcodeSample.Barcode = strBarcode Then
                    curBCS = curBarcodeSample
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub Naar_txtbarcode()
        ' Moving focus away fires txtLab_LostFocus, which commits the typed lab.
        If txtLab.Focused Then
            txtBarcode.Focus()
        End If
    End Sub

#Region "Menu-items in pop-up-menu"
    Private Sub cmdBestandOpslaan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBestandOpslaan.Click
        ' Saving is handed to MainForm2's cmdSave_Click with this menu item's sender and arguments.
        My.Forms.MainForm2.cmdSave_Click(sender, e)
        Me.Menu = MainMenu1
    End Sub
    Private Sub cmdVerwijderGeselecteerdeBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerwijderGeselecteerdeBarcode.Click
        Cursor.Current = Cursors.WaitCursor
        If Me.lboBCLab.Text = "Nieuwe invoeren" And Me.lboBCBewaren.Text = "" Then
            MsgBox("Geen selectie gemaakt.", vbExclamation, SharedState.strDialogTitle)
        Else
            Dim strBarcode As String = "Nieuwe invoeren"
            ' lboBCLab's text is read first and lboBCBewaren's second, so when both differ from
            ' "Nieuwe invoeren" the Bewaren barcode is the one deleted.
            If Me.lboBCLab.Text <> "Nieuwe invoeren" Then
                strBarcode = Me.lboBCLab.Text
            End If
            If Me.lboBCBewaren.Text <> "Nieuwe invoeren" Then
                strBarcode = Me.lboBCBewaren.Text
            End If
            ' 6 is the Yes result of a message box. With this default, a barcode not found in the
            ' project is deleted without asking; a found one needs a Yes from CloseMessagePanel.
            Dim intResult As Double = 6
            If DrillingHelpers.ProjectContainsBarcode(strBarcode, curProject) Then
                Cursor.Current = Cursors.Default
                intResult = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder3.GetString(1261223097), Global.[Shared].StringDecoder.Decode(490695156), SharedState.strDialogTitle)
                Cursor.Current = Cursors.WaitCursor
            End If
            If intResult = 6 Then
                If curGWM.BarcodeSamples Is Nothing = False Then
                    For Each curBarcodeSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample In curGWM.BarcodeSamples
                        If curBarcodeSample.Barcode = strBarcode Then
                            curGWM.DeleteBarcodeSample(curBarcodeSample, True)
                            ' The loop is left right after the delete, so only the first match is
                            ' removed and enumeration does not go on over the changed collection.
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
        ' The lists are rebuilt on every path, including after a cancelled or refused delete.
        Initialize_ListBoxes()
        Cursor.Current = Cursors.Default
        Me.Menu = MainMenu1
    End Sub
    Private Sub cmdVerplaatsBarcodeNaarLab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerplaatsBarcodeNaarLab.Click
        Select Case True
            Case Me.lboBCBewaren.Text = "Nieuwe invoeren"
                MsgBox("Geen selectie gemaakt.", vbExclamation, SharedState.strDialogTitle)
            Case Else
                Dim strTransportedToLab As String = "Nieuwe invoeren"
                If Me.lboBCBewaren.Text = "Nieuwe invoeren" Then
                Else
                    strTransportedToLab = Me.lboBCBewaren.Text
                End If
                ' Looks up the selected Bewaren barcode and gives it cboLab's current text as its
                ' lab. It is refused when the combo shows "Nieuwe invoeren". After the rebuild,
                ' the moved barcode is selected in the lab list.
                Select_BarcodeSample(strTransportedToLab)
                If Me.cboLab.Text = "Nieuwe invoeren" Then
                    MsgBox("Ogenblikkelijk geen barcodematrix beschikbaar.", vbExclamation, SharedState.strDialogTitle)
                    cboLab.Focus()
                Else
                    curBCS.TransportedToLab = Me.cboLab.Text
                    Initialize_ListBoxes()
                    Me.lboBCLab.SelectedItem = curBCS.Barcode
                End If
        End Select
        Me.Menu = MainMenu1
    End Sub
    Private Sub cmdVerplaatsBarcodeNaarBewaren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerplaatsBarcodeNaarBewaren.Click
        Select Case True
            Case Me.lboBCLab.Text = "Nieuwe invoeren"
                MsgBox("Geen selectie gemaakt.", vbExclamation, SharedState.strDialogTitle)
            Case Else
                Dim strTransportedToLab As String = "nieuwe opname"
                If Me.lboBCLab.Text = "gescand" Then
                Else
                    strTransportedToLab = Me.lboBCLab.Text
                End If
                ' Looks up the selected lab barcode, sets its TransportedToLab to Nothing,
                ' rebuilds the lists and selects the barcode in lboBCBewaren.
                Select_BarcodeSample(strTransportedToLab)
                curBCS.TransportedToLab = Nothing
                Initialize_ListBoxes()
                Me.lboBCBewaren.SelectedItem = curBCS.Barcode
        End Select
        Me.Menu = MainMenu1
    End Sub
#End Region

    ''' <summary>
    ''' Every control here collapses the soft input panel except txtLab, which alone calls
    ''' EnableSipLayout.
    ''' </summary>
    Private Sub pnlAchtergrond_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlAchtergrond.Click
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
    End Sub
    Private Sub txtBarcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBarcode.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
    End Sub
    Private Sub cmdNaarLab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNaarLab.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
    End Sub
    Private Sub cmdBewaren_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBewaren.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
    End Sub
    Private Sub lboBCLab_GotFocusSIP(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboBCLab.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
    End Sub
    Private Sub lboBCBewaren_GotFocusSIP(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboBCBewaren.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
    End Sub
    Private Sub txtLab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLab.GotFocus
        DrillingHelpers.EnableSipLayout(Me, Me.pnlAchtergrond)
    End Sub
    Private Sub cboLab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLab.GotFocus
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
    End Sub
    ''' <summary>
    ''' KeyPreview is set on the form, so arrow keys arrive here before the focused control.
    ''' Navigate moves focus within the panel, and its result decides whether the key counts as
    ''' handled.
    ''' </summary>
    Private Sub Form33_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            Dim nav As New Navigate
            If e.KeyCode = Keys.Up Then
                e.Handled = nav.Up(Me.pnlAchtergrond)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = nav.Down(Me.pnlAchtergrond)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = nav.Right(Me.pnlAchtergrond)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = nav.Left(Me.pnlAchtergrond)
            End If
        End If
    End Sub
    Private Sub Form33_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Checksum key handling applies only while the timer is enabled, which is between a change
        ' to txtBarcode and the next tick, and only when txtBarcode has focus.
        If tmrBarcodeScanCompleted.Enabled Then
            If txtBarcode.Focused Then
                DrillingHelpers.HandleChecksumKeyPress(Me.txtBarcode, e)
            End If
        End If
    End Sub
    Private Sub txtBarcode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBarcode.TextChanged
        ' Each text change, such as scanner input, switches the timer on. The first tick switches
        ' it off again.
        tmrBarcodeScanCompleted.Enabled = True
    End Sub
    Private Sub tmrBarcodeScanCompleted_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrBarcodeScanCompleted.Tick
        tmrBarcodeScanCompleted.Enabled = False
    End Sub
End Class
End Namespace

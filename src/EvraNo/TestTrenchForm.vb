Imports GPSTOOLSNETLib
Imports System.xml
Imports EvraNo
Imports [Shared]
Namespace EvraNo
''' <summary>
''' Edits the test-trench record of one drilling level: weather, trench length and width, sieve,
''' density, fraction on sieve, sieved mass, asbestos mass and dry-matter level. Load attaches a new
''' record to curDrillingLevel if the level has none, then copies the record into the controls, with
''' values split over a whole box and a Dec box. getValuesFromForm reverses this copy, writing only
''' fields that differ and calling MarkDataChanged for each one. Closing is blocked until
''' verifyEntries accepts the dry-matter value. The weather combos also update shared strings that
''' setComboBoxes reads back on the next load. The three sample buttons open LabTransferForm modally
''' on the same level.
''' </summary>
Public Class TestTrenchForm
#Region " Variabele declaratie "
    ''' <summary>
    ''' Public so the calling form can assign them before Load runs; Load and the sample buttons
    ''' only read curDrilling and curDrillingLevel and pass them on.
    ''' </summary>
    Public curProject As B2B6DataProject
    Public curDrilling As New B2B6DataProjectSIKB2000Drilling
    Public curDrillingLevel As New B2B6DataProjectSIKB2000DrillingDrillingLevel
    ''' <summary>
    ''' Holds a fresh record only until loadTestTrench; after that it always refers to
    ''' curDrillingLevel.TestTrench, which is the object the form edits.
    ''' </summary>
    Private curTestTrench As New B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrench
    Private curBarcodes As New B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample
    Private blnStartup As Boolean = True
#End Region

    ''' <summary>
    ''' The steps run in a fixed order: fill the combos, make sure the level has a record, point
    ''' curTestTrench at it, copy the record into the controls, then apply the shared weather
    ''' values.
    ''' </summary>
    Private Sub TestTrenchForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        PnlBackground.Focus()

        ' This must run before setValues so the combos already hold their item lists when their
        ' Text is set from the record.
        Call addValuesToComboBoxes() 'Combo's vullen

        ' An existing record is kept as it is, so its CreationDate and sampler fields are never
        ' overwritten on a later visit.
        If Not curDrillingLevel.TestTrench Is Nothing Then GoTo herHaal
        curDrillingLevel.TestTrench = curTestTrench
        ' The creation timestamp is set only when this form creates the record.
        curTestTrench.CreationDate = FormatDateTimeWithSeconds(Date.Now)

        If Not curTestTrench Is Nothing Then
            ' Sampler 1's name, company and certificates come from columns 1 to 3 of row 1 of
            ' strMonsternemersArray, and only when the record's own Sampletaker1 passes this test.
            If curTestTrench.Sampletaker1 = "" Then
                curTestTrench.Sampletaker1 = strMonsternemersArray(1, 1)
                curTestTrench.CompanySampletaker1 = strMonsternemersArray(1, 2)
                curTestTrench.CertificatesSampletaker1 = strMonsternemersArray(1, 3)
            End If
            ' Sampler 2 is copied from row 2 only when both tests pass, one on the record and one
            ' on column 1 of row 11 of the array.
            If curTestTrench.Sampletaker2 = "" And strMonsternemersArray(11, 1) = "" Then
                curTestTrench.Sampletaker2 = strMonsternemersArray(2, 1)
                curTestTrench.CompanySampletaker2 = strMonsternemersArray(2, 2)
                curTestTrench.CertificatesSampletaker2 = strMonsternemersArray(2, 3)
            End If
        End If

herHaal:

        ' For a new record this is the same object already in curTestTrench; for an existing one
        ' it replaces the placeholder created with the field.
        Call loadTestTrench()
        Call setValues() 'DB naar Formulier 
        ' This runs after setValues, so wherever it sets a combo's Text from the shared weather
        ' strings, that value overrides the one from the record.
        Call setComboBoxes()

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Me.Menu = Me.MainMenu
        Me.Menu = Me.MainMenu
    End Sub

    ''' <summary>
    ''' A failed check sets e.Cancel, so the form stays open with the dry-matter box selected; only
    ''' a passing check copies the form into the record.
    ''' </summary>
    Private Sub TestTrenchForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' Disabling the InputPanel hides the soft keyboard before any message box can appear.
        InputPanel.Enabled = False

        If verifyEntries() = False Then
            e.Cancel = True
        Else
            getValuesFromForm() 'Formulier naar database
            ' This call receives the whole level after its test-trench record has been updated.
            DeepCloner.CloneRecursive(curDrillingLevel)
            ' This is a flag shared outside this class; the sample buttons set it False after
            ' their dialog closes, and only a successful close sets it True.
            blnCloseCallingForm = True
        End If
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Me.Menu = Me.MainMenu
    End Sub

    ''' <summary>
    ''' The controls are copied into the record before MainForm2's save handler runs. verifyEntries is
    ''' not called, so the dry-matter limit applies only on close.
    ''' </summary>
    Private Sub MnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSave.Click
        getValuesFromForm()
        My.Forms.MainForm2.cmdSave_Click(sender, e)
        Me.Menu = Me.MainMenu
    End Sub

    ''' <summary>
    ''' LabTransferForm gets the same project, drilling and level objects. Using disposes the dialog
    ''' once ShowDialog returns.
    ''' </summary>
    Private Sub BtnCollectSample_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCollectSample.Click
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        Using newCalledForm As New LabTransferForm
            newCalledForm.curProject = curProject
            newCalledForm.curDrilling = curDrilling
            newCalledForm.curDrillingLevel = curDrillingLevel
            newCalledForm.strSampleName = ""
            newCalledForm.ShowDialog()
        End Using
        ' This resets the shared close flag after each return from the sample dialog.
        blnCloseCallingForm = False
        Me.Menu = Me.MainMenu
    End Sub

    Private Sub BtnFineFraction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFineFraction.Click
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Using newCalledForm As New LabTransferForm
            newCalledForm.curProject = curProject
            newCalledForm.curDrilling = curDrilling
            newCalledForm.curDrillingLevel = curDrillingLevel
            newCalledForm.strSampleName = ""
            newCalledForm.ShowDialog()
        End Using
        blnCloseCallingForm = False
        Me.Menu = Me.MainMenu
    End Sub

    Private Sub BtnCoarseFraction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCoarseFraction.Click
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Using newCalledForm As New LabTransferForm
            newCalledForm.curProject = curProject
            newCalledForm.curDrilling = curDrilling
            newCalledForm.curDrillingLevel = curDrillingLevel
            newCalledForm.strSampleName = ""
            newCalledForm.ShowDialog()
        End Using
        blnCloseCallingForm = False
        Me.Menu = Me.MainMenu
    End Sub

    ''' <summary>
    ''' blnComboBoxChanged is False while addValuesToComboBoxes fills the lists, so filling does not
    ''' write to the shared strWindrichting; user selections afterwards do.
    ''' </summary>
    Private Sub CboWindDirection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboWindDirection.SelectedIndexChanged
        Select Case blnComboBoxChanged
            Case True
                strWindrichting = CboWindDirection.Text
            Case Else
                'Niets uitvoeren
        End Select
        Me.Menu = Me.MainMenu
    End Sub

    Private Sub CboWindForce_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboWindForce.SelectedIndexChanged
        Select Case blnComboBoxChanged
            Case True
                strWindkracht = CboWindForce.Text
            Case Else
                'Niets uitvoeren
        End Select
        Me.Menu = Me.MainMenu
    End Sub

    Private Sub CboVisibility_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboVisibility.SelectedIndexChanged
        Select Case blnComboBoxChanged
            Case True : strZicht = CboVisibility.Text
            Case Else
                'Niets uitvoeren
        End Select
        Me.Menu = Me.MainMenu
    End Sub

    Private Sub CboPrecipitation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboPrecipitation.SelectedIndexChanged
        Select Case blnComboBoxChanged
            Case True : strNeerlslag = CboPrecipitation.Text
            Case Else
                'Niets uitvoeren
        End Select
        Me.Menu = Me.MainMenu
    End Sub

    ''' <summary>
    ''' Sets the blnComboBoxChanged guard around the filling and releases it at the end, so the four
    ''' SelectedIndexChanged handlers ignore item insertion.
    ''' </summary>
    Private Sub addValuesToComboBoxes()
        blnComboBoxChanged = False
        CboWindDirection.Items.Add("")
        CboWindDirection.Items.Add("")
        CboWindDirection.Items.Add("")
        CboWindDirection.Items.Add("")
        CboWindDirection.Items.Add("")
        CboWindDirection.Items.Add("")
        CboWindDirection.Items.Add("")
        CboWindDirection.Items.Add("")
        CboWindDirection.Items.Add("")
        CboWindDirection.SelectedText = ""

        CboWindForce.Items.Add("")
        CboWindForce.Items.Add("")
        CboWindForce.Items.Add("")
        CboWindForce.Items.Add("")
        CboWindForce.Items.Add("")
        CboWindForce.Items.Add("")
        CboWindForce.Items.Add("")
        CboWindForce.Items.Add("")
        CboWindForce.Items.Add("")
        CboWindForce.Items.Add("")
        CboWindForce.Items.Add("")
        CboWindForce.SelectedText = ""

        CboVisibility.Items.Add("")
        CboVisibility.Items.Add("")
        CboVisibility.Items.Add("")
        CboVisibility.Items.Add("")
        CboVisibility.Items.Add("")
        CboVisibility.Items.Add("")
        CboVisibility.SelectedText = ""

        CboPrecipitation.Items.Add("")
        CboPrecipitation.Items.Add("")
        CboPrecipitation.Items.Add("")
        CboPrecipitation.Items.Add("")
        CboPrecipitation.Items.Add("")
        CboPrecipitation.Items.Add("")
        CboPrecipitation.Items.Add("")
        CboPrecipitation.SelectedText = ""
        blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Must run after Load has made sure curDrillingLevel.TestTrench is set; every later read and
    ''' write goes through curTestTrench.
    ''' </summary>
    Private Sub loadTestTrench()
        curTestTrench = curDrillingLevel.TestTrench
    End Sub

    ''' <summary>
    ''' The header labels show the drilling ID, the level ID and the level depth, which is DepthTop
    ''' and DepthBottom joined with a separator.
    ''' </summary>
    Private Sub setValues()
        LblBoringNumber.Text = curDrilling.ID.ToString()
        LblLevelNumber.Text = curDrillingLevel.ID.ToString()
        LblDepthRange.Text = curDrillingLevel.DepthTop.ToString() & "" & curDrillingLevel.DepthBottom.ToString()
        CboWindDirection.Text = curTestTrench.WindDirection
        CboWindForce.Text = curTestTrench.WindForce
        CboPrecipitation.Text = curTestTrench.Precipitation
        CboVisibility.Text = curTestTrench.Visibility
        TxtTrenchLength.Text = curTestTrench.TrenchLength
        TxtTrenchWidth.Text = curTestTrench.TrenchWidth
        TxtSieve.Text = curTestTrench.Sieve
        ' Each split value is read in two parts: ExtractIdentifier fills the whole box and
        ' ExtractSegment fills the Dec box. Segment 2 is used for density, fraction on sieve and
        ' sieved mass, and segment 3 for asbestos mass, whose Dec box also allows 3 characters
        ' instead of 2.
        TxtDensity.Text = ExtractIdentifier(curTestTrench.Density)
        TxtDensityDec.Text = ExtractSegment(curTestTrench.Density, 2)
        TxtFractionOnSieve.Text = ExtractIdentifier(curTestTrench.FractionOnSieve)
        TxtFractionOnSieveDec.Text = ExtractSegment(curTestTrench.FractionOnSieve, 2)
        TxtMassSieved.Text = ExtractIdentifier(curTestTrench.MassSieved)
        TxtMassSievedDec.Text = ExtractSegment(curTestTrench.MassSieved, 2)
        TxtMassAsbestos.Text = ExtractIdentifier(curTestTrench.MassAsbestos)
        TxtMassAsbestosDec.Text = ExtractSegment(curTestTrench.MassAsbestos, 3)
        TxtDryMaterial.Text = curTestTrench.LevelDryMaterial
        ' The same HandheldEditLock test makes getValuesFromForm exit, so whenever the panel's
        ' inputs are disabled nothing is written back to the record.
        If curDrilling.HandheldEditLock <> "" Then
            EnableInputControls(PnlBackground)
        Else
            DisableInputControls(PnlBackground)
        End If
    End Sub

    ''' <summary>
    ''' Fields are compared one by one, and each is assigned and flagged through MarkDataChanged
    ''' only when it differs, so closing an untouched form marks nothing as changed.
    ''' </summary>
    Private Sub getValuesFromForm()
        If curDrilling.HandheldEditLock = "" Then
            Exit Sub
        End If
        If curTestTrench.WindDirection <> CboWindDirection.Text Then
            curTestTrench.WindDirection = CboWindDirection.Text
            MarkDataChanged()
        End If
        If curTestTrench.WindForce <> CboWindForce.Text Then
            curTestTrench.WindForce = CboWindForce.Text
            MarkDataChanged()
        End If
        If curTestTrench.Visibility <> CboVisibility.Text Then
            curTestTrench.Visibility = CboVisibility.Text
            MarkDataChanged()
        End If
        If curTestTrench.Precipitation <> CboPrecipitation.Text Then
            curTestTrench.Precipitation = CboPrecipitation.Text
            MarkDataChanged()
        End If
        If curTestTrench.TrenchLength <> TxtTrenchLength.Text Then
            curTestTrench.TrenchLength = TxtTrenchLength.Text
            MarkDataChanged()
        End If
        If curTestTrench.TrenchWidth <> TxtTrenchWidth.Text Then
            curTestTrench.TrenchWidth = TxtTrenchWidth.Text
            MarkDataChanged()
        End If
        If curTestTrench.Sieve <> TxtSieve.Text Then
            curTestTrench.Sieve = TxtSieve.Text
            MarkDataChanged()
        End If
        If curTestTrench.WindDirection <> CboWindDirection.Text Then
            curTestTrench.WindDirection = CboWindDirection.Text
            MarkDataChanged()
        End If
        ' The stored value is the whole-part text, then a separator chosen by IIf depending on
        ' whether the Dec box has text, then the Dec text. For example, 12 and 5 are stored as 12,
        ' the chosen separator, then 5. IIf evaluates both branches and returns Object, which is
        ' why ToString is needed.
        If curTestTrench.Density <> TxtDensity.Text & IIf(Not TxtDensityDec.Text = "", "", "").ToString() & TxtDensityDec.Text Then
            curTestTrench.Density = TxtDensity.Text & IIf(Not TxtDensityDec.Text = "", "", "").ToString() & TxtDensityDec.Text
            MarkDataChanged()
        End If
        If curTestTrench.FractionOnSieve <> TxtFractionOnSieve.Text & IIf(Not TxtFractionOnSieveDec.Text = "", "", "").ToString() & TxtFractionOnSieveDec.Text Then
            curTestTrench.FractionOnSieve = TxtFractionOnSieve.Text & IIf(Not TxtFractionOnSieveDec.Text = "", "", "").ToString() & TxtFractionOnSieveDec.Text
            MarkDataChanged()
        End If
        If curTestTrench.MassSieved <> TxtMassSieved.Text & IIf(Not TxtMassSievedDec.Text = "", "", "").ToString() & TxtMassSievedDec.Text Then
            curTestTrench.MassSieved = TxtMassSieved.Text & IIf(Not TxtMassSievedDec.Text = "", "", "").ToString() & TxtMassSievedDec.Text
            MarkDataChanged()
        End If
        If curTestTrench.MassAsbestos <> TxtMassAsbestos.Text & IIf(Not TxtMassAsbestosDec.Text = "", "", "").ToString() & TxtMassAsbestosDec.Text Then
            curTestTrench.MassAsbestos = TxtMassAsbestos.Text & IIf(Not TxtMassAsbestosDec.Text = "", "", "").ToString() & TxtMassAsbestosDec.Text
            MarkDataChanged()
        End If
        ' Dry matter is stored exactly as typed; its range is enforced only in verifyEntries.
        If curTestTrench.LevelDryMaterial <> TxtDryMaterial.Text Then
            curTestTrench.LevelDryMaterial = TxtDryMaterial.Text
            MarkDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Each combo takes its shared weather string unless the string passes the test, in which case
    ''' only SelectedText is cleared. As a result, the last weather typed in any instance of this
    ''' form carries over to the next one.
    ''' </summary>
    Private Sub setComboBoxes()
        If strWindrichting = "" Then
            CboWindDirection.SelectedText = ""
        Else
            CboWindDirection.Text = strWindrichting
        End If
        If strWindkracht = "" Then
            CboWindForce.SelectedText = ""
        Else
            CboWindForce.Text = strWindkracht
        End If
        If strZicht = "" Then
            CboVisibility.SelectedText = ""
        Else
            CboVisibility.Text = strZicht
        End If
        If strNeerlslag = "" Then
            CboPrecipitation.SelectedText = ""
        Else
            CboPrecipitation.Text = strNeerlslag
        End If
    End Sub

    ''' <summary>
    ''' Tapping the panel background collapses the soft keyboard layout. The combos and buttons do
    ''' the same when they get focus.
    ''' </summary>
    Private Sub PnlBackground_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PnlBackground.Click
        CollapseSipPanel(Me, PnlBackground)
    End Sub

    Private Sub CboWindDirection_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboWindDirection.GotFocus
        CollapseSipPanel(Me, PnlBackground)
    End Sub

    Private Sub CboWindForce_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboWindForce.GotFocus
        CollapseSipPanel(Me, PnlBackground)
    End Sub

    Private Sub CboVisibility_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboVisibility.GotFocus
        CollapseSipPanel(Me, PnlBackground)
    End Sub

    Private Sub TxtTrenchLength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTrenchLength.GotFocus
    End Sub

    Private Sub TxtTrenchWidth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTrenchWidth.GotFocus
    End Sub

    Private Sub TxtSieve_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSieve.GotFocus
    End Sub

    Private Sub TxtDensity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDensity.GotFocus
    End Sub

    Private Sub TxtDensityDec_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDensityDec.GotFocus
    End Sub

    Private Sub TxtFractionOnSieve_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFractionOnSieve.GotFocus
    End Sub

    Private Sub TxtFractionOnSieveDec_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFractionOnSieveDec.GotFocus
    End Sub

    Private Sub TxtMassSieved_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMassSieved.GotFocus
    End Sub

    Private Sub TxtMassSievedDec_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMassSievedDec.GotFocus
    End Sub

    Private Sub TxtMassAsbestos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMassAsbestos.GotFocus
    End Sub

    Private Sub TxtMassAsbestosDec_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMassAsbestosDec.GotFocus
    End Sub

    Private Sub BtnCollectSample_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCollectSample.GotFocus
        CollapseSipPanel(Me, PnlBackground)
    End Sub

    Private Sub BtnFineFraction_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFineFraction.GotFocus
        CollapseSipPanel(Me, PnlBackground)
    End Sub

    Private Sub BtnCoarseFraction_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCoarseFraction.GotFocus
        CollapseSipPanel(Me, PnlBackground)
    End Sub

    ''' <summary>
    ''' When blnLocalSIPChanged is set, it is cleared around each change so that nested
    ''' EnabledChanged events take the plain branch below. When the flag is clear, the layout
    ''' simply follows the panel's state.
    ''' </summary>
    Private Sub InputPanel_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputPanel.EnabledChanged
        If blnLocalSIPChanged Then
            If InputPanel.Enabled Then
                blnLocalSIPChanged = False
                InputPanel.Enabled = False
                EnableSipLayout(Me, PnlBackground)
                blnLocalSIPChanged = True
            ElseIf Not InputPanel.Enabled Then
                blnLocalSIPChanged = False
                InputPanel.Enabled = False
                CollapseSipPanel(Me, PnlBackground)
                blnLocalSIPChanged = True
            End If
        Else
            If InputPanel.Enabled Then
                EnableSipLayout(Me, PnlBackground)
            Else
                CollapseSipPanel(Me, PnlBackground)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as backspace get through; e.Handled swallows everything
    ''' else. Because no decimal separator can be typed, fractional parts go in the separate Dec
    ''' boxes.
    ''' </summary>
    Private Sub TxtTrenchLength_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTrenchLength.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtTrenchWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTrenchWidth.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtSieve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSieve.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtDensity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDensity.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtDensityDec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDensityDec.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtFractionOnSieve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFractionOnSieve.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtFractionOnSieveDec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFractionOnSieveDec.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtMassSieved_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMassSieved.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtMassAsbestos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMassAsbestos.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtDryMaterial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDryMaterial.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the dry-matter level is checked. With MaxLength 3 the box accepts up to 999: 150 fails
    ''' because 150 is over 100, while 100 passes.
    ''' </summary>
    Private Function verifyEntries() As Boolean
        verifyEntries = True
        If ParseIntegerSafe(TxtDryMaterial.Text) > 100 Then
            MsgBox("", MsgBoxStyle.Exclamation, strDialogTitle)
            ' Focus and SelectAll leave the rejected value selected, so the next keystroke
            ' replaces it.
            TxtDryMaterial.Focus()
            TxtDryMaterial.SelectAll()
            verifyEntries = False
        End If
    End Function

    ''' <summary>
    ''' KeyPreview is enabled in the designer, so this handler sees the arrow keys before the
    ''' focused control does. Navigate moves focus within PnlBackground, and its result becomes
    ''' e.Handled, so the control gets the key only when that result is False.
    ''' </summary>
    Private Sub TestTrenchForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim nav As Navigate
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            nav = New Navigate
            If e.KeyCode = Keys.Up Then
                e.Handled = nav.Up(PnlBackground)
            End If
            If e.KeyCode = Keys.Down Then
                e.Handled = nav.Down(PnlBackground)
            End If
            If e.KeyCode = Keys.Right Then
                e.Handled = nav.Right(PnlBackground)
            End If
            If e.KeyCode = Keys.Left Then
                e.Handled = nav.Left(PnlBackground)
            End If
        End If
    End Sub

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
''' <summary>
''' Edits the barcode samples of one individual sample, curIndividualSample, in place. Every barcode
''' sample sits in exactly one of two list boxes, chosen by whether TransportedToLab is empty, and
''' both lists are rebuilt from the sample by FillBarcodeListBoxes after every change. SharedState
''' flags stop handlers from reacting while the code itself changes the combo box or a list
''' selection.
''' </summary>
Public Class SampleBarcodeForm
    ''' <summary>
    ''' Only used to ask ProjectContainsBarcode whether a barcode is used elsewhere before it is
    ''' removed.
    ''' </summary>
    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' Filled in before the form loads; all edits go straight into this object, and the form keeps
    ''' no separate copy.
    ''' </summary>
    Public curIndividualSample As New B2B6DataProjectIndividualSample
    ''' <summary>
    ''' Copied into the Matrix field of every barcode sample that AddBarcodeSample creates.
    ''' </summary>
    Public strMatrix As String
    ''' <summary>
    ''' The barcode sample being worked on, set by SelectBarcodeSample or AddBarcodeSample. When the
    ''' sample has no barcodes yet, AddBarcodeSample stores this starting instance itself as the
    ''' first barcode sample.
    ''' </summary>
    Dim curBarcodeSample As New B2B6DataProjectIndividualSampleBarcodeSample

#Region "Form and SIP"
    ''' <summary>
    ''' Order matters: FillLabComboBox binds the lab list before FillControlsFromSample, because
    ''' filling the lists may set the combo text to the lab of a lab-bound barcode.
    ''' </summary>
    Private Sub SampleBarcodeForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Toon de wachtcursor
        Cursor.Current = Cursors.WaitCursor

        'Maak de controls leeg
        ClearControls()

        'vul cboLab met de laboratoria
        FillLabComboBox()

        'Zet het gebruik van het controlegetal uit
        DrillingHelpers.ToggleBarcodeChecksum(Me.ToggleCheckDigitMenuItem, False)

        'Vul controls en Listboxen met de gegevens uit het staal
        FillControlsFromSample()
        ' FillBarcodeListBoxes has just set strLab to the lab of the last lab-bound barcode, if
        ' there is one, so this shows that lab; otherwise it shows the lab remembered earlier.
        Me.LabComboBox.Text = SharedState.strLab

        'Set the Focus
        Me.BarcodeTextBox.Focus()

        'De wachtcursor wordt weer de defaultcursor
        Cursor.Current = Cursors.Default

        'Toevoegen van menus in form
        Me.Menu = Me.mnuHoofd
        Me.Menu = Me.mnuHoofd

    End Sub

    ''' <summary>
    ''' Closing is refused while BarcodeTextBox still holds a code. Moving focus first makes a
    ''' half-typed new lab go through LabTextBox_LostFocus, so it is added before the check runs.
    ''' </summary>
    Private Sub SampleBarcodeForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        'A variable
        Dim blnBarcodeTextBoxEmpty As Boolean

        'Verlaat het tekstvak voor een nieuw lab
        LeaveLabTextBox()

        'Alleen sluiten als er geen barcode meer in het invoerveld staat
        blnBarcodeTextBoxEmpty = ValidateBarcodeTextBox()
        ' ValidateBarcodeTextBox has already warned the user and focused the barcode box, so
        ' cancelling is all that is left to do.
        If blnBarcodeTextBoxEmpty = False Then
            e.Cancel = True
            Me.Menu = Me.mnuHoofd
        Else
            ' The remark is stored only on a close that goes ahead, so a cancelled close changes
            ' no data.
            SaveRemark()
            Me.Close()
            Me.Menu = Me.mnuHoofd
        End If

    End Sub

#End Region

#Region "TextBoxen en ComboBox"

    ''' <summary>
    ''' Every change to the barcode text starts the timer. While it runs, KeyPress passes keys to
    ''' the checksum handler.
    ''' </summary>
    Private Sub BarcodeTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarcodeTextBox.TextChanged

        Me.BarcodeScanTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' The first tick ends that window. Keys typed after it reach the barcode box without checksum
    ''' handling.
    ''' </summary>
    Private Sub BarcodeScanTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarcodeScanTimer.Tick
        Me.BarcodeScanTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Binding a DataSource or setting Text also raises this event. Code that does so clears
    ''' blnComboBoxChanged first, so only a choice made by the user saves a lab or opens the new-lab
    ''' box.
    ''' </summary>
    Private Sub LabComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabComboBox.SelectedIndexChanged

        If SharedState.blnComboBoxChanged Then

            Cursor.Current = Cursors.WaitCursor

            'Bij een nieuw lab verschijnt een tekstvak in plaats van de combobox
            If Me.LabComboBox.Text = "<Nieuw lab>" Then

                ' LabTextBox takes over the combo box's place and tab slot; TabIndex 1000 takes
                ' the combo out of the normal tab order.
                Me.LabTextBox.Text = ""
                Me.LabComboBox.Visible = False
                Me.LabTextBox.TabIndex = Me.LabComboBox.TabIndex
                Me.LabComboBox.TabIndex = 1000
                Me.LabTextBox.Visible = True
                Me.LabTextBox.Enabled = True
                ' Focus goes through the panel first, so LabTextBox gets a new GotFocus, which
                ' shows the input panel.
                Me.BackgroundPanel.Focus()
                Me.LabTextBox.Focus()
            Else
                'Onthoud het gekozen lab
                SharedState.strLab = Me.LabComboBox.Text
                ' The chosen lab is kept in SharedState and saved to the registry, so it is
                ' offered again next time.
                DrillingHelpers.SaveLabToRegistry(Me.LabComboBox.Text)
                Me.LabComboBox.Focus()
            End If

            Cursor.Current = Cursors.Default
        End If
        Me.Menu = Me.mnuHoofd

    End Sub

    ''' <summary>
    ''' Commits a lab typed in LabTextBox and switches back to the combo box. This runs on any loss
    ''' of focus, including the one caused by LeaveLabTextBox during closing.
    ''' </summary>
    Private Sub LabTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabTextBox.LostFocus

        ' Kept False while the combo is rebound and its text set below, so
        ' LabComboBox_SelectedIndexChanged does not treat these changes as a user choice.
        SharedState.blnComboBoxChanged = False

        'Voeg het nieuwe lab toe aan de lijsten
        If Me.LabTextBox.Text <> "" Then
            ' Trimmed before AddNewLab, so the duplicate check and the registry both see the
            ' trimmed name.
            Me.LabTextBox.Text = Me.LabTextBox.Text.Trim()
            AddNewLab()
            DrillingHelpers.SaveLabToRegistry(Me.LabTextBox.Text)
        End If

        HideInputPanel()

        'Toon de combobox weer in plaats van het tekstvak
        Me.LabTextBox.Visible = False
        Me.LabTextBox.Enabled = False
        Me.LabTextBox.TabIndex = 1000
        Me.LabComboBox.Visible = True
        ' 6 is the combo's TabIndex from the designer, returned to it after the new-lab swap.
        Me.LabComboBox.TabIndex = 6
        ' Rebinding makes the combo show strLabArray with the lab AddNewLab may have just added.
        Me.LabComboBox.DataSource = SharedState.strLabArray
        ' Selects the new lab. If the box was left empty, the combo text becomes empty as well.
        Me.LabComboBox.Text = Me.LabTextBox.Text
        Me.LabTextBox.Text = ""

        SharedState.blnComboBoxChanged = True
        Me.Menu = Me.mnuHoofd

    End Sub

#End Region

#Region "SIP"

    ''' <summary>
    ''' The handlers below hide the software input panel when a non-text control gets focus or a
    ''' selection. The two text-entry boxes, LabTextBox and RemarkTextBox, show it.
    ''' </summary>
    Private Sub BackgroundPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundPanel.Click
        HideInputPanel()
    End Sub

    Private Sub ToLabButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToLabButton.GotFocus
        HideInputPanel()
    End Sub

    Private Sub SaveButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.GotFocus
        HideInputPanel()
    End Sub

    Private Sub LabBarcodeListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeListBox.SelectedIndexChanged
        HideInputPanel()
    End Sub

    Private Sub SavedBarcodeListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SavedBarcodeListBox.SelectedIndexChanged
        HideInputPanel()
    End Sub

    Private Sub LabBarcodeListBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeListBox.GotFocus
        HideInputPanel()
    End Sub

    Private Sub SavedBarcodeListBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SavedBarcodeListBox.GotFocus
        HideInputPanel()
    End Sub

    Private Sub LabComboBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabComboBox.GotFocus
        HideInputPanel()
    End Sub

    Private Sub LabTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabTextBox.GotFocus
        ShowInputPanel()
    End Sub

    Private Sub RemarkTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemarkTextBox.GotFocus
        ShowInputPanel()
    End Sub

    ''' <summary>
    ''' Enables the SIP before resizing, because ResizeBackgroundPanel reads InputPanel.Enabled to
    ''' choose the layout.
    ''' </summary>
    Private Sub ShowInputPanel()
        Me.InputPanel.Enabled = True
        ResizeBackgroundPanel()
        ScrollToFocusedTextBox()
    End Sub

    Private Sub HideInputPanel()
        ' Width is the designer width scaled by intPixelFactor; for example, a factor of 2 gives
        ' 480.
        Me.BackgroundPanel.Width = 240 * SharedState.intPixelFactor
        Me.InputPanel.Enabled = False
        ResizeBackgroundPanel()
    End Sub

    Private Sub ResizeBackgroundPanel()

        'Pas de hoogte van het paneel aan de hoogte van de SIP aan
        If Me.InputPanel.Enabled Then
            ' VisibleDesktop is the screen area the SIP leaves free. Making the panel that tall
            ' and scrollable keeps the lower controls reachable above the keyboard.
            Me.BackgroundPanel.Height = Me.InputPanel.VisibleDesktop.Height
            Me.BackgroundPanel.AutoScroll = True
            Me.AutoScroll = True
        End If
        If Not Me.InputPanel.Enabled Then
            ' With the SIP hidden, the scroll position goes back to the top and the panel is as
            ' tall as the form again.
            Me.BackgroundPanel.AutoScrollPosition = New Point(0, 0)
            Me.BackgroundPanel.Height = Me.Height
        End If

    End Sub

    ''' <summary>
    ''' Only a focused TextBox lower than 110 (times intPixelFactor) is scrolled to the top. At
    ''' designer positions this means RemarkTextBox (Y 215) and LabTextBox (Y 173) move up, but
    ''' BarcodeTextBox (Y 37) stays put.
    ''' </summary>
    Private Sub ScrollToFocusedTextBox()
        Dim ctl As Control

        'Scroll naar het tekstvak met de focus
        For Each ctl In Me.BackgroundPanel.Controls
            If TypeOf ctl Is TextBox Then
                If ctl.Focused And ctl.Location.Y > 110 * SharedState.intPixelFactor Then
                    Me.BackgroundPanel.AutoScrollPosition = New Point(0, ctl.Location.Y)
                End If
            End If
        Next
    End Sub

#End Region

#Region "Toetsen"

    ''' <summary>
    ''' KeyPreview is set in the designer, so arrow keys reach this form-level handler before the
    ''' focused control. Navigate's result decides whether the key is marked as handled.
    ''' </summary>
    Private Sub SampleBarcodeForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim naviga As Navigate

        'Pijltjestoetsen verplaatsen de focus binnen het achtergrondpaneel
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or _
        e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then

            naviga = New Navigate

            If e.KeyCode = Keys.Up Then 'arrowkeyup is pressed
                e.Handled = naviga.Up(Me.BackgroundPanel)
            ElseIf e.KeyCode = Keys.Down Then 'arrowkeydown is pressed
                e.Handled = naviga.Down(Me.BackgroundPanel)
            ElseIf e.KeyCode = Keys.Right Then 'arrowkeyright is pressed
                e.Handled = naviga.Right(Me.BackgroundPanel)
            ElseIf e.KeyCode = Keys.Left Then 'arrowkeyleft is pressed
                e.Handled = naviga.Left(Me.BackgroundPanel)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keys go to HandleChecksumKeyPress only while the scan timer runs and the barcode box has
    ''' focus.
    ''' </summary>
    Private Sub SampleBarcodeForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        'Tijdens het scannen van een barcode wordt het controlegetal verwerkt
        If Me.BarcodeScanTimer.Enabled Then
            If Me.BarcodeTextBox.Focused Then
                DrillingHelpers.HandleChecksumKeyPress(Me.BarcodeTextBox, e)
            End If
        End If
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Stores the scanned code with no lab, so it lands in SavedBarcodeListBox. The text box is
    ''' cleared whether or not AddBarcodeSample accepted the code.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        Cursor.Current = Cursors.WaitCursor

        HideInputPanel()

        'Bewaar de barcode zonder lab
        If Me.BarcodeTextBox.Text <> "" Then
            AddBarcodeSample("")
            Me.BarcodeTextBox.Text = ""
            FillBarcodeListBoxes()
            Me.BarcodeTextBox.Focus()
        End If

        Me.BarcodeTextBox.Focus()
        Cursor.Current = Cursors.Default
        Me.Menu = Me.mnuHoofd
    End Sub

    ''' <summary>
    ''' blnComboBoxChanged stays False for the whole handler, so the focus and text changes it
    ''' causes do not fire the combo box's lab handling. It is set back to True at the end on every
    ''' path.
    ''' </summary>
    Private Sub ToLabButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToLabButton.Click

        HideInputPanel()

        SharedState.blnComboBoxChanged = False

        If Me.BarcodeTextBox.Text <> "" Then

            'Er moet een lab gekozen of ingevuld zijn
            If (Me.LabComboBox.Visible And Me.LabComboBox.Text <> "") Or (Me.LabTextBox.Visible And Me.LabTextBox.Text <> "") Then

                Cursor.Current = Cursors.WaitCursor

                ' The lab name passed in is always the combo box text.
                If AddBarcodeSample(Me.LabComboBox.Text) Then

                    'Bij de eerste barcode worden de monsternemers in het staal gezet
                    If Not curIndividualSample.BarcodeSamples Is Nothing Then
                        ' A length of 1 means the barcode just added is the sample's first one.
                        ' Only then are sample takers 1 and 2 copied onto the individual sample
                        ' itself.
                        If curIndividualSample.BarcodeSamples.Length = 1 Then
                            curIndividualSample.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                            curIndividualSample.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                            curIndividualSample.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
                            ' Sample taker 2 is copied only while cell (11, 1) of
                            ' strMonsternemersArray is empty; AddBarcodeSample uses the same rule.
                            If SharedState.strMonsternemersArray(11, 1) = "" Then
                                curIndividualSample.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                                curIndividualSample.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                                curIndividualSample.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
                            End If
                        End If
                    End If
                Else
                    Me.BarcodeTextBox.Focus()
                End If

                Me.BarcodeTextBox.Text = ""
                FillBarcodeListBoxes()
                Me.BarcodeTextBox.Focus()

                Cursor.Current = Cursors.Default
            Else
                MsgBox("Kies eerst een laboratorium.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.LabComboBox.Focus()
            End If
        End If

        SharedState.blnComboBoxChanged = True
        Me.Menu = Me.mnuHoofd
    End Sub

#End Region

#Region "Context menu's"

    ''' <summary>
    ''' Moves the selected barcode in the saved list to the lab in the combo box. After the lists
    ''' are rebuilt, the barcode is selected in the lab list.
    ''' </summary>
    Private Sub MoveBarcodeToLabMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveBarcodeToLabMenuItem.Click

        Dim strGeselecteerdeBarcode As String

        If Me.SavedBarcodeListBox.Text = "" Then
            MsgBox("Selecteer eerst een barcode.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            strGeselecteerdeBarcode = ""
            If Me.SavedBarcodeListBox.Text <> "" Then
                strGeselecteerdeBarcode = Me.SavedBarcodeListBox.Text
            End If

            ' If no barcode sample has this code, curBarcodeSample keeps its previous value and
            ' that one is changed.
            SelectBarcodeSample(strGeselecteerdeBarcode)

            If Me.LabComboBox.Text <> "" Then
                'Koppel het gekozen lab aan de barcode
                curBarcodeSample.TransportedToLab = Me.LabComboBox.Text
                FillBarcodeListBoxes()
                Me.LabBarcodeListBox.SelectedItem = curBarcodeSample.Barcode
            Else
                MsgBox("Kies eerst een laboratorium.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.LabComboBox.Focus()
            End If
        End If

        Me.Menu = Me.mnuHoofd
    End Sub

    ''' <summary>
    ''' Moves the selected barcode from the lab list back to the saved list.
    ''' </summary>
    Private Sub MoveBarcodeToSavedMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveBarcodeToSavedMenuItem.Click

        Dim strGeselecteerdeBarcode As String

        If Me.LabBarcodeListBox.Text = "" Then
            MsgBox("Selecteer eerst een barcode.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            strGeselecteerdeBarcode = ""
            If Me.LabBarcodeListBox.Text <> "" Then
                strGeselecteerdeBarcode = Me.LabBarcodeListBox.Text
            End If

            'Haal het lab van de barcode weg
            SelectBarcodeSample(strGeselecteerdeBarcode)
            ' In VB a Nothing string compares equal to "", so FillBarcodeListBoxes puts this
            ' barcode in the saved list.
            curBarcodeSample.TransportedToLab = Nothing
            FillBarcodeListBoxes()
            Me.SavedBarcodeListBox.SelectedItem = curBarcodeSample.Barcode
        End If

        Me.Menu = Me.mnuHoofd
    End Sub

    ''' <summary>
    ''' Removes the barcode selected in either list. If both lists had a selection, the saved list's
    ''' barcode would win because it is checked last. The GotFocus handlers clear the other list's
    ''' selection, so normally only one list has one.
    ''' </summary>
    Private Sub RemoveSelectedBarcodeMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveSelectedBarcodeMenuItem.Click

        Dim dblAntwoord As Double
        'Dit is een bepaalde Barcode
        Dim strBarcode As String
        Dim curIndividualSampleBarcodeSample As B2B6DataProjectIndividualSampleBarcodeSample

        Cursor.Current = Cursors.WaitCursor

        If Me.LabBarcodeListBox.Text = "" And Me.SavedBarcodeListBox.Text = "" Then

            MsgBox("Selecteer eerst een barcode.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

        Else
            strBarcode = ""
            If Me.LabBarcodeListBox.Text <> "" Then
                strBarcode = Me.LabBarcodeListBox.Text
            End If
            If Me.SavedBarcodeListBox.Text <> "" Then
                strBarcode = Me.SavedBarcodeListBox.Text
            End If

            'Vraag bevestiging als de barcode in het project gebruikt wordt
            dblAntwoord = 6
            ' The answer starts at the value that lets deletion go ahead. A barcode that the
            ' project does not use is therefore removed without asking, while a used one needs the
            ' user's answer from CloseMessagePanel.
            If DrillingHelpers.ProjectContainsBarcode(strBarcode, curProject) Then
                Cursor.Current = Cursors.Default
                dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, "Deze barcode wordt in het project gebruikt.", "Wilt u deze barcode verwijderen?", SharedState.strDialogTitle)
                Cursor.Current = Cursors.WaitCursor
            End If

            If dblAntwoord = 6 Then
                'Verwijder de geselecteerde barcode
                For Each curIndividualSampleBarcodeSample In curIndividualSample.BarcodeSamples
                    If curIndividualSampleBarcodeSample.Barcode = strBarcode Then
                        ' Only the first barcode sample with this code is deleted; Exit For ends
                        ' the loop as soon as it is found.
                        curIndividualSample.DeleteBarcodeSample(curIndividualSampleBarcodeSample, True)
                        Exit For
                    End If
                Next
            End If
        End If

        'Update the content of the listboxes
        FillBarcodeListBoxes()

        Cursor.Current = Cursors.Default
        Me.Menu = Me.mnuHoofd
    End Sub

    ''' <summary>
    ''' Unlike at load, True is passed here.
    ''' </summary>
    Private Sub ToggleCheckDigitMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToggleCheckDigitMenuItem.Click
        DrillingHelpers.ToggleBarcodeChecksum(Me.ToggleCheckDigitMenuItem, True)
        Me.Menu = Me.mnuHoofd
    End Sub

    Private Sub SaveFileMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveFileMenuItem.Click
        ' Saving the file is left to MainForm2's cmdSave_Click handler, called with this menu item's
        ' arguments.
        My.Forms.MainForm2.cmdSave_Click(sender, e)
        Me.Menu = Me.mnuHoofd

    End Sub

#End Region

#Region "ListBoxes"

    ''' <summary>
    ''' Shows, in the lab combo box, the lab of the barcode selected in the lab list. If several
    ''' samples share the code, the last match wins.
    ''' </summary>
    Private Sub ShowLabOfSelectedBarcode(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeListBox.SelectedValueChanged
        Dim curIndividualSampleBarcodeSample As B2B6DataProjectIndividualSampleBarcodeSample

        'Toon het lab van de geselecteerde barcode
        For Each curIndividualSampleBarcodeSample In curIndividualSample.BarcodeSamples
            If Me.LabBarcodeListBox.Text <> "" Then
                ' SelectedItem is read only after the Text check has shown that something is
                ' selected.
                If curIndividualSampleBarcodeSample.Barcode = Me.LabBarcodeListBox.SelectedItem.ToString() Then
                    Me.LabComboBox.Text = curIndividualSampleBarcodeSample.TransportedToLab
                End If
            End If
        Next
        Me.Menu = Me.mnuHoofd
    End Sub

    ''' <summary>
    ''' Also handles LabBarcodeListBox.SelectedValueChanged and does the same lookup, but only while
    ''' blnListBoxChanged is True.
    ''' </summary>
    Private Sub LabBarcodeListBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeListBox.SelectedValueChanged
        Dim curIndividualSampleBarcodeSample As B2B6DataProjectIndividualSampleBarcodeSample

        If SharedState.blnListBoxChanged Then
            If Me.LabBarcodeListBox.Text <> "" Then
                For Each curIndividualSampleBarcodeSample In curIndividualSample.BarcodeSamples
                    If curIndividualSampleBarcodeSample.Barcode = Me.LabBarcodeListBox.SelectedItem.ToString() Then
                        Me.LabComboBox.Text = curIndividualSampleBarcodeSample.TransportedToLab
                    End If
                Next
            End If
        End If
        Me.Menu = Me.mnuHoofd
    End Sub

    ''' <summary>
    ''' When a list box gets focus, the other list's selection is cleared, so the remove and move
    ''' handlers see only one selected barcode. blnListBoxChanged is False during the change, so
    ''' handlers that check it ignore it.
    ''' </summary>
    Private Sub DeselectSavedBarcode(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabBarcodeListBox.GotFocus
        'Set indicator for listbox to false
        SharedState.blnListBoxChanged = False

        'Deselect Bewaren listbox
        Me.SavedBarcodeListBox.SelectedItem = Nothing

        'Set indicator for listbox to true
        SharedState.blnListBoxChanged = True

        Me.Menu = Me.mnuHoofd

    End Sub

    Private Sub DeselectLabBarcode(ByVal sender As Object, ByVal e As System.EventArgs) Handles SavedBarcodeListBox.GotFocus
        'Set indicator for listbox to false
        SharedState.blnListBoxChanged = False

        'Deselect Lab listbox
        Me.LabBarcodeListBox.SelectedItem = Nothing

        'Set indicator for listbox to true
        SharedState.blnListBoxChanged = True

        Me.Menu = Me.mnuHoofd

    End Sub

#End Region

#Region "Hulproutines"

    ''' <summary>
    ''' Puts the form in its starting state: combo box shown, new-lab text box hidden, and all
    ''' fields empty until FillControlsFromSample fills them.
    ''' </summary>
    Private Sub ClearControls()
        Me.IndividualSampleIdLabel.Text = ""
        Me.NameLabel.Text = ""
        Me.BarcodeTextBox.Text = ""
        Me.LabTextBox.Text = ""
        Me.LabTextBox.Visible = False
        Me.LabComboBox.Text = ""
        Me.LabComboBox.Visible = True
    End Sub

    ''' <summary>
    ''' Input controls are enabled only when HandheldEditLock is not empty. AddBarcodeSample adds
    ''' nothing under the same condition.
    ''' </summary>
    Private Sub FillControlsFromSample()
        Me.IndividualSampleIdLabel.Text = curIndividualSample.ID.ToString()
        Me.NameLabel.Text = curIndividualSample.SampleName
        Me.RemarkTextBox.Text = curIndividualSample.Remark

        FillBarcodeListBoxes()

        'Invoer alleen toestaan als het staal op de handheld bewerkt mag worden
        If curIndividualSample.HandheldEditLock <> "" Then
            DrillingHelpers.EnableInputControls(Me.BackgroundPanel)
        Else
            DrillingHelpers.DisableInputControls(Me.BackgroundPanel)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both lists from the sample. For example, X with lab "A", Y with no lab and Z with
    ''' lab "B" give a lab list of X and Z, a saved list of Y, and a combo and strLab of "B".
    ''' </summary>
    Private Sub FillBarcodeListBoxes()
        Dim curIndividualSampleBarcodeSample As B2B6DataProjectIndividualSampleBarcodeSample

        Me.LabBarcodeListBox.Items.Clear()
        Me.SavedBarcodeListBox.Items.Clear()

        If Not curIndividualSample.BarcodeSamples Is Nothing Then
            For Each curIndividualSampleBarcodeSample In curIndividualSample.BarcodeSamples
                If curIndividualSampleBarcodeSample.TransportedToLab = "" Then
                    'Barcode zonder lab wordt bewaard
                    Me.SavedBarcodeListBox.Items.Add(curIndividualSampleBarcodeSample.Barcode)
                Else
                    Me.LabBarcodeListBox.Items.Add(curIndividualSampleBarcodeSample.Barcode)
                    SharedState.strLab = curIndividualSampleBarcodeSample.TransportedToLab
                    Me.LabComboBox.Text = SharedState.strLab
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets curBarcodeSample to the first barcode sample with this code. When none matches, it is
    ''' left unchanged.
    ''' </summary>
    Private Sub SelectBarcodeSample(ByVal strBarcode As String)
        Dim curIndividualSampleBarcodeSample As B2B6DataProjectIndividualSampleBarcodeSample

        For Each curIndividualSampleBarcodeSample In curIndividualSample.BarcodeSamples
            If curIndividualSampleBarcodeSample.Barcode = strBarcode Then
                curBarcodeSample = curIndividualSampleBarcodeSample
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns False only for a code that IsValidPointCode rejects, after a warning. When
    ''' HandheldEditLock is empty it returns True and adds nothing.
    ''' </summary>
    Private Function AddBarcodeSample(ByVal strLabName As String) As Boolean
        Dim blnResult As Boolean
        Dim newBarcodeSample As B2B6DataProjectIndividualSampleBarcodeSample

        blnResult = True
        If curIndividualSample.HandheldEditLock <> "" Then
            If DrillingHelpers.IsValidPointCode(Me.BarcodeTextBox.Text) Then

                'Voeg een nieuw barcodemonster toe aan het staal
                If curIndividualSample.BarcodeSamples Is Nothing Then
                    ' The first barcode sample is the form's own curBarcodeSample instance, given
                    ' ID 1.
                    curBarcodeSample.ID = 1
                    curIndividualSample.AddBarcodeSample(curBarcodeSample, False)
                Else
                    newBarcodeSample = New B2B6DataProjectIndividualSampleBarcodeSample
                    ' A new ID is one more than the highest so far; for example, IDs 1, 2 and 5
                    ' give 6. IDs freed by deletion are therefore not reused.
                    newBarcodeSample.ID = curIndividualSample.BarcodeSamples.Max(Function(sample) sample.ID) + 1
                    curIndividualSample.AddBarcodeSample(newBarcodeSample, False)
                    curBarcodeSample = newBarcodeSample
                End If

                curBarcodeSample.Matrix = strMatrix
                curBarcodeSample.Barcode = Me.BarcodeTextBox.Text
                DrillingHelpers.MarkDataChanged()

                ' An existing timestamp is kept. Only when ParseDateSafe returns DateTime.MinValue
                ' is the current time written.
                If DrillingHelpers.ParseDateSafe(curBarcodeSample.DateTime) = DateTime.MinValue Then
                    curBarcodeSample.DateTime = DrillingHelpers.FormatDateTimeWithSeconds(Now)
                End If

                'Vul de monsternemers in
                If curBarcodeSample.Sampletaker1 = "" Then
                    curBarcodeSample.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                    curBarcodeSample.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                    curBarcodeSample.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
                End If
                If curBarcodeSample.Sampletaker2 = "" And SharedState.strMonsternemersArray(11, 1) = "" Then
                    curBarcodeSample.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                    curBarcodeSample.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                    curBarcodeSample.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
                End If

                ' With an empty lab name, TransportedToLab keeps whatever it held, so the barcode
                ' goes to the saved list only if that was empty.
                If strLabName <> "" Then
                    curBarcodeSample.TransportedToLab = strLabName
                End If
            Else
                blnResult = False
                MsgBox("Ongeldige barcode.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            End If
        End If

        Return blnResult
    End Function

    ''' <summary>
    ''' Marks data changed only when the remark really differs, so opening and closing the form
    ''' without editing flags nothing.
    ''' </summary>
    Private Sub SaveRemark()
        If curIndividualSample.Remark <> Me.RemarkTextBox.Text Then
            curIndividualSample.Remark = Me.RemarkTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the barcode box is empty. Otherwise it warns, focuses the box and returns
    ''' False, which the Closing handler uses to cancel.
    ''' </summary>
    Private Function ValidateBarcodeTextBox() As Boolean
        Dim blnResult As Boolean

        blnResult = True
        If Me.BarcodeTextBox.Text <> "" Then
            MsgBox("De ingevoerde barcode is nog niet bewaard.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            blnResult = False
            Me.BarcodeTextBox.Focus()
        End If

        Return blnResult
    End Function

    ''' <summary>
    ''' Binding the DataSource raises SelectedIndexChanged, so blnComboBoxChanged is off meanwhile.
    ''' With no remembered lab, the combo keeps the selection that binding gave it.
    ''' </summary>
    Private Sub FillLabComboBox()
        SharedState.blnComboBoxChanged = False
        Me.LabComboBox.DataSource = SharedState.strLabArray
        If SharedState.strLab <> "" Then
            Me.LabComboBox.Text = SharedState.strLab
        End If
        SharedState.blnComboBoxChanged = True
    End Sub

    ''' <summary>
    ''' Adds a typed lab that is not yet in the combo items, using an exact, case-sensitive
    ''' comparison. The lab goes to the additional labs (also stored in myB2B6Data) and to
    ''' strLabArray.
    ''' </summary>
    Private Sub AddNewLab()
        Dim blnFound As Boolean
        Dim objLab As Object

        If Me.LabTextBox.Visible And Me.LabTextBox.Text <> "" Then
            blnFound = False
            For Each objLab In Me.LabComboBox.Items
                If objLab.ToString() = Me.LabTextBox.Text Then blnFound = True
            Next

            If Not blnFound Then
                'Bewaar het lab bij de extra laboratoria
                If SharedState.strAdditionalLabsArray Is Nothing Then
                    ReDim SharedState.strAdditionalLabsArray(0)
                Else
                    ' ReDim Preserve grows the array by one and keeps the existing entries. The
                    ' first lab instead creates a one-element array.
                    ReDim Preserve SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray) + 1)
                End If
                SharedState.strAdditionalLabsArray(UBound(SharedState.strAdditionalLabsArray)) = Me.LabTextBox.Text
                SharedState.myB2B6Data.AdditionalLabs = SharedState.strAdditionalLabsArray

                'Het nieuwe lab komt voor de laatste regel van de lijst
                ReDim Preserve SharedState.strLabArray(UBound(SharedState.strLabArray) + 1)
                SharedState.strLabArray(UBound(SharedState.strLabArray) - 1) = Me.LabTextBox.Text
                SharedState.strLabArray(UBound(SharedState.strLabArray)) = "<Nieuw lab>"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moving focus to the barcode box raises LabTextBox.LostFocus, which commits or discards the
    ''' typed lab before closing goes on.
    ''' </summary>
    Private Sub LeaveLabTextBox()
        If Me.LabTextBox.Focused Then
            Me.BarcodeTextBox.Focus()
        End If
    End Sub

#End Region

End Class
End Namespace

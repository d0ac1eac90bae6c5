Imports [Shared]

Namespace EvraNo
''' <summary>
''' Form for editing height reference points, kept in the
''' SharedState.myB2B6Data.HeightReferencePoints array. The ID combo is bound to that array and
''' chooses which point myB2B6DataHeightReferencepoint holds. Edits stay in the controls until
''' ControlsNaarObject writes them back. Every move away from a point (another ID, new, copy, save,
''' close) first has to pass ControleerInvoer. The flags SharedState.blnComboBoxChanged and
''' blnTextBoxChanged are switched off around filling the controls in code, so that the change
''' handlers only react to the user.
''' </summary>
Public Class frmW01

    ''' <summary>
    ''' The point whose values the controls show and ControlsNaarObject writes into. It is swapped
    ''' by FindHeightReferencePoint whenever another ID is selected, added, copied or deleted, so it
    ''' must be written back before it is swapped.
    ''' </summary>
    Private myB2B6DataHeightReferencepoint As New B2B6DataHeightReferencePoint
    ''' <summary>
    ''' False right after a point is added. ControleerInvoer then checks the name for uniqueness
    ''' once and sets this back to True when the name passes. While it stays True, later edits to
    ''' the name are not checked for duplicates.
    ''' </summary>
    Private StartSettings As Boolean = True
    Private blnFirstLoad As Boolean = True
    ''' <summary>
    ''' Combo index of the point last accepted. A selection change that fails validation jumps back
    ''' to this index.
    ''' </summary>
    Private iCurrentReferencePoint As Integer
    ''' <summary>
    ''' ID shown when the form loads, default 1. On a closing that passes validation it is set to
    ''' the current ID, so reopening the form shows the same point.
    ''' </summary>
    Public IntIDHoogteReferentiePunt As Integer = 1
    ''' <summary>
    ''' Placeholder put in an empty description box. It is removed again before validating and
    ''' saving.
    ''' </summary>
    Private strEmptyFieldContent As String = "(...)"

#Region "Form Events"

    ''' <summary>
    ''' Builds the form in order: handlers, empty controls, a first point if the file has none, the
    ''' bound ID combo, the point for IntIDHoogteReferentiePunt, the reference level list, then the
    ''' field values.
    ''' </summary>
    Private Sub frmW01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        ' Both change flags stay off until the end of loading, so filling the combo and text boxes
        ' does not run the validation or the height normalising.
        SharedState.blnComboBoxChanged = False
        SharedState.blnTextBoxChanged = False

        'Set event handlers
        SetControlHanldersGotFocus()
        ClearControls()
        SetTextControlHandlersTextChanged()

        'load Data into controls
        If SharedState.myB2B6Data.HeightReferencePoints Is Nothing Then
            ' A file without height reference points gets point 1 named "Referentiepunt 1". This
            ' means the combo always has an entry to select at index 0.
            myB2B6DataHeightReferencepoint.ReferencePointId = 1
            myB2B6DataHeightReferencepoint.ReferencePointName = "Referentiepunt 1"
            ' A freshly added point must have its name checked for uniqueness at the first
            ' validation.
            StartSettings = False
            SharedState.myB2B6Data.AddHeightReferencePoint(myB2B6DataHeightReferencepoint, False)
        End If
        ChangeCombobox(0)

        ' Selects the requested ID through the combo text. With the default of 1 and a first point
        ' of ID 1, this equals index 0.
        If Me.IntIDHoogteReferentiePunt > 0 Then
            Me.cboHoogteReferentiePuntID.Text = CStr(Me.IntIDHoogteReferentiePunt)
        End If
        iCurrentReferencePoint = Me.cboHoogteReferentiePuntID.SelectedIndex
        ' The combo text, not IntIDHoogteReferentiePunt, decides the loaded point.
        ' FillReferentieNiveauList right after reads ReferenceSurface from this object, so the
        ' order of these two calls matters.
        myB2B6DataHeightReferencepoint = DrillingHelpers.FindHeightReferencePoint(CInt(Me.cboHoogteReferentiePuntID.Text), SharedState.myB2B6Data)

        'load extra Data on form
        FillReferentieNiveauList()
        FillTextBoxes(CInt(Me.cboHoogteReferentiePuntID.Text))
        ' A point without a description shows "(...)" instead of an empty box.
        If Me.txtBeschrijvingVastPunt.Text = "" Then
            Me.txtBeschrijvingVastPunt.Text = strEmptyFieldContent
        End If

        SharedState.blnComboBoxChanged = True
        SharedState.blnTextBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Closing runs like a final save: validation, then write-back. A failed validation cancels the
    ''' close, so the user stays on the invalid point.
    ''' </summary>
    Private Sub frmW01_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Moves focus off the custom level box, so its LostFocus copies the typed level into
        ' cboReferentieNiveau before ControleerInvoer reads it.
        MaakKlaarVoorOpslag()
        If Not ControleerInvoer() Then
            e.Cancel = True
        Else
            Cursor.Current = Cursors.WaitCursor
            ' Clears the description when IsBracketedText holds for it, so the placeholder is not
            ' copied into Description.
            If DrillingHelpers.IsBracketedText(Me.txtBeschrijvingVastPunt) Then
                Me.txtBeschrijvingVastPunt.Text = ""
            End If

            'Opslaan
            ControlsNaarObject()
            DeepCloner.CloneRecursive(myB2B6DataHeightReferencepoint)
            ' Runs after the controls are written into the point, and passes that point's ID
            ' together with the shared data.
            DrillingHelpers.PurgeHeightReferencePoint(myB2B6DataHeightReferencepoint.ReferencePointId, SharedState.myB2B6Data)
            Cursor.Current = Cursors.Default
            Me.IntIDHoogteReferentiePunt = CInt(Me.cboHoogteReferentiePuntID.Text)
        End If
        ' Both branches end here, so the input panel is turned off even when closing is cancelled.
        Me.LocalSip.Enabled = False
        Cursor.Current = Cursors.Default
        Me.Menu = Me.MainMenu1
    End Sub

#End Region

#Region "Control events"

    ''' <summary>
    ''' Switching points first validates the point being left. ControlsNaarObject runs while
    ''' myB2B6DataHeightReferencepoint still refers to the old point, so the old point gets the
    ''' edits. Only then is the new point looked up and shown.
    ''' </summary>
    Private Sub cboHoogteReferentiePuntID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHoogteReferentiePuntID.SelectedIndexChanged
        Dim blnComboBoxChangedOld As Boolean

        If SharedState.blnComboBoxChanged Then
            If ControleerInvoer() Then
                Cursor.Current = Cursors.WaitCursor
                ' Text boxes are filled in code below; the flag keeps txtHoogte_TextChanged from
                ' normalising those values.
                SharedState.blnTextBoxChanged = False
                ControlsNaarObject()
                myB2B6DataHeightReferencepoint = DrillingHelpers.FindHeightReferencePoint(CInt(Me.cboHoogteReferentiePuntID.Text), SharedState.myB2B6Data)
                ClearControls()
                FillTextBoxes(CInt(Me.cboHoogteReferentiePuntID.Text))
                Me.cboHoogteReferentiePuntID.Focus()
                SharedState.blnTextBoxChanged = True
                ' Remembers the accepted index as the place to fall back to if a later switch
                ' fails validation.
                iCurrentReferencePoint = Me.cboHoogteReferentiePuntID.SelectedIndex
                Cursor.Current = Cursors.Default
            Else
                'Zet de keuze terug op het punt waar we gebleven waren
                blnComboBoxChangedOld = SharedState.blnComboBoxChanged
                SharedState.blnComboBoxChanged = False
                Me.cboHoogteReferentiePuntID.SelectedIndex = iCurrentReferencePoint
                SharedState.blnComboBoxChanged = blnComboBoxChangedOld
            End If
        End If
        Me.Menu = Me.MainMenu1
    End Sub

#End Region

#Region "Menu"

    ''' <summary>
    ''' Adds a point with the next free ID. This only happens when the current input is valid and no
    ''' message panel is open, and the current point's edits are saved first.
    ''' </summary>
    Private Sub cmdNieuwReferentiePunt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNieuwReferentiePunt.Click
        Dim myNewPoint As B2B6DataHeightReferencePoint
        Dim intMyNewPointID As Integer

        ' Both flags stay off during the rebuild and are switched back on at the end, whatever the
        ' validation result.
        SharedState.blnComboBoxChanged = False
        SharedState.blnTextBoxChanged = False

        'Controleer de invoer
        If ControleerInvoer() Then
            If SharedState.MessagePanel.IsDisposed Then
                Cursor.Current = Cursors.WaitCursor
                ControlsNaarObject()
                intMyNewPointID = 0
                ' Max over the IDs plus one gives the new ID, so gaps are not reused. Example: IDs
                ' 1, 2 and 5 give 6.
                If SharedState.myB2B6Data.HeightReferencePoints.Length > 0 Then
                    ClearControls()

                    'Kijk het laatste volgnummer van de vaste punten na
                    intMyNewPointID = SharedState.myB2B6Data.HeightReferencePoints.Max(Function(myHeightReferencePoint) myHeightReferencePoint.ReferencePointId) + 1

                    'Nieuw punt
                    myNewPoint = New B2B6DataHeightReferencePoint
                    myNewPoint.ReferencePointId = intMyNewPointID
                    myNewPoint.ReferencePointName = "Referentiepunt " & CStr(intMyNewPointID)
                    ' Makes the next ControleerInvoer check the new name, "Referentiepunt 6" in
                    ' the example, for uniqueness.
                    StartSettings = False

                    SharedState.myB2B6Data.AddHeightReferencePoint(myNewPoint, False)

                    ' Rebinds the combo and selects its last entry, then loads that entry's ID
                    ' into the working object and the controls.
                    ChangeCombobox(SharedState.myB2B6Data.HeightReferencePoints.Count - 1)
                    myB2B6DataHeightReferencepoint = DrillingHelpers.FindHeightReferencePoint(CInt(Me.cboHoogteReferentiePuntID.Text), SharedState.myB2B6Data)
                    FillTextBoxes(CInt(Me.cboHoogteReferentiePuntID.Text))

                    'nieuwe punt selecteren
                    iCurrentReferencePoint = Me.cboHoogteReferentiePuntID.SelectedIndex
                    If Me.txtBeschrijvingVastPunt.Text = "" Then
                        Me.txtBeschrijvingVastPunt.Text = strEmptyFieldContent
                    End If
                End If
                Cursor.Current = Cursors.Default
            End If
        End If

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Saves the whole file through cmdSave_Click on MainForm2. The controls are written into the
    ''' current point first, so unsaved edits are included; invalid input stops the save.
    ''' </summary>
    Private Sub cmdBestandOpslaan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBestandOpslaan.Click
        If ControleerInvoer() Then
            ControlsNaarObject()
            My.Forms.MainForm2.cmdSave_Click(sender, e)
        End If
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Duplicates the current point under a new ID and a free name, then shows the copy with its
    ''' name selected for editing.
    ''' </summary>
    Private Sub cmdKopieerDitHoogteReferentiePunt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKopieerDitHoogteReferentiePunt.Click
        Dim intTheNewPointID As Integer
        Dim intTeller As Integer
        Dim myNewHeightReferencePoint As B2B6DataHeightReferencePoint
        Dim strEindeNaam As String

        Cursor.Current = Cursors.WaitCursor
        SharedState.blnComboBoxChanged = False
        SharedState.blnTextBoxChanged = False

        'Controleer de invoer
        If ControleerInvoer() Then
            ' A locked point keeps its stored values, so the copy is made from the stored values
            ' and not from the controls.
            If myB2B6DataHeightReferencepoint.HandheldEditLock <> "true" Then
                ControlsNaarObject()
            End If

            SharedState.blnTextBoxChanged = False
            intTheNewPointID = 0
            If SharedState.myB2B6Data.HeightReferencePoints.Length > 0 Then
                ClearControls()

                'vind de nieuwe ID
                intTheNewPointID = SharedState.myB2B6Data.HeightReferencePoints.Max(Function(myHeightReferencePoint) myHeightReferencePoint.ReferencePointId) + 1

                ' kopie van de oude met andere ID
                myNewHeightReferencePoint = New B2B6DataHeightReferencePoint
                myNewHeightReferencePoint = DeepCloner.CloneAs(Of B2B6DataHeightReferencePoint)(myB2B6DataHeightReferencepoint)
                myNewHeightReferencePoint.ReferencePointId = intTheNewPointID
                ' The copy never inherits the edit lock, so it can be edited even when the
                ' original was locked.
                myNewHeightReferencePoint.HandheldEditLock = Nothing

                'Zoek een naam die nog niet bestaat
                strEindeNaam = ""
                intTeller = 0
                Do While Not DrillingHelpers.IsReferencePointNameUnique(myNewHeightReferencePoint.ReferencePointName & strEindeNaam, Nothing, SharedState.myB2B6Data)
                    intTeller = intTeller + 1
                    strEindeNaam = " - kopie" & If(intTeller > 1, " (" & CStr(intTeller) & ")", "")
                Loop

                ' The original's name is used as the base, which at this point equals the clone's
                ' name.
                myNewHeightReferencePoint.ReferencePointName = myB2B6DataHeightReferencepoint.ReferencePointName & strEindeNaam
                ' The generated name is known to be free; the flag still makes the first
                ' validation of the copy check the name once more, which covers the user renaming
                ' it.
                StartSettings = False

                'De nieuwe in het project bestand
                SharedState.myB2B6Data.AddHeightReferencePoint(myNewHeightReferencePoint, True)
                ' The working object becomes the copy before the combo is rebound, so the
                ' SelectedIndexChanged that the rebind may raise cannot write the controls into
                ' the original.
                myB2B6DataHeightReferencepoint = DrillingHelpers.FindHeightReferencePoint(intTheNewPointID, SharedState.myB2B6Data)
                ChangeCombobox(SharedState.myB2B6Data.HeightReferencePoints.Count - 1)
                FillTextBoxes(CInt(Me.cboHoogteReferentiePuntID.Text))

                'selecteert tekst
                Me.txtNaam.Focus()
                Me.txtNaam.SelectAll()
                iCurrentReferencePoint = Me.cboHoogteReferentiePuntID.SelectedIndex
            End If
        End If

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Deletes the shown point only when it is not locked, no level list uses it and the user
    ''' confirms. A locked point makes the menu item do nothing.
    ''' </summary>
    Private Sub cmdVerwijderDitHoogteReferentiePunt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerwijderDitHoogteReferentiePunt.Click
        Dim strUsages As String
        Dim dblAnswer As Double

        SharedState.blnComboBoxChanged = False
        If myB2B6DataHeightReferencepoint.HandheldEditLock <> "true" Then
            'Controleer of het punt nog gebruikt wordt
            strUsages = DrillingHelpers.BuildLevelListLabel(CInt(Me.cboHoogteReferentiePuntID.Text))
            If strUsages <> "" Then
                MsgBox("Dit referentiepunt kan niet worden verwijderd, het wordt gebruikt in: " & strUsages, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Else
                MsgBox("Dit referentiepunt wordt niet gebruikt.", MsgBoxStyle.Information, SharedState.strDialogTitle)
                ' Only an answer of 6 from the confirmation panel goes on to delete.
                dblAnswer = DrillingHelpers.CloseMessagePanel(Me, "Weet u zeker dat u dit referentiepunt wilt verwijderen?", "Verwijderen", SharedState.strDialogTitle)
                If dblAnswer = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    ClearControls()

                    'Kijk de referenties in de peilstaten na
                    RemoveLevelListReferences(myB2B6DataHeightReferencepoint.ReferencePointId)

                    ' remove the point
                    If SharedState.myB2B6Data.HeightReferencePoints.Length = 1 Then
                        myB2B6DataHeightReferencepoint = New B2B6DataHeightReferencePoint
                        SharedState.myB2B6Data.HeightReferencePoints = Nothing
                        myB2B6DataHeightReferencepoint.ReferencePointId = 1
                        myB2B6DataHeightReferencepoint.ReferencePointName = "Referentiepunt 1"
                        StartSettings = False
                        SharedState.myB2B6Data.AddHeightReferencePoint(myB2B6DataHeightReferencepoint, False)
                    Else
                        SharedState.myB2B6Data.DeleteHeightReferencePoint(myB2B6DataHeightReferencepoint, True)
                    End If

                    ' After a delete the first point in the list is shown.
                    ChangeCombobox(0)
                    myB2B6DataHeightReferencepoint = DrillingHelpers.FindHeightReferencePoint(CInt(Me.cboHoogteReferentiePuntID.Text), SharedState.myB2B6Data)
                    FillTextBoxes(CInt(Me.cboHoogteReferentiePuntID.Text))
                    iCurrentReferencePoint = Me.cboHoogteReferentiePuntID.SelectedIndex
                End If
            End If
        End If

        SharedState.blnComboBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub cmdKoppelingenMetDitHoogteReferentiePunt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKoppelingenMetDitHoogteReferentiePunt.Click
        Dim strUsages As String

        ' Shows where the point is used, based on the same label that the delete check uses.
        strUsages = DrillingHelpers.BuildLevelListLabel(CInt(Me.cboHoogteReferentiePuntID.Text))
        If strUsages = "" Then
            MsgBox("Dit referentiepunt is nergens aan gekoppeld.", MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            MsgBox("Dit referentiepunt is gekoppeld aan: " & strUsages)
        End If
        Me.Menu = Me.MainMenu1
    End Sub

#End Region

#Region "Control events: textboxes"

    ''' <summary>
    ''' Toggles the sign of the height. ControlsNaarObject puts a leading "-" in FixedPointHeight
    ''' only when this button shows "-".
    ''' </summary>
    Private Sub cmdHoogteVastPuntPlusMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHoogteVastPuntPlusMin.Click
        If Me.cmdHoogteVastPuntPlusMin.Text <> "+" Then
            Me.cmdHoogteVastPuntPlusMin.Text = "+"
        Else
            Me.cmdHoogteVastPuntPlusMin.Text = "-"
        End If
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Removes the placeholder when the user enters the description, so typing does not append to
    ''' "(...)".
    ''' </summary>
    Private Sub txtBeschrijvingVastPunt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeschrijvingVastPunt.GotFocus
        If DrillingHelpers.IsBracketedText(Me.txtBeschrijvingVastPunt) Then
            Me.txtBeschrijvingVastPunt.Text = ""
        End If
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Puts the placeholder back when the user leaves an empty description.
    ''' </summary>
    Private Sub txtBeschrijvingVastPunt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeschrijvingVastPunt.LostFocus
        If Me.txtBeschrijvingVastPunt.Text = "" Then
            Me.txtBeschrijvingVastPunt.Text = strEmptyFieldContent
        End If
        Me.Menu = Me.MainMenu1
    End Sub

#End Region

#Region "Data"

    ''' <summary>
    ''' Empties every field. The level combo instead gets the last used level from
    ''' SharedState.strReferentieNiveau as its default, and the sign resets to "+".
    ''' </summary>
    Private Sub ClearControls()
        Me.txtNaam.Text = ""
        Me.cboReferentieNiveau.Text = SharedState.strReferentieNiveau
        Me.txtReferentieNiveau.Text = ""
        Me.cmdHoogteVastPuntPlusMin.Text = "+"
        Me.txtHoogteReferentiePunt.Text = ""
        Me.txtHoogteReferentiePuntDec.Text = ""
        Me.txtBeschrijvingVastPunt.Text = ""
    End Sub

    ''' <summary>
    ''' Clearing DataSource first makes the combo rebuild its list from the current
    ''' HeightReferencePoints after points were added or removed. The combo shows ReferencePointId,
    ''' and its Text is what the callers turn into the ID with CInt.
    ''' </summary>
    Private Sub ChangeCombobox(ByVal intIndex As Integer)
        Me.cboHoogteReferentiePuntID.DataSource = Nothing
        Me.cboHoogteReferentiePuntID.DataSource = SharedState.myB2B6Data.HeightReferencePoints
        Me.cboHoogteReferentiePuntID.DisplayMember = "ReferencePointId"
        Me.cboHoogteReferentiePuntID.SelectedIndex = intIndex
    End Sub

    ''' <summary>
    ''' Fills the level choices and makes sure the current point's stored level is among them.
    ''' Example: a stored "Peilmerk" replaces the blank first item and a new blank is put in front,
    ''' giving "", "Peilmerk", "NAP", ...
    ''' </summary>
    Private Sub FillReferentieNiveauList()
        Dim blnFound As Boolean
        Dim strItem As String

        Me.cboReferentieNiveau.Items.Add("")
        Me.cboReferentieNiveau.Items.Add("NAP")
        Me.cboReferentieNiveau.Items.Add("Maaiveld")
        Me.cboReferentieNiveau.Items.Add("Putdeksel")
        Me.cboReferentieNiveau.Items.Add("Bovenkant peilbuis")
        Me.cboReferentieNiveau.Items.Add("Anders...")
        Me.cboReferentieNiveau.Text = ""

        blnFound = False
        ' A level that matches one of the fixed items is left as it is; only unknown levels are
        ' added.
        If myB2B6DataHeightReferencepoint.ReferenceSurface IsNot Nothing Then
            For Each strItem In Me.cboReferentieNiveau.Items
                If strItem = myB2B6DataHeightReferencepoint.ReferenceSurface Then blnFound = True
            Next
            If Not blnFound Then
                Me.cboReferentieNiveau.Items(0) = myB2B6DataHeightReferencepoint.ReferenceSurface
                Me.cboReferentieNiveau.Items.Insert(0, "")
            End If
        End If
        ' A point with a level makes that level the remembered default that ClearControls and
        ' FillTextBoxes use for points without one.
        If myB2B6DataHeightReferencepoint.ReferenceSurface <> "" Then SharedState.strReferentieNiveau = myB2B6DataHeightReferencepoint.ReferenceSurface
    End Sub

    ''' <summary>
    ''' Shows myB2B6DataHeightReferencepoint in the controls. The intPointID argument is not read;
    ''' the values come from the working object, so that object must be set first.
    ''' </summary>
    Private Sub FillTextBoxes(ByVal intPointID As Integer)
        Me.txtNaam.Text = myB2B6DataHeightReferencepoint.ReferencePointName
        ' Falls back from the point's own level to the remembered level, and then to blank.
        Me.cboReferentieNiveau.Text = If(myB2B6DataHeightReferencepoint.ReferenceSurface <> "", myB2B6DataHeightReferencepoint.ReferenceSurface, If(SharedState.strReferentieNiveau <> "", SharedState.strReferentieNiveau, ""))
        ' The stored height string is split into its whole part and the digit after the point,
        ' which fill the two height boxes.
        Me.txtHoogteReferentiePunt.Text = DrillingHelpers.ExtractIdentifier(myB2B6DataHeightReferencepoint.FixedPointHeight)
        Me.txtHoogteReferentiePuntDec.Text = DrillingHelpers.ExtractSegment(myB2B6DataHeightReferencepoint.FixedPointHeight, 1)
        ' The sign button is set from the height string, so the sign is kept when the point is
        ' written back.
        If DrillingHelpers.NormalizeFileName(myB2B6DataHeightReferencepoint.FixedPointHeight) = "-" Then
            Me.cmdHoogteVastPuntPlusMin.Text = "-"
        Else
            Me.cmdHoogteVastPuntPlusMin.Text = "+"
        End If
        Me.txtBeschrijvingVastPunt.Text = myB2B6DataHeightReferencepoint.Description
    End Sub

    ''' <summary>
    ''' Copies the controls into the working point field by field. DrillingHelpers.MarkDataChanged
    ''' is called only for fields whose value really differs, so just showing a point does not mark
    ''' the file as changed.
    ''' </summary>
    Private Sub ControlsNaarObject()
        'Een vergrendeld punt wordt niet gewijzigd
        If myB2B6DataHeightReferencepoint.HandheldEditLock = "true" Then
            Exit Sub
        End If

        If myB2B6DataHeightReferencepoint.ReferencePointName <> Me.txtNaam.Text Then
            myB2B6DataHeightReferencepoint.ReferencePointName = Me.txtNaam.Text
            DrillingHelpers.MarkDataChanged()
        End If
        If myB2B6DataHeightReferencepoint.ReferenceSurface <> Me.cboReferentieNiveau.Text Then
            myB2B6DataHeightReferencepoint.ReferenceSurface = Me.cboReferentieNiveau.Text
            DrillingHelpers.MarkDataChanged()
        End If
        ' The height string is built from three controls. Example: sign "-", whole part "12" and
        ' decimal "5" give "-12.5". With an empty decimal box no point is added, so "12" stays
        ' "12", and empty boxes give "" or "-".
        If myB2B6DataHeightReferencepoint.FixedPointHeight <> IIf(Mid(Me.cmdHoogteVastPuntPlusMin.Text, 1, 1) = "-", "-" & Me.txtHoogteReferentiePunt.Text & IIf(Me.txtHoogteReferentiePuntDec.Text <> "", ".", "").ToString & Me.txtHoogteReferentiePuntDec.Text, Me.txtHoogteReferentiePunt.Text & IIf(Me.txtHoogteReferentiePuntDec.Text <> "", ".", "").ToString & Me.txtHoogteReferentiePuntDec.Text).ToString Then
            myB2B6DataHeightReferencepoint.FixedPointHeight = IIf(Mid(Me.cmdHoogteVastPuntPlusMin.Text, 1, 1) = "-", "-" & Me.txtHoogteReferentiePunt.Text & IIf(Me.txtHoogteReferentiePuntDec.Text <> "", ".", "").ToString & Me.txtHoogteReferentiePuntDec.Text, Me.txtHoogteReferentiePunt.Text & IIf(Me.txtHoogteReferentiePuntDec.Text <> "", ".", "").ToString & Me.txtHoogteReferentiePuntDec.Text).ToString
            DrillingHelpers.MarkDataChanged()
        End If
        ' The placeholder that ControleerInvoer puts back in an empty description is stored as an
        ' empty description.
        If myB2B6DataHeightReferencepoint.Description <> If(Me.txtBeschrijvingVastPunt.Text = strEmptyFieldContent, "", Me.txtBeschrijvingVastPunt.Text) Then
            myB2B6DataHeightReferencepoint.Description = If(Me.txtBeschrijvingVastPunt.Text = strEmptyFieldContent, "", Me.txtBeschrijvingVastPunt.Text)
            DrillingHelpers.MarkDataChanged()
        End If

        ' Runs after every write-back of an unlocked point, even if nothing changed, so drilling
        ' surfaces in the level lists follow the current heights.
        UpdateDrillingReferences()
    End Sub

    ''' <summary>
    ''' Walks every project's level lists and clears the point reference where it equals intPointID.
    ''' Projects or lists that are Nothing are skipped.
    ''' </summary>
    Private Sub RemoveLevelListReferences(ByVal intPointID As Integer)
        Dim myProject As B2B6DataProject
        Dim myLevelList As B2B6DataProjectLevelList

        If SharedState.myB2B6Data.Projects Is Nothing Then
            Exit Sub
        End If
        For Each myProject In SharedState.myB2B6Data.Projects
            If myProject.LevelLists IsNot Nothing Then
                For Each myLevelList In myProject.LevelLists
                    If CInt(myLevelList.HeightReferencePointID) = intPointID Then
                        myLevelList.HeightReferencePointID = Nothing
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Taking focus away from the custom level box runs txtReferentieNiveau_LostFocus, which moves
    ''' the typed level into the combo.
    ''' </summary>
    Private Sub MaakKlaarVoorOpslag()
        If Me.txtReferentieNiveau.Focused Then
            Me.txtNaam.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Passes each single measurement that has a drilling ID and no gauge tube ID to
    ''' UpdateDrillingSurface, together with its level list and project. Projects without drillings
    ''' or without level lists are skipped completely.
    ''' </summary>
    Private Sub UpdateDrillingReferences()
        Dim myProject As B2B6DataProject
        Dim myLevelList As B2B6DataProjectLevelList
        Dim myMeasuring As B2B6DataProjectLevelListIndividualMeasuring

        If SharedState.myB2B6Data.Projects Is Nothing Then
            Exit Sub
        End If
        For Each myProject In SharedState.myB2B6Data.Projects
            If myProject.SIKB2000Drillings IsNot Nothing AndAlso myProject.LevelLists IsNot Nothing Then
                For Each myLevelList In myProject.LevelLists
                    If myLevelList.IndividualMeasurings IsNot Nothing Then
                        For Each myMeasuring In myLevelList.IndividualMeasurings
                            If myMeasuring.SIKB2000DrillingID <> "" And myMeasuring.SIKB2000DrillingGaugeTubeID = "" Then
                                DrillingHelpers.UpdateDrillingSurface(myMeasuring, myLevelList, myProject)
                            End If
                        Next
                    End If
                Next
            End If
        Next
    End Sub

#End Region

#Region "Handlers"

    ''' <summary>
    ''' Hooks one shared GotFocus handler onto the editable controls of the panel, and onto the
    ''' popups of both top-level menus.
    ''' </summary>
    Private Sub SetControlHanldersGotFocus()
        Dim myControl As Control

        For Each myControl In Me.pnlAchtergrond.Controls
            If TypeOf myControl Is TextBox Or TypeOf myControl Is ComboBox Or TypeOf myControl Is CheckBox Or TypeOf myControl Is ListBox Or TypeOf myControl Is Button Then
                AddHandler myControl.GotFocus, AddressOf Control_GotFocus
            End If
        Next
        AddHandler Me.cmdNieuwReferentiePunt.Popup, AddressOf Control_GotFocus
        AddHandler Me.cmdMenu.Popup, AddressOf Control_GotFocus
    End Sub

    ''' <summary>
    ''' While this form's message panel is open and visible, any focus change sends focus back to
    ''' the panel's OK button and disables the menus. When the panel is disposed the menus are
    ''' enabled again; an open panel of another form leaves them as they are.
    ''' </summary>
    Private Sub Control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If SharedState.MessagePanel.IsDisposed Then
            DrillingHelpers.EnableMenuItems(Me.cmdNieuwReferentiePunt, Me.cmdMenu)
        ElseIf SharedState.MessagePanel.Name = Me.Name & "_pnlMessage" And SharedState.MessagePanel.Visible Then
            DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
            DrillingHelpers.DisableMenuItems(Me.cmdNieuwReferentiePunt, Me.cmdMenu)
        End If
    End Sub

    ''' <summary>
    ''' Only the two height boxes are normalised while typing.
    ''' </summary>
    Private Sub SetTextControlHandlersTextChanged()
        AddHandler Me.txtHoogteReferentiePunt.TextChanged, AddressOf txtHoogte_TextChanged
        AddHandler Me.txtHoogteReferentiePuntDec.TextChanged, AddressOf txtHoogte_TextChanged
    End Sub

    ''' <summary>
    ''' Works on whichever panel control has focus, and only while blnTextBoxChanged is on, so
    ''' height text filled in code is never rewritten.
    ''' </summary>
    Private Sub txtHoogte_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If SharedState.blnTextBoxChanged Then
            DrillingHelpers.NormalizeTextInput(DrillingHelpers.FindFocusedChild(Me.pnlAchtergrond))
        End If
    End Sub

#End Region

#Region "Validation"

    ''' <summary>
    ''' Returns True when the current input may be written back. It stops at the first failure,
    ''' shows a message and puts focus on the field at fault.
    ''' </summary>
    Private Function ControleerInvoer() As Boolean
        Dim blnOK As Boolean
        Dim strUsages As String
        Dim dblAnswer As Double

        ' The description placeholder is cleared before the checks, so "(...)" never counts as
        ' filled-in data.
        DrillingHelpers.ResetEmptyTextBoxes(Me.pnlAchtergrond)
        If DrillingHelpers.IsBracketedText(Me.txtBeschrijvingVastPunt) Then
            Me.txtBeschrijvingVastPunt.Text = ""
        End If
        blnOK = True

        'Controleer de naamgeving
        If Me.txtNaam.Text = "" Then
            MsgBox("Geef het referentiepunt een naam.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Me.txtNaam.Focus()
            Me.txtNaam.SelectAll()
            blnOK = False
        End If
        If blnOK Then
            ' The uniqueness check runs only once after a point has been added. Passing the
            ' current point tells the helper to skip that point, so the point does not conflict
            ' with itself.
            If Not StartSettings Then
                If DrillingHelpers.IsReferencePointNameUnique(Me.txtNaam.Text, myB2B6DataHeightReferencepoint, SharedState.myB2B6Data) Then
                    StartSettings = True
                Else
                    MsgBox("Er bestaat al een referentiepunt met de naam '" & Me.txtNaam.Text & "'.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.txtNaam.Focus()
                    Me.txtNaam.SelectAll()
                    blnOK = False
                End If
            End If
        End If

        'Controleer de verplichte velden als er iets is ingevuld
        If Me.cboReferentieNiveau.Text <> "" Or Me.txtHoogteReferentiePunt.Text <> "" Or Me.txtHoogteReferentiePuntDec.Text <> "" Or Me.txtBeschrijvingVastPunt.Text <> "" Then
            If blnOK Then
                If Me.cboReferentieNiveau.Text = "" Then
                    MsgBox("Kies een referentieniveau.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.cboReferentieNiveau.Focus()
                    blnOK = False
                End If
            End If
            If blnOK Then
                ' Either part of the height is enough. Example: "12" with an empty decimal, or an
                ' empty whole part with "5", both pass.
                If Me.txtHoogteReferentiePunt.Text = "" And Me.txtHoogteReferentiePuntDec.Text = "" Then
                    MsgBox("Vul de hoogte van het referentiepunt in.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.txtHoogteReferentiePunt.Focus()
                    blnOK = False
                End If
            End If
            If blnOK Then
                'Vraag bevestiging als een gebruikt punt gewijzigd is
                If myB2B6DataHeightReferencepoint.ReferencePointName <> Me.txtNaam.Text Or myB2B6DataHeightReferencepoint.ReferenceSurface <> Me.cboReferentieNiveau.Text Or myB2B6DataHeightReferencepoint.FixedPointHeight <> IIf(Mid(Me.cmdHoogteVastPuntPlusMin.Text, 1, 1) = "-", "-" & Me.txtHoogteReferentiePunt.Text & IIf(Me.txtHoogteReferentiePuntDec.Text <> "", ".", "").ToString & Me.txtHoogteReferentiePuntDec.Text, Me.txtHoogteReferentiePunt.Text & IIf(Me.txtHoogteReferentiePuntDec.Text <> "", ".", "").ToString & Me.txtHoogteReferentiePuntDec.Text).ToString Then
                    strUsages = DrillingHelpers.DescribeHeightReferenceUsages(myB2B6DataHeightReferencepoint.ReferencePointId)
                    If strUsages <> "" Then
                        dblAnswer = DrillingHelpers.CloseMessagePanel(Me, "Dit referentiepunt wordt gebruikt in: " & strUsages & ". Wilt u de wijzigingen doorvoeren?", "Wijzigen", SharedState.strDialogTitle)
                        If dblAnswer = MsgBoxResult.Cancel Or dblAnswer = MsgBoxResult.No Then
                            blnOK = False
                        End If
                    End If
                End If
            End If
        End If

        ' The placeholder is put back before returning, whatever the result, so the form never
        ' shows an empty description.
        If Me.txtBeschrijvingVastPunt.Text = "" Then
            Me.txtBeschrijvingVastPunt.Text = strEmptyFieldContent
        End If
        Return blnOK
    End Function

#End Region

#Region "Local sip"

    ''' <summary>
    ''' Tapping the empty panel collapses the input panel layout.
    ''' </summary>
    Private Sub pnlAchtergrond_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlAchtergrond.Click
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
    End Sub

    Private Sub txtNaam_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaam.GotFocus
        DrillingHelpers.EnableSipLayout(Me, Me.pnlAchtergrond)
    End Sub

    Private Sub txtNaam_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaam.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
    End Sub

    Private Sub txtReferentieNiveau_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReferentieNiveau.GotFocus
        DrillingHelpers.EnableSipLayout(Me, Me.pnlAchtergrond)
    End Sub

    ''' <summary>
    ''' Runs together with txtBeschrijvingVastPunt_GotFocus; that handler clears the placeholder and
    ''' this one adjusts the layout for the input panel.
    ''' </summary>
    Private Sub txtBeschrijvingVastPunt_SipGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeschrijvingVastPunt.GotFocus
        DrillingHelpers.EnableSipLayout(Me, Me.pnlAchtergrond)
    End Sub

    Private Sub txtBeschrijvingVastPunt_SipLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeschrijvingVastPunt.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
    End Sub

    ''' <summary>
    ''' With blnLocalSIPChanged on, the handler sets LocalSip.Enabled itself. The flag is turned off
    ''' around that assignment, so a nested EnabledChanged only runs the plain branch below. It is
    ''' turned back on afterwards. Without the flag, only the layout follows the panel state.
    ''' </summary>
    Private Sub LocalSip_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocalSip.EnabledChanged
        If SharedState.blnLocalSIPChanged Then
            If Me.LocalSip.Enabled Then
                SharedState.blnLocalSIPChanged = False
                Me.LocalSip.Enabled = False
                DrillingHelpers.EnableSipLayout(Me, Me.pnlAchtergrond)
                SharedState.blnLocalSIPChanged = True
            ElseIf Not Me.LocalSip.Enabled Then
                SharedState.blnLocalSIPChanged = False
                Me.LocalSip.Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
                SharedState.blnLocalSIPChanged = True
            End If
        Else
            If Me.LocalSip.Enabled Then
                DrillingHelpers.EnableSipLayout(Me, Me.pnlAchtergrond)
            Else
                DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
            End If
        End If
    End Sub

#End Region

#Region "Position processing"

    ''' <summary>
    ''' KeyPreview is set on the form, so arrow keys and Enter reach this handler before the focused
    ''' control. They move focus between the panel's controls through Navigate.
    ''' </summary>
    Private Sub frmW01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            With New Navigate
                If e.KeyCode = Keys.Up Then
                    e.Handled = .Up(Me.pnlAchtergrond)
                End If
                If e.KeyCode = Keys.Down Then
                    e.Handled = .Down(Me.pnlAchtergrond)
                End If
                If e.KeyCode = Keys.Right Then
                    e.Handled = .Right(Me.pnlAchtergrond)
                End If
                If e.KeyCode = Keys.Left Then
                    e.Handled = .Left(Me.pnlAchtergrond)
                End If
                ' Enter acts like the right arrow, except in a combo box. It is always marked
                ' handled, whatever Right returns.
                If e.KeyCode = Keys.Enter And Not TypeOf DrillingHelpers.FindFocusedChild(Me.pnlAchtergrond) Is ComboBox Then
                    e.Handled = .Right(Me.pnlAchtergrond)
                    e.Handled = True
                End If
            End With
        End If
    End Sub

#End Region

#Region "Referentieniveau"

    ''' <summary>
    ''' Choosing "Anders..." swaps the combo for the hidden text box at the same spot. The text box
    ''' takes over the combo's tab position, and the combo is parked at tab index 1001 until the
    ''' text box loses focus. Any other choice becomes the remembered default level.
    ''' </summary>
    Private Sub cboReferentieNiveau_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReferentieNiveau.SelectedIndexChanged
        If SharedState.blnComboBoxChanged Then
            If Me.cboReferentieNiveau.Text = "Anders..." Then
                'Eigen referentieniveau invoeren via het tekstvak
                Me.cboReferentieNiveau.Visible = False
                Me.txtReferentieNiveau.Visible = True
                Me.txtReferentieNiveau.TabIndex = Me.cboReferentieNiveau.TabIndex
                Me.cboReferentieNiveau.TabIndex = 1001
                Me.txtReferentieNiveau.Focus()
                DrillingHelpers.EnableSipLayout(Me, Me.pnlAchtergrond)
            Else
                SharedState.strReferentieNiveau = Me.cboReferentieNiveau.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends custom level entry. The flag is off while the combo is changed in code, so
    ''' cboReferentieNiveau_SelectedIndexChanged does not react to these changes.
    ''' </summary>
    Private Sub txtReferentieNiveau_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReferentieNiveau.LostFocus
        SharedState.blnComboBoxChanged = False
        DrillingHelpers.CollapseSipPanel(Me, Me.pnlAchtergrond)
        If Me.txtReferentieNiveau.Text <> "" Then
            'Het ingevoerde niveau in de lijst zetten
            Me.cboReferentieNiveau.Items(0) = Me.txtReferentieNiveau.Text
            Me.cboReferentieNiveau.Items.Insert(0, "")
            SharedState.strReferentieNiveau = Me.txtReferentieNiveau.Text
            Me.cboReferentieNiveau.Text = Me.txtReferentieNiveau.Text
        End If
        ' Leaving the box empty must not keep "Anders..." selected, because that would reopen the
        ' text box; the blank item is selected instead.
        If Me.cboReferentieNiveau.Text = "Anders..." Then
            Me.cboReferentieNiveau.SelectedIndex = 0
        End If
        Me.txtReferentieNiveau.Text = ""
        Me.txtReferentieNiveau.Visible = False
        Me.cboReferentieNiveau.Visible = True
        ' Gives the tab position back to the combo and parks the text box at 1001.
        Me.cboReferentieNiveau.TabIndex = Me.txtReferentieNiveau.TabIndex
        Me.txtReferentieNiveau.TabIndex = 1001
        SharedState.blnComboBoxChanged = True
    End Sub

#End Region

End Class
End Namespace

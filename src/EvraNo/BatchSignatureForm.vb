Imports [Shared]

Namespace EvraNo
''' <summary>
''' Lets the project leader and the first sample taker each place a dated initial. The visibility of
''' each cover button records whether that person's date counts as signed, and
''' SavePartijkeuringCurrentForm reads it back when the form closes.
''' </summary>
Public Class BatchSignatureForm
    'Deze module behandelt het onderste deel van de 5e pagina van het SIKB1000-formulier. Gedrag is vergelijkbaar met frmB2B6Signature

#Region "Global variables and objects"

    ''' <summary>
    ''' The caller must set curProject and curPartijkeuring before the form loads, because Load
    ''' builds curPartijkeuringForm from curPartijkeuring and FillControls reads the project
    ''' leader's name from curProject.
    ''' </summary>
    Public curProject As New B2B6DataProject
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    ''' <summary>
    ''' Load replaces this with the result of DrillingHelpers.GetOrCreateForm. All signature edits
    ''' go to this object, and it is assigned to curPartijkeuring.Form only when a saved date
    ''' actually changes.
    ''' </summary>
    Public curPartijkeuringForm As New B2B6DataProjectSIKB1000BatchForm

#End Region


#Region "Form Opening and Closing"

    Private Sub frmB2B6Partijkeuring_SIKB1000Formulier_Signature_Load(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        ' The three shared change flags are lowered while FillControls sets control values in
        ' code, and raised again once the fill is done.
        SharedState.blnTextBoxChanged = False
        SharedState.blnComboBoxChanged = False
        SharedState.blnListBoxChanged = False


        'Create a copy of all data that is currently available to update later
        Me.curPartijkeuringForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)

        'Fill all controls on the form based on the information that is available
        FillControls()

        SharedState.blnListBoxChanged = True
        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True

        Cursor.Current = Cursors.Default

        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub frmB2B6Partijkeuring_SIKB1000Formulier_Signature_Closing(ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' blnDataInvoerCorrect always returns True, so every close saves the form and sets
        ' blnCloseCallingForm, and closing is never cancelled.
        If blnDataInvoerCorrect() Then
            Cursor.Current = Cursors.WaitCursor

            'Store the contents of the form in the project object
            SavePartijkeuringCurrentForm()

            'Indicate to the CallingForm to refresh information
            SharedState.blnCloseCallingForm = True

            Call DeepCloner.CloneRecursive(curPartijkeuringForm)
        Else
            'Do not close the form, to enable error handling
            e.Cancel = True
        End If

        'Sluit het softwarekeyboard
        InputPanel.Enabled = False
        Cursor.Current = Cursors.Default

        Me.Menu = Me.MainMenu1
    End Sub


#End Region


#Region "Form Event Handlers"

    Private Sub cmdProjectleiderTekendatumCover_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectLeaderDateCoverButton.Click

        ' Set tekendatum if applicable
        If ProjectLeaderNameLabel.Text <> "Naam Projectleider" Then
            ' Set Tekendatum
            curPartijkeuringForm.SignatureProjectLeader = DrillingHelpers.PromptForSignature("Paraaf tekendatum Projectleider", ProjectLeaderNameLabel.Text, "projectleider", ProjectLeaderDatePicker.Text)
            ' Both conditions are evaluated, because the code uses And rather than AndAlso. The
            ' prompt's return value is stored even when it is empty, so an empty result overwrites
            ' any earlier signature and keeps the cover visible, which leaves the date unsigned.
            If Not (curPartijkeuringForm.SignatureProjectLeader = "") And SharedState.blnSignatureStarted Then
                ProjectLeaderDateCoverButton.Visible = False
                With ProjectLeaderSignButton
                    .Visible = True
                    .Focus()
                End With
            Else
                ProjectLeaderDateCoverButton.Visible = True
                ProjectLeaderSignButton.Visible = False
            End If
        Else
            'Notify the user of missing required field on the screen
            MsgBox("Onderteken een handtekening bij uw naam alvorens een tekendatum te kunnen plaatsen.", MsgBoxStyle.Critical, SharedState.strDialogTitle)
        End If
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub cmdMonsternemer1TekendatumCover_Click(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles SampleTakerDateCoverButton.Click

        ' This follows the same flow as the project leader's cover button, but is guarded by the
        ' sample taker placeholder name.
        If SampleTakerNameLabel.Text <> "Naam Monsternemer 1" Then
            ' Set Tekendatum
            curPartijkeuringForm.SignatureSampleTaker1 = DrillingHelpers.PromptForSignature("Paraaf tekendatum Monsternemers", SampleTakerNameLabel.Text, "Paraaf tekendatum monsternemerdatum", SampleTakerDatePicker.Text)
            If Not (curPartijkeuringForm.SignatureSampleTaker1 = "") And SharedState.blnSignatureStarted Then
                SampleTakerDateCoverButton.Visible = False
                With SampleTakerSignButton
                    .Visible = True
                    .Focus()
                End With
            Else
                SampleTakerDateCoverButton.Visible = True
                SampleTakerSignButton.Visible = False
            End If
        Else
            'Notify the user of missing required field on the screen
            MsgBox("Onderteken eerst een handtekening bij uw naam alvorens een datum te kunnen plaatsen.", MsgBoxStyle.Critical, SharedState.strDialogTitle)
        End If
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub cmdToonHandtekeningProjectleider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectLeaderSignButton.Click
        ' This button is only visible when the stored signature is non-empty. The handler passes
        ' that signature with the same captions that were used when it was taken.
        DrillingHelpers.ShowSignatureForm("Paraaf tekendatum Projectleider", ProjectLeaderNameLabel.Text, "projectleider", ProjectLeaderDatePicker.Text, curPartijkeuringForm.SignatureProjectLeader)
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub cmdToonHandtekeningMonsternemer1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SampleTakerSignButton.Click
        DrillingHelpers.ShowSignatureForm("Paraaf tekendatum Monsternemers", SampleTakerNameLabel.Text, "Paraaf tekendatum monsternemerdatum", SampleTakerDatePicker.Text, curPartijkeuringForm.SignatureSampleTaker1)
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub VerwijderParaafProjectleider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveProjectLeaderSignMenuItem.Click
        'Verwijder handtekening/paraaf
        ProjectLeaderDateCoverButton.Visible = True
        ProjectLeaderSignButton.Visible = False
        ' Showing the cover again is what makes SavePartijkeuringCurrentForm store "Niet ingevuld"
        ' as the date on close. The signature string itself is cleared at once.
        curPartijkeuringForm.SignatureProjectLeader = ""
    End Sub

    Private Sub VerwijderParaafMonsternemer1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveSampleTakerSignMenuItem.Click
        'Verwijder handtekening/paraaf
        SampleTakerDateCoverButton.Visible = True
        SampleTakerSignButton.Visible = False
        ' This is the same reset, applied to the first sample taker's cover, button and signature.
        curPartijkeuringForm.SignatureSampleTaker1 = ""
    End Sub

    ''' <summary>
    ''' The signatures on screen are stored in the batch first, so the saved file holds them.
    ''' </summary>
    Private Sub SaveFileMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveFileMenuItem.Click
        SavePartijkeuringCurrentForm()
        My.Forms.MainForm2.cmdSave_Click(sender, e)
        Me.Menu = Me.MainMenu1
    End Sub

#End Region


#Region "Private subs"

    Private Sub FillControls()

        'Fill all signatures
        BatchIdLabel.Text = curPartijkeuring.ID.ToString
        ' This label text is also the guard in the cover button handler, so a project leader name
        ' equal to the placeholder blocks signing.
        ProjectLeaderNameLabel.Text = curProject.ProjectLeader

        ' Any of these three values counts as no signed date, so the cover is shown and the picker
        ' keeps its default value. Example: "Niet ingevuld" shows the cover, while a stored date
        ' string hides it and loads the picker through ParseDateSafe.
        If (curPartijkeuringForm.SignDateProjectLeader = "Niet ingevuld") Or _
            (curPartijkeuringForm.SignDateProjectLeader = "Naam Projectleider") Or _
            (curPartijkeuringForm.SignDateProjectLeader = "") Then
            ProjectLeaderDateCoverButton.Visible = True
            ProjectLeaderSignButton.Visible = False
        Else
            ProjectLeaderDateCoverButton.Visible = False
            ' When a date is stored without a signature, the cover is hidden and the view button
            ' stays hidden too, so only the picker shows.
            If curPartijkeuringForm.SignatureProjectLeader <> "" Then
                ProjectLeaderSignButton.Visible = True
            End If
            ProjectLeaderDatePicker.Value = DrillingHelpers.ParseDateSafe(curPartijkeuringForm.SignDateProjectLeader)
        End If

        If curPartijkeuringForm.Sampletaker1 = "Monsternemer 1" Then
            ' The placeholder name is replaced by the first entry of the shared sample taker list.
            ' SavePartijkeuringCurrentForm later writes this label text back, so the placeholder
            ' is replaced in the stored data as well.
            SampleTakerNameLabel.Text = SharedState.strMonsternemersArray(1, 1)
        Else
            'Set the Sampletaker to the earlier manually entered value
            SampleTakerNameLabel.Text = curPartijkeuringForm.Sampletaker1
        End If

        If (curPartijkeuringForm.SignDateSampleTaker1 = "Niet ingevuld") Or _
            (curPartijkeuringForm.SignDateSampleTaker1 = "Naam Monsternemer") Or _
            (curPartijkeuringForm.SignDateSampleTaker1 = "naam monsternemer 1") Or _
            (curPartijkeuringForm.SignDateSampleTaker1 = "") Then
            'Display cover
            SampleTakerDateCoverButton.Visible = True
            SampleTakerSignButton.Visible = False
        Else
            'Hide cover and display the signature
            SampleTakerDateCoverButton.Visible = False
            If curPartijkeuringForm.SignatureSampleTaker1 <> "" Then
                SampleTakerSignButton.Visible = True
            End If
            SampleTakerDatePicker.Value = DrillingHelpers.ParseDateSafe(curPartijkeuringForm.SignDateSampleTaker1)
        End If

    End Sub

    Private Sub SavePartijkeuringCurrentForm()

        'Refesh project changes based on updated form BEFORE saving it
        If ProjectLeaderDateCoverButton.Visible = True Then
            If Not (curPartijkeuringForm.SignDateProjectLeader = "") And Not (curPartijkeuringForm.SignDateProjectLeader = "Niet ingevuld") Then
                curPartijkeuringForm.SignDateProjectLeader = "Niet ingevuld"
                DrillingHelpers.MarkDataChanged()
                curPartijkeuring.Form = curPartijkeuringForm
            End If
        Else
            ' MarkDataChanged and the write-back to curPartijkeuring.Form happen only when the
            ' picker date, formatted by FormatDateOnly, differs from the stored string.
            If curPartijkeuringForm.SignDateProjectLeader <> DrillingHelpers.FormatDateOnly(ProjectLeaderDatePicker.Value) Then
                'Set Tekendatum
                curPartijkeuringForm.SignDateProjectLeader = _
                    DrillingHelpers.FormatDateOnly(ProjectLeaderDatePicker.Value)
                DrillingHelpers.MarkDataChanged()
                curPartijkeuring.Form = curPartijkeuringForm
            End If
        End If

        ' This persists the default name that FillControls displayed when the record still held
        ' the placeholder.
        If curPartijkeuringForm.Sampletaker1 = "Monsternemer 1" Then
            curPartijkeuringForm.Sampletaker1 = SampleTakerNameLabel.Text
            DrillingHelpers.MarkDataChanged()
        End If

        ' The same unsigned and signed rule as for the project leader is applied here to the first
        ' sample taker.
        If SampleTakerDateCoverButton.Visible = True Then
            If Not (curPartijkeuringForm.SignDateSampleTaker1 = "Niet ingevuld") And Not (curPartijkeuringForm.SignDateSampleTaker1 = "") Then
                curPartijkeuringForm.SignDateSampleTaker1 = "Niet ingevuld"
                DrillingHelpers.MarkDataChanged()
                curPartijkeuring.Form = curPartijkeuringForm
            End If
        Else
            If curPartijkeuringForm.SignDateSampleTaker1 <> DrillingHelpers.FormatDateOnly(SampleTakerDatePicker.Value) Then
                'Set Tekendatum
                curPartijkeuringForm.SignDateSampleTaker1 = _
                    DrillingHelpers.FormatDateOnly(SampleTakerDatePicker.Value)
                DrillingHelpers.MarkDataChanged()
                curPartijkeuring.Form = curPartijkeuringForm
            End If
        End If

    End Sub

    ''' <summary>
    ''' There are no field checks; the function always returns True.
    ''' </summary>
    Private Function blnDataInvoerCorrect() As Boolean

        'Test alle velden of deze mogen worden afgesloten
        blnDataInvoerCorrect = True 'Altijd opslaan

    End Function

#End Region
End Class
End Namespace

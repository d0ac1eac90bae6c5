Imports GpsToolsNET

Namespace EvraNo
Partial Public Class SieveTestForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless the drilling combo is visible and has items, so an empty or hidden list
    ''' makes this a no-op apart from the flag, cursor and menu resets at the end.
    ''' </summary>
    Private Sub DeleteDrilling(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerwijderDezeBoorstaat.Click

        If (Me.cboBoringID.Items.Count > 0 And Me.cboBoringID.Visible = True) Then
            Dim strChartName As String
            Dim intCountStor1 As Integer
            Dim result1 As System.Double

            ' The batch names assigned to the drilling are combined with its barcode; this text
            ' drives both the notice and the part count below.
            strChartName = [Shared].DrillingHelpers.GetAssignedBatchNames([Shared].DrillingHelpers.FindSIKB2000Drilling(CInt(_batchDrilling.SIKB2000DrillingID), curProject), curProject)
            strChartName = [Shared].DrillingHelpers.CombineWithSeparator(strChartName, Resources.StringDecoder3.GetString(1261223022), [Shared].DrillingHelpers.FindDrillingBarcode([Shared].DrillingHelpers.FindSIKB2000Drilling(CInt(_batchDrilling.SIKB2000DrillingID), curProject), curProject))

            ' A notice showing the combined text appears before the confirmation, unless the text
            ' equals the fixed comparison value.
            If strChartName <> Resources.CharTable.Decrypt(1261222980) Then
                MsgBox(Resources.StringDecoder3.GetString(1261223517) & strChartName & [Shared].StringDecoder2.DecodeString(490695034))
            End If

            ' The number of delimiter-separated parts chooses the prompt and the scope of the
            ' delete. For example, text with one part gives 1 and the later Yes also removes the
            ' drilling from the project, while text with two parts gives 2 and only the batch link
            ' is removed.
            intCountStor1 = [Shared].DrillingHelpers.SplitByDelimiter(strChartName, Resources.StringDecoder.GetString(1261223246)).Length
            If intCountStor1 = 1 Then
                result1 = [Shared].DrillingHelpers.CloseMessagePanel(Me, Resources.StringDecoder2.Decode(1261223198), Resources.StringDecoder3.GetString(1261223012), [Shared].SharedState.strDialogTitle)
            End If
            If intCountStor1 > 1 Then
                result1 = [Shared].DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder2.DecodeString(490695564), Resources.StringDecoder2.Decode(1261222961), [Shared].SharedState.strDialogTitle)
            End If

            ' The prompt result is held as a Double and compared with MsgBoxResult.Yes; any other
            ' answer skips every deletion.
            If result1 = MsgBoxResult.Yes Then
                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                Dim curBvDrilling As B2B6DataProjectSIKB2000Drilling = [Shared].DrillingHelpers.FindSIKB2000Drilling(CInt(_batchDrilling.SIKB2000DrillingID), curProject)

                If intCountStor1 = 1 Then
                    ' Runs only when the count was 1, before the batch-form link is removed.
                    curProject.DeleteSIKB2000Drilling(curBvDrilling, True)
                End If

                _batchForm.DeleteBatchDrilling(_batchDrilling, True)
                ' The batch form is updated after every confirmed removal, whether or not the
                ' project drilling was deleted.
                [Shared].DrillingHelpers.UpdateBatchForm(_batchForm)
            End If

            ' Rebinding and selecting index 0 happen even when the user declined, so the view
            ' always returns to the first drilling.
            Call BindDrillingList(0)

            _batchDrilling = [Shared].DrillingHelpers.FindBatchDrillingById(0, _batchForm)
            Call UpdateDrillingDetails()

            ' Keeps the saved index in step with the rebound combo.
            _savedSelectedIndex = cboBoringID.SelectedIndex
        End If

        ' Set in every case, so the next ValidateInputs call recolours the fields instead of
        ' returning early.
        [Shared].SharedState.blnTextBoxChanged = True
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Menu = _mainMenu
    End Sub

    Private Sub DefaultGrabCountClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultGrabCountButton.Click
        Call ResetGrappings()
        Me.Menu = _mainMenu
    End Sub

    Private Sub DefaultDrillGrabDiameterClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultDrillGrabDiameterButton.Click
        Call UpdateDrillGrab()
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Whatever ValidateInput returns, cmdD95UitPlan stays regular; only CalculateD95Button's weight and
    ''' the cached value depend on the result.
    ''' </summary>
    Private Sub CalculateD95Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateD95Button.Click
        If ValidateInput() Then
            Me.cmdD95UitPlan.Font = New Font([Shared].StringDecoder.Decode(490694962), 9, FontStyle.Regular)
            Me.CalculateD95Button.Font = New Font(Resources.StringDecoder.GetString(1261223031), 9, FontStyle.Bold)
            _d95Status = Resources.StringDecoder3.GetString(1261223516)
        Else
            Me.cmdD95UitPlan.Font = New Font(Resources.StringDecoder2.Decode(1261222988), 9, FontStyle.Regular)
            Me.CalculateD95Button.Font = New Font([Shared].StringDecryptor.DecodeString(1261223138), 9, FontStyle.Regular)
            _d95Status = [Shared].StringDecoder2.DecodeString(490694971)
        End If

        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' When ExpectedD95 equals the fixed comparison value, a message is shown and D95TextBox is
    ''' left alone; otherwise the plan value is copied in. In both cases cmdD95UitPlan becomes bold
    ''' and CalculateD95Button regular.
    ''' </summary>
    Private Sub D95FromPlanClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdD95UitPlan.Click
        If _batchPlan.ExpectedD95 = Resources.StringDecoder2.Decode(1261222983) Then
            MsgBox(Resources.StringDecoder2.Decode(1261223523), vbInformation, [Shared].SharedState.strDialogTitle)
        Else
            Me.D95TextBox.Text = _batchPlan.ExpectedD95
        End If

        Me.cmdD95UitPlan.Font = New Font([Shared].StringDecoder3.DecodeString(490695080), 9, FontStyle.Bold)
        Me.CalculateD95Button.Font = New Font(Resources.StringDecoder3.GetString(1261223018), 9, FontStyle.Regular)
        _d95Status = [Shared].StringDecryptor.DecodeString(1261222995)
        Me.Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Refreshes labels, drilling details and the D95 display first, so ValidateInputs compares
    ''' against current values.
    ''' </summary>
    Private Sub RefreshBatchView()
        Call ShowBatchInfo()
        Call UpdateDrillingDetails()
        Call UpdateD95Display()

        ' The change flag is forced True so the colouring always runs, then restored so that this
        ' refresh alone does not mark the form as edited.
        Dim blnTextBoxChangedStor1 As Boolean = [Shared].SharedState.blnTextBoxChanged
        [Shared].SharedState.blnTextBoxChanged = True
        Call ValidateInputs()
        [Shared].SharedState.blnTextBoxChanged = blnTextBoxChangedStor1
    End Sub

    Private Sub ShowBatchInfo()
        Me.TitleLabel.Text = curPartijkeuring.ID.ToString()
        Me.HintLabel.Text = curPartijkeuring.BatchName
    End Sub

    ''' <summary>
    ''' Runs only while the change flag is True. Each field is coloured pale green when ParseNumber
    ''' gives the same value for the computed text and the entered text (both called with -1), and
    ''' white otherwise.
    ''' </summary>
    Private Sub ValidateInputs()
        If [Shared].SharedState.blnTextBoxChanged = True Then
            ' GrabCountTextBox is checked against the header text.
            If [Shared].DrillingHelpers.ParseNumber([Shared].DrillingHelpers.GetHeaderText(), -1) = [Shared].DrillingHelpers.ParseNumber(Me.GrabCountTextBox.Text, -1) Then
                Me.GrabCountTextBox.BackColor = Color.FromArgb(192, 255, 192)
            Else
                Me.GrabCountTextBox.BackColor = Color.FromArgb(255, 255, 255)
            End If

            ' DrillGrabDiameterTextBox is checked against ExpectedD95 converted through the plan's protocol.
            If [Shared].DrillingHelpers.ParseNumber([Shared].DrillingHelpers.ConvertValue(_batchPlan.Protocol, _batchPlan.ExpectedD95), -1) = [Shared].DrillingHelpers.ParseNumber(Me.DrillGrabDiameterTextBox.Text, -1) Then
                Me.DrillGrabDiameterTextBox.BackColor = Color.FromArgb(192, 255, 192)
            Else
                Me.DrillGrabDiameterTextBox.BackColor = Color.FromArgb(255, 255, 255)
            End If

            Dim strStor1 As String = Me.txtZeef1Diameter.Text
            Dim strStor1Boring As String
            Dim strStor1Expected As String
            Dim strStor1Partij As String
            Dim strStor1Ahn As String
            Dim strStor1Partijkeuring As String
            Dim strResult As String

            ' Each JoinParts call wraps a pair of text boxes between two fixed strings. The four
            ' results, the first sieve diameter and LargestParticleTextBox are then passed to
            ' SolveParameters.
            strStor1Boring = [Shared].DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), Me.MassFractionGt8mmTextBox.Text, Me.MassFractionGt8mmDecimalTextBox.Text, Resources.StringDecoder2.Decode(1261222983))
            strStor1Expected = [Shared].DrillingHelpers.JoinParts([Shared].StringDecryptor.DecodeString(1261222979), Me.MassFractionGt16mmTextBox.Text, Me.MassFractionGt16mmDecimalTextBox.Text, Resources.CharTable.Decrypt(1261222980))
            strStor1Partij = [Shared].DrillingHelpers.JoinParts([Shared].StringDecoder2.DecodeString(490695055), Me.MassFractionGt40mmTextBox.Text, Me.MassFractionGt40mmDecimalTextBox.Text, Resources.StringDecoder.GetString(1261222976))
            strStor1Ahn = [Shared].DrillingHelpers.JoinParts([Shared].StringDecoder.Decode(490695054), Me.SieveSampleMassTextBox.Text, Me.SieveSampleMassDecimalTextBox.Text, Resources.StringDecoder3.GetString(1261222982))
            strStor1Partijkeuring = Me.LargestParticleTextBox.Text

            strResult = [Shared].DrillingHelpers.SolveParameters(strStor1, strStor1Boring, strStor1Expected, strStor1Partij, strStor1Ahn, strStor1Partijkeuring)

            ' Either of two specific solver results is replaced by a third fixed string before the
            ' comparison.
            If (strResult = [Shared].StringDecoder2.DecodeString(490695567)) Or (strResult = [Shared].StringDecoder2.DecodeString(490695566)) Then
                strResult = [Shared].StringDecryptor.DecodeString(1261223488)
            End If

            ' When D95TextBox starts with the fixed marker character, a fixed replacement text is
            ' compared instead of the box contents; an empty box gives an empty Mid result and is
            ' compared as is.
            If [Shared].DrillingHelpers.ParseNumber(strResult, -1) = [Shared].DrillingHelpers.ParseNumber(If(Mid(Me.D95TextBox.Text, 1, 1) = Resources.StringDecoder.GetString(1261223141), [Shared].StringDecoder3.DecodeString(490694943), Me.D95TextBox.Text), -1) Then
                Me.D95TextBox.BackColor = Color.FromArgb(192, 255, 192)
            Else
                Me.D95TextBox.BackColor = Color.FromArgb(255, 255, 255)

                ' Only while the user is typing in D95TextBox does a mismatch reset both buttons
                ' to regular and change the cached value.
                If Me.D95TextBox.Focused Then
                    _d95Status = [Shared].StringDecoder.Decode(490695091)
                    Me.cmdD95UitPlan.Font = New Font([Shared].StringDecoder.Decode(490694962), 9, FontStyle.Regular)
                    Me.CalculateD95Button.Font = New Font(Resources.StringDecoder.GetString(1261223031), 9, FontStyle.Regular)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing DataSource first forces a rebind even when the same list object is assigned again.
    ''' </summary>
    Private Sub BindDrillingList(ByVal index As Integer)
        Me.cboBoringID.DataSource = Nothing
        Me.cboBoringID.DataSource = _batchForm.BatchDrillings
        Me.cboBoringID.DisplayMember = [Shared].StringDecoder2.DecodeString(490694672)

        ' SelectedIndex is set only when a list exists; the callers in this class always pass
        ' index 0.
        If _batchForm.BatchDrillings IsNot Nothing Then
            cboBoringID.SelectedIndex = index
        End If
    End Sub

    ''' <summary>
    ''' The combo text is converted with CInt to a batch-drilling ID, and that ID leads to the
    ''' project drilling whose name is shown. A data source with no items leaves the label
    ''' unchanged.
    ''' </summary>
    Private Sub UpdateDrillingDetails()
        Dim intIDBoringVerdicht As Integer

        If cboBoringID.DataSource Is Nothing Then
            Me.lblBoringNaam.Text = [Shared].StringDecoder.Decode(490695054)
        ElseIf cboBoringID.Items.Count > 0 Then
            intIDBoringVerdicht = CInt([Shared].DrillingHelpers.FindBatchDrillingById(CInt(cboBoringID.Text), _batchForm).SIKB2000DrillingID)
            Me.lblBoringNaam.Text = [Shared].DrillingHelpers.FindDrillingNameById(intIDBoringVerdicht, curProject)
        End If

        Call SetPanelVisibility()
    End Sub

    ''' <summary>
    ''' The five drilling controls are shown or hidden together, based only on whether
    ''' BatchDrillings is Nothing. A hidden combo also blocks DeleteDrilling.
    ''' </summary>
    Private Sub SetPanelVisibility()
        If _batchForm.BatchDrillings Is Nothing Then
            Me.cmdGaNaarProefboring.Visible = False
            Me.lblBoringText.Visible = False
            Me.cboBoringID.Visible = False
            Me.lblBoringNaamText.Visible = False
            Me.lblBoringNaam.Visible = False
        Else
            Me.cmdGaNaarProefboring.Visible = True
            Me.lblBoringText.Visible = True
            Me.cboBoringID.Visible = True
            Me.lblBoringNaamText.Visible = True
            Me.lblBoringNaam.Visible = True
        End If
    End Sub

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
''' <summary>
''' Every displayed value comes from curPartijkeuring and the objects derived from it in Load, plus
''' the three input boxes. Input boxes drive only the average grab size and the total sample size;
''' the required grab count and the minimum sizes are set once in Load.
''' </summary>
Public Class BatchInspectionForm

#Region "Class-level declarations"

    ''' <summary>
    ''' Public so it can be set before Load runs. Load reads it to get or create the plan, form,
    ''' sieve test and definition, and takes the ID, name and method from it.
    ''' </summary>
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    ''' <summary>
    ''' These New instances are only placeholders until Load replaces each one with the result of a
    ''' GetOrCreate helper.
    ''' </summary>
    Private curPlan As New B2B6DataProjectSIKB1000BatchPlan
    Private curForm As New B2B6DataProjectSIKB1000BatchForm
    Private curSieveTest As New B2B6DataProjectSIKB1000BatchFormSieveTest
    Private curDefinition As New B2B6DataProjectSIKB1000BatchFormDefinition
    ''' <summary>
    ''' Holds 19 boxes (indexes 0 to 18) filled by FillSubSectionTextBoxes in Load. Only element 0
    ''' is read here: it gives the required grab count and the multiplier for the total sample size.
    ''' </summary>
    Private txtSubSections(18) As TextBox
    ''' <summary>
    ''' Holds 28 labels (indexes 0 to 27), built in Load from the batch and the filled sub-section
    ''' boxes.
    ''' </summary>
    Private lblResults(27) As Label
    Private blnFirstTime As Boolean = True
    ''' <summary>
    ''' The batch method, read once in Load. Every unit label and the rating and limit calculations
    ''' are keyed on it.
    ''' </summary>
    Private strMethod As String
#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' ClearFields runs before SearchForChanges attaches the TextChanged handlers. That way
    ''' resetting the input boxes neither triggers Recalculate nor marks the data as changed.
    ''' </summary>
    Private Sub BatchInspectionForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Cursor shows that system is working
        Cursor.Current = Cursors.WaitCursor

        ' Trigger on all controls in the form and set event handler
        SearchForControls()

        ' Prevent to track text and combo box changes
        SharedState.blnTextBoxChanged = False
        ' These SharedState flags are shared beyond this form, so they are switched off only for
        ' setup and restored at the end of Load.
        SharedState.blnComboBoxChanged = False

        ' Clear the fields
        ClearFields()

        ' Search for changes on all fields on the form
        SearchForChanges()

        ' Order matters: the form must exist before the sieve test and definition are taken from
        ' it.
        curPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
        curForm = DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        curSieveTest = DrillingHelpers.GetOrCreateSieveTest(curForm)
        curDefinition = DrillingHelpers.GetOrCreateDefinition(curForm)
        strMethod = DrillingHelpers.GetSIKB1000BatchMethod(curPartijkeuring)

        ' The sub-section boxes must be filled before CreateResultLabels receives them and before
        ' DataInForm reads txtSubSections(0).
        txtSubSections = DrillingHelpers.FillSubSectionTextBoxes(curPartijkeuring, txtSubSections)
        lblResults = DrillingHelpers.CreateResultLabels(curPartijkeuring, txtSubSections, lblResults)
        DataInForm()

        ' Track text and combo box changes
        SharedState.blnTextBoxChanged = True
        ' Turned back on only after all fields hold their loaded values.
        SharedState.blnComboBoxChanged = True

        ' Change cursor back to default
        Cursor.Current = Cursors.Default

        'Set menu
        Menu = mainMenu1

    End Sub

    ''' <summary>
    ''' Closing only restores the menu; it neither cancels the close nor saves anything.
    ''' </summary>
    Private Sub BatchInspectionForm_Closing(ByVal sender As Object, _
                               ByVal e As System.ComponentModel.CancelEventArgs) _
                               Handles Me.Closing

        ' Set menu
        Menu = mainMenu1

    End Sub

    ''' <summary>
    ''' Each assignment that changes an input box's text fires that box's TextChanged handlers.
    ''' Clearing the boxes therefore runs Recalculate and the verification handler, which can mark
    ''' the data changed.
    ''' </summary>
    Private Sub NewSieveButton_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles NewSieveButton.Click

        ' Clear the sieve sample fields
        GrabCountInBucketBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        ' Overwritten by Recalculate through the InBucketBox and InBucketDecBox handlers whenever
        ' their text actually changes.
        InBucketBox.Text = StringDecoder3.DecodeString(490695052)
        InBucketDecBox.Text = StringDecoder.Decode(490695054)
        AvgGrabSizeLabel.Text = StringDecoder2.DecodeString(490694915)
        ' The unit labels are overwritten here, which is why SetUnits is called afterwards to
        ' restore the method's unit.
        AvgGrabUnitLabel.Text = StringDecryptor.DecodeString(1261222979)
        TotalSampleSizeLabel.Text = Global.Resources.StringDecoder3.GetString(1261223005)
        TotalSampleUnitLabel.Text = Global.Resources.StringDecoder.GetString(1261222976)

        'Set focus on first textbox
        GrabCountInBucketBox.Focus()

        ' Set units
        SetUnits()

        'Set menu
        Menu = mainMenu1

    End Sub

    ''' <summary>
    ''' This item's text is "Ok". A click is ignored while a message panel is still open; the form
    ''' closes only once SharedState.MessagePanel is disposed.
    ''' </summary>
    Private Sub CancelMenuItem_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles CancelMenuItem.Click

        ' Close form only when the message panel is closed
        If SharedState.MessagePanel.IsDisposed Then

            'Close form
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Resets both the computed labels and the input boxes. Load calls it before any change handler
    ''' is attached.
    ''' </summary>
    Private Sub ClearFields()

        RequiredGrabCountLabel.Text = StringDecoder.Decode(490695074)
        MinGrabSizeLabel.Text = StringDecoder2.DecodeString(490694915)
        MinGrabUnitLabel.Text = StringDecryptor.DecodeString(1261222979)
        MinSampleSizeLabel.Text = Global.Resources.StringDecoder3.GetString(1261223005)
        MinSampleUnitLabel.Text = Global.Resources.StringDecoder.GetString(1261223135)
        GrabCountInBucketBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
        InBucketBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
        InBucketDecBox.Text = StringDecoder3.DecodeString(490695052)
        TotalSampleSizeLabel.Text = StringDecoder.Decode(490695074)

    End Sub

    ''' <summary>
    ''' Each routine re-reads the input boxes itself, so the order of the two calls does not matter.
    ''' </summary>
    Private Sub Recalculate()

        ShowAverageGrabSize()
        ShowTotalSampleSize()

    End Sub

    ''' <summary>
    ''' Fills the header and the values that come from stored data, not from the input boxes; the
    ''' input-driven labels are left to Recalculate.
    ''' </summary>
    Private Sub DataInForm()

        ' ID: Set batch number to top of the form
        BatchIdLabel.Text = curPartijkeuring.ID.ToString

        ' Set batch name to top of the form
        NameLabel.Text = curPartijkeuring.BatchName

        ' Set units
        SetUnits()

        ShowRequiredGrabCount()
        ShowMinimumGrabSize()
        ShowMinimumSampleSize()

    End Sub

    ''' <summary>
    ''' All five unit labels get the same method label. ShowMinimumGrabSize and ShowAverageGrabSize
    ''' may later replace their own unit with a smaller one.
    ''' </summary>
    Private Sub SetUnits()

        Dim strUnit As String = DrillingHelpers.GetLabel(strMethod)
        MinGrabUnitLabel.Text = strUnit
        MinSampleUnitLabel.Text = strUnit
        InBucketUnitLabel.Text = strUnit
        AvgGrabUnitLabel.Text = strUnit
        TotalSampleUnitLabel.Text = strUnit

    End Sub

    ''' <summary>
    ''' Copies the first sub-section box's text. When that text equals one particular decoded value,
    ''' a decoded placeholder is shown instead.
    ''' </summary>
    Private Sub ShowRequiredGrabCount()

        RequiredGrabCountLabel.Text = txtSubSections(0).Text
        If RequiredGrabCountLabel.Text = StringDecryptor.DecodeString(1261222979) Then
            RequiredGrabCountLabel.Text = Global.Resources.StringDecoder2.Decode(1261223113)
        End If

    End Sub

    ''' <summary>
    ''' Density starts as MaxDensity parsed through ParseNumber with -1 as its second argument. When
    ''' MaxDensity equals one particular decoded value, and both the sieve mass and the fictitious
    ''' volume differ from their decoded values, density becomes their quotient via FormatQuotient.
    ''' </summary>
    Private Sub ShowMinimumGrabSize()

        Dim strDensity As String = CStr(DrillingHelpers.ParseNumber(curDefinition.MaxDensity, -1))
        If curDefinition.MaxDensity <> StringDecoder2.DecodeString(490695055) Then
            strDensity = CStr(DrillingHelpers.ParseNumber(curDefinition.MaxDensity, -1))
        End If

        If curDefinition.MaxDensity = StringDecryptor.DecodeString(1261222979) Then
            If curSieveTest.MassSieveSample <> Global.Resources.StringDecoder3.GetString(1261222982) _
                And curSieveTest.FictitiousVolumeSieveSample <> StringDecoder3.DecodeString(490695052) Then
                strDensity = DrillingHelpers.FormatQuotient(curSieveTest.MassSieveSample, curSieveTest.FictitiousVolumeSieveSample)
            End If
        End If

        ' The rating uses the sieve test's D95 as stored, with no fallback to the plan's expected
        ' D95, unlike ShowMinimumSampleSize.
        Dim strValue As String = DrillingHelpers.CalculateRatingText(strMethod, curSieveTest.D95, strDensity)
        Dim dblValue As Double = DrillingHelpers.ParseNumber(strValue, -1)
        Dim strUnit As String = DrillingHelpers.GetLabel(strMethod)
        MinGrabUnitLabel.Text = strUnit

        ' For a value strictly between 0 and 1, e.g. 0.25, the value becomes RoundHalfUp(250, 0) =
        ' 250 and only ExtractIdentifier of it is shown. Zero, negative values and values of 1 or
        ' more take the Else branch.
        If dblValue < 1 And dblValue > 0 Then

            ' Switch to the smaller unit
            dblValue = DrillingHelpers.RoundHalfUp(dblValue * 1000, 0)
            strValue = CStr(dblValue)
            MinGrabSizeLabel.Text = DrillingHelpers.ExtractIdentifier(strValue)

            ' The unit is swapped only for two specific method labels; any other label is kept
            ' even though the number was scaled by 1000.
            If strUnit = StringDecryptor.DecodeString(1261223098) Then
                MinGrabUnitLabel.Text = Global.Resources.StringDecoder2.Decode(1261223453)
            End If
            If strUnit = StringDecryptor.DecodeString(1261223531) Then
                MinGrabUnitLabel.Text = Global.Resources.StringDecoder2.Decode(1261223452)
            End If

        Else

            ' The displayed text is two pieces of strValue joined by the separator
            ' SharedState.Rds.
            MinGrabSizeLabel.Text = DrillingHelpers.ExtractIdentifier(strValue) & SharedState.Rds & DrillingHelpers.ExtractSegment(strValue, 2)

        End If

        ' A zero result always shows the placeholder rather than a number.
        If MinGrabSizeLabel.Text = Global.Resources.StringDecoder3.GetString(1261222982) Or dblValue = 0 Then
            MinGrabSizeLabel.Text = Global.Resources.StringDecoder2.Decode(1261223113)
        End If

        ' The unit label is hidden only when its text equals one particular decoded value.
        If MinGrabUnitLabel.Text <> Global.Resources.StringDecoder.GetString(1261222976) Then
            MinGrabUnitLabel.Visible = True
        Else
            MinGrabUnitLabel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' D95 falls back to curPlan.ExpectedD95 when the sieve test's D95 equals one particular
    ''' decoded value. The rating then feeds CalculateLimitText. There is no smaller-unit switch
    ''' here, unlike the grab sizes.
    ''' </summary>
    Private Sub ShowMinimumSampleSize()

        Dim strDescription As String = DrillingHelpers.GetDescription(strMethod)
        Dim strD95 As String = If(curSieveTest.D95 = StringDecoder.Decode(490695054), curPlan.ExpectedD95, curSieveTest.D95)
        ' Density here is only MaxDensity; the mass/volume quotient used in ShowMinimumGrabSize is
        ' not applied.
        Dim strDensity As String = CStr(DrillingHelpers.ParseNumber(curDefinition.MaxDensity, -1))
        Dim strRating As String = DrillingHelpers.CalculateRatingText(strMethod, strD95, strDensity)
        Dim strLimit As String = DrillingHelpers.CalculateLimitText(strMethod, strDescription, strRating, strD95)
        Dim dblLimit As Double = DrillingHelpers.ParseNumber(strLimit, -1)
        Dim strUnit As String = DrillingHelpers.GetLabel(strMethod)
        MinSampleUnitLabel.Text = strUnit
        MinSampleSizeLabel.Text = DrillingHelpers.ExtractIdentifier(strLimit) & SharedState.Rds & DrillingHelpers.ExtractSegment(strLimit, 2)

        ' A zero limit always shows the placeholder.
        If MinSampleSizeLabel.Text = StringDecoder2.DecodeString(490695055) Or dblLimit = 0 Then
            MinSampleSizeLabel.Text = Global.Resources.StringDecoder.GetString(1261223135)
        End If

        If MinSampleUnitLabel.Text = StringDecryptor.DecodeString(1261222979) Then
            MinSampleUnitLabel.Visible = False
        Else
            MinSampleUnitLabel.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' CDbl raises InvalidCastException on text it cannot convert. The grab count box must
    ''' therefore hold a number or the one decoded value that maps to 0.
    ''' </summary>
    Private Sub ShowAverageGrabSize()

        Dim dblGrabCount As Double = If(GrabCountInBucketBox.Text = Global.Resources.StringDecoder.GetString(1261222976), 0, CDbl(GrabCountInBucketBox.Text))
        ' The whole and decimal boxes are joined with two decoded pieces by JoinParts, then parsed
        ' into a single amount.
        Dim dblInBucket As Double = DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(Global.Resources.StringDecoder2.Decode(1261222983), InBucketBox.Text, InBucketDecBox.Text, StringDecoder2.DecodeString(490695055)), -1)
        ' A grab count of 0 gives an average of 0 instead of a division by zero. Example: 12.5 in
        ' the bucket over 25 grabs is 0.5, which the branch below shows as 500 in the smaller
        ' unit.
        Dim dblAverage As Double = If(dblGrabCount > 0, dblInBucket / dblGrabCount, 0)
        Dim strAverage As String = CStr(dblAverage)
        Dim strUnit As String = DrillingHelpers.GetLabel(strMethod)
        AvgGrabUnitLabel.Text = strUnit

        If dblAverage < 1 And dblAverage > 0 Then

            ' Switch to the smaller unit
            dblAverage = DrillingHelpers.RoundHalfUp(dblAverage * 1000, 0)
            strAverage = CStr(dblAverage)
            AvgGrabSizeLabel.Text = DrillingHelpers.ExtractIdentifier(strAverage)

            If strUnit = StringDecoder.Decode(490695595) Then
                AvgGrabUnitLabel.Text = Global.Resources.StringDecoder.GetString(1261223545)
            End If
            If strUnit = StringDecoder.Decode(490695632) Then
                AvgGrabUnitLabel.Text = Global.Resources.StringDecoder.GetString(1261223544)
            End If

        Else

            AvgGrabSizeLabel.Text = DrillingHelpers.ExtractIdentifier(strAverage) & SharedState.Rds & DrillingHelpers.ExtractSegment(strAverage, 2)

        End If

        If AvgGrabSizeLabel.Text = Global.Resources.StringDecoder3.GetString(1261222982) Or dblAverage = 0 Then
            AvgGrabSizeLabel.Text = Global.Resources.StringDecoder2.Decode(1261223113)
        End If

        ' The label is hidden only when its text equals one particular decoded value.
        If AvgGrabSizeLabel.Text <> Global.Resources.StringDecoder.GetString(1261222976) Then
            AvgGrabSizeLabel.Visible = True
        Else
            AvgGrabSizeLabel.Visible = False
        End If

    End Sub

    Private Sub ShowTotalSampleSize()

        ' Total = average grab × txtSubSections(0). Example: 12.5 over 25 grabs is 0.5, times 40
        ' gives 20. The average is recomputed here rather than read from AvgGrabSizeLabel, which
        ' may hold a value scaled by 1000.
        Dim dblSubSection As Double = If(txtSubSections(0).Text = StringDecoder3.DecodeString(490695052), 0, CDbl(txtSubSections(0).Text))
        Dim dblGrabCount As Double = If(GrabCountInBucketBox.Text = StringDecoder3.DecodeString(490695052), 0, CDbl(GrabCountInBucketBox.Text))
        Dim dblInBucket As Double = DrillingHelpers.ParseNumber(DrillingHelpers.JoinParts(StringDecoder2.DecodeString(490695055), InBucketBox.Text, InBucketDecBox.Text, Global.Resources.StringDecoder.GetString(1261222976)), -1)
        Dim dblAverage As Double = If(dblGrabCount > 0, dblInBucket / dblGrabCount, 0)
        Dim dblTotal As Double = dblAverage * dblSubSection
        Dim strTotal As String = CStr(dblTotal)
        Dim strUnit As String = DrillingHelpers.GetLabel(strMethod)
        TotalSampleUnitLabel.Text = strUnit
        TotalSampleSizeLabel.Text = DrillingHelpers.ExtractIdentifier(strTotal) & SharedState.Rds & DrillingHelpers.ExtractSegment(strTotal, 2)

        If TotalSampleSizeLabel.Text = StringDecoder.Decode(490695054) Or dblTotal = 0 Then
            TotalSampleSizeLabel.Text = Global.Resources.StringDecoder3.GetString(1261223005)
        End If

        ' The unit label is hidden only when the total text equals one particular decoded value.
        If TotalSampleSizeLabel.Text = StringDecoder2.DecodeString(490695055) Then
            TotalSampleUnitLabel.Visible = False
        Else
            TotalSampleUnitLabel.Visible = True
        End If

    End Sub

#End Region

#Region "Control event handlers"

    ''' <summary>
    ''' Only direct children of BackgroundPanel are visited; controls nested deeper get no GotFocus
    ''' handler.
    ''' </summary>
    Private Sub SearchForControls()

        ' Browse through controls
        Dim ctlChild As Control
        For Each ctlChild In Me.BackgroundPanel.Controls

            ' Any control which can get the focus: textbox, combobox, checkbox, listbox and button
            If TypeOf ctlChild Is TextBox _
                Or TypeOf ctlChild Is ComboBox _
                Or TypeOf ctlChild Is CheckBox _
                Or TypeOf ctlChild Is ListBox _
                Or TypeOf ctlChild Is Button _
                Then

                ' Add eventhandler
                AddHandler ctlChild.GotFocus, AddressOf Me.OnChildGotFocus

            End If

        Next ctlChild

        ' Click on menu
        AddHandler Me.MenuItem.Popup, AddressOf Me.OnChildGotFocus

    End Sub

    ''' <summary>
    ''' The message panel counts as belonging to this form only if its Name is this form's Name
    ''' followed by "MessagePanel". While it is visible, focus is pushed back to its OK button and
    ''' the menu is disabled. Any other open panel leaves the menu untouched.
    ''' </summary>
    Private Sub OnChildGotFocus(ByVal sender As Object, _
                                ByVal e As System.EventArgs)

        If SharedState.MessagePanel.IsDisposed Then

            ' No message panel open, so menu can be used
            DrillingHelpers.EnableMenuItems(CancelMenuItem, MenuItem)

        ElseIf SharedState.MessagePanel.Name = Me.Name & "MessagePanel" _
            And SharedState.MessagePanel.Visible = True Then

            ' Keep focus on the message panel
            DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
            DrillingHelpers.DisableMenuItems(CancelMenuItem, MenuItem)

        End If

    End Sub

    ''' <summary>
    ''' Handlers run in the order they were added. Each box therefore normalizes its text before the
    ''' verification handler recalculates from it.
    ''' </summary>
    Private Sub SearchForChanges()

        ' Keyboard change handlers
        AddHandler GrabCountInBucketBox.TextChanged, AddressOf OnInputKeyboardChange
        AddHandler InBucketBox.TextChanged, AddressOf OnInputKeyboardChange
        AddHandler InBucketDecBox.TextChanged, AddressOf OnInputKeyboardChange

        ' Keyboard change verification handlers
        AddHandler GrabCountInBucketBox.TextChanged, AddressOf OnInputKeyboardChangeVerification
        AddHandler InBucketBox.TextChanged, AddressOf OnInputKeyboardChangeVerification
        AddHandler InBucketDecBox.TextChanged, AddressOf OnInputKeyboardChangeVerification

    End Sub

    Private Sub OnInputKeyboardChange(ByVal sender As Object, _
                                      ByVal e As System.EventArgs)

        ' Handles any keyboard input change
        DrillingHelpers.NormalizeTextInput(CType(sender, TextBox))

    End Sub

    ''' <summary>
    ''' This runs on every text change of the three boxes, recalculating each time.
    ''' </summary>
    Private Sub OnInputKeyboardChangeVerification(ByVal sender As Object, _
                                                  ByVal e As System.EventArgs)

        ' Recalculate the grab values
        Recalculate()

        ' The flag is set to "prgnscSaved" only while it differs from one particular decoded
        ' value, and MarkDataChanged is called in that case alone.
        If curForm.GrabbingVerificationPerformed <> StringDecoder2.DecodeString(490695054) Then

            curForm.GrabbingVerificationPerformed = "prgnscSaved"

            ' Mark the data as changed
            DrillingHelpers.MarkDataChanged()

        End If

    End Sub

#End Region

#Region "GlobalLocalSIP.vb"

    ''' <summary>
    ''' Tapping an empty part of the panel collapses the input panel layout.
    ''' </summary>
    Private Sub BackgroundPanel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BackgroundPanel.Click

        ' Set input panel
        DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)

    End Sub

    ''' <summary>
    ''' blnLocalSIPChanged is cleared before Enabled is set to False because that assignment can
    ''' raise EnabledChanged again. The nested call then takes the Else branch and only adjusts the
    ''' layout.
    ''' </summary>
    Private Sub LocalSIP_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LocalSIP.EnabledChanged

        ' Track changes of keyboard
        If SharedState.blnLocalSIPChanged = True Then

            If LocalSIP.Enabled = True Then

                ' Set property to disabled
                SharedState.blnLocalSIPChanged = False
                LocalSIP.Enabled = False

                ' Set input panel
                DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)

                SharedState.blnLocalSIPChanged = True

            ElseIf LocalSIP.Enabled = False Then

                ' Set property to disabled
                SharedState.blnLocalSIPChanged = False
                LocalSIP.Enabled = False

                ' Set input panel
                DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)

                SharedState.blnLocalSIPChanged = True

            End If

        Else

            ' Set input panel
            If LocalSIP.Enabled = True Then
                DrillingHelpers.EnableSipLayout(Me, BackgroundPanel)
            Else
                DrillingHelpers.CollapseSipPanel(Me, BackgroundPanel)
            End If

        End If

    End Sub

#End Region

#Region "Global.vb"

    ''' <summary>
    ''' Because KeyPreview is True, the form sees these keys before the focused control does.
    ''' Navigate moves focus among the BackgroundPanel controls.
    ''' </summary>
    Private Sub cmdNavigeren_KeyDown(ByVal sender As Object, _
                                     ByVal e As System.Windows.Forms.KeyEventArgs) _
                                     Handles Me.KeyDown

        ' Only arrow keys and Enter are handled
        If Not (e.KeyCode = Keys.Enter _
           Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down _
           Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right) Then Exit Sub

        ' Declare class
        Dim clsPositie As New Navigate

        ' Select direction for clsPositie
        Select Case e.KeyCode

            Case Keys.Up : e.Handled = clsPositie.Up(BackgroundPanel)

            Case Keys.Down : e.Handled = clsPositie.Down(BackgroundPanel)

            Case Keys.Right : e.Handled = clsPositie.Right(BackgroundPanel)

            Case Keys.Left : e.Handled = clsPositie.Left(BackgroundPanel)

            Case Keys.Enter

                ' Enter is left alone while a ComboBox has focus. Otherwise a focused CheckBox is
                ' toggled first, and Enter then moves focus like the Right arrow.
                If Not (TypeOf DrillingHelpers.FindFocusedChild(BackgroundPanel) Is ComboBox) Then

                    Dim ctlActive As Control = DrillingHelpers.FindFocusedChild(BackgroundPanel)

                    If TypeOf ctlActive Is CheckBox Then

                        ' Toggle checkbox
                        DirectCast(ctlActive, CheckBox).Checked = If(DirectCast(ctlActive, CheckBox).Checked, False, True)

                    End If

                    ' Show next line
                    e.Handled = clsPositie.Right(BackgroundPanel)

                End If

        End Select

    End Sub

#End Region

End Class
End Namespace

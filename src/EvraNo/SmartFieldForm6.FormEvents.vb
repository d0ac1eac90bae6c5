Namespace EvraNo
Partial Public Class SmartFieldForm6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on the batch's own form data, so the edits land in curPartijkeuring.Form. The change
    ''' flags stay off while the lists and rows are filled, and the change handlers are attached
    ''' only after the load.
    ''' </summary>
    Private Sub SmartFieldForm6_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        AttachFocusHandlers()
        [Shared].SharedState.blnTextBoxChanged = False : [Shared].SharedState.blnComboBoxChanged = False
        _batchForm = [Shared].DrillingHelpers.GetOrCreateForm(curPartijkeuring)
        _asbestosInfo = [Shared].DrillingHelpers.GetOrCreateAsbestosInformation(_batchForm)
        FillFieldLists()
        ' The drilling list is bound before RefreshAll shows the selected drilling's name.
        SelectDrillingIndex(0)
        RefreshAll()
        AttachTextChangedHandlers()
        [Shared].SharedState.blnTextBoxChanged = True : [Shared].SharedState.blnComboBoxChanged = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' The close is cancelled while ValidateInputs finds a fault. Otherwise the seven rows and the
    ''' asbestos information are written into the batch's form data, and sections left empty are
    ''' dropped.
    ''' </summary>
    Private Sub SmartFieldForm6_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Moving focus off a free-text box commits its text to the combo box before validation.
        ManageFocusRedirect()
        If ValidateInputs() Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            RefreshView()
            ClearMixedInAdditions()
            ClearEmptyAsbestosInformation()
        Else
            e.Cancel = True
        End If
        GetInputPanel().Enabled = False
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Gives all five admixture combo boxes the same 34 shared options. Each box then gets the
    ''' stored name for its own criterion (ids 3, 4, 5, 6, 7), one trailing extra item and a
    ''' starting text. Run before RefreshFieldStatuses, this means the name that method later puts
    ''' in each box's Text is already one of that box's items.
    ''' </summary>
    Private Sub FillFieldLists()
        ' The array has 35 slots, but slot 0 is never assigned. Every loop below runs from 1 to
        ' UBound (34), so exactly 34 options are added to each box and slot 0 is never read.
        Dim OptionsList(0 To 34) As String
        OptionsList(1) = [Shared].StringDecoder2.DecodeString(490695055)
        OptionsList(2) = [Shared].StringDecryptor.DecodeString(1261223524)
        OptionsList(3) = Resources.StringDecoder3.GetString(1261223550)
        OptionsList(4) = Resources.StringDecoder.GetString(1261223529)
        OptionsList(5) = Resources.CharTable.Decrypt(1261223431)
        OptionsList(6) = Resources.StringDecoder2.Decode(1261223437)
        OptionsList(7) = [Shared].StringDecoder3.DecodeString(490695621)
        OptionsList(8) = [Shared].StringDecoder.Decode(490695616)
        OptionsList(9) = [Shared].StringDecryptor.DecodeString(1261223527)
        OptionsList(10) = Resources.StringDecoder.GetString(1261223528)
        OptionsList(11) = Resources.StringDecoder2.Decode(1261223436)
        OptionsList(12) = [Shared].StringDecoder.Decode(490695619)
        OptionsList(13) = [Shared].StringDecryptor.DecodeString(1261223526)
        OptionsList(14) = Resources.StringDecoder.GetString(1261223531)
        OptionsList(15) = Resources.StringDecoder2.Decode(1261223439)
        OptionsList(16) = [Shared].StringDecoder.Decode(490695618)
        OptionsList(17) = [Shared].StringDecryptor.DecodeString(1261223521)
        OptionsList(18) = Resources.StringDecoder.GetString(1261223530)
        OptionsList(19) = Resources.StringDecoder2.Decode(1261223438)
        OptionsList(20) = [Shared].StringDecoder.Decode(490695645)
        OptionsList(21) = [Shared].StringDecryptor.DecodeString(1261223520)
        OptionsList(22) = Resources.StringDecoder.GetString(1261223541)
        OptionsList(23) = Resources.StringDecoder2.Decode(1261223433)
        OptionsList(24) = [Shared].StringDecoder.Decode(490695644)
        OptionsList(25) = [Shared].StringDecryptor.DecodeString(1261223523)
        OptionsList(26) = Resources.StringDecoder.GetString(1261223540)
        OptionsList(27) = Resources.StringDecoder2.Decode(1261223432)
        OptionsList(28) = [Shared].StringDecoder.Decode(490695647)
        OptionsList(29) = [Shared].StringDecryptor.DecodeString(1261223522)
        OptionsList(30) = Resources.StringDecoder.GetString(1261223543)
        OptionsList(31) = Resources.StringDecoder2.Decode(1261223435)
        OptionsList(32) = [Shared].StringDecoder.Decode(490695646)
        OptionsList(33) = [Shared].StringDecryptor.DecodeString(1261223533)
        OptionsList(34) = Resources.StringDecoder.GetString(1261223542)

        ' Adds the options in array order, 1 through 34, so every box lists them in the same
        ' sequence.
        For i = 1 To UBound(OptionsList)
            GetFirstComboBox().Items.Add(OptionsList(i))
        Next

        ' The stored name is added only when ComboContainsItem reports it absent. A name that
        ' matches one of the 34 options is therefore not listed twice. Any other name is inserted
        ' after the shared options and before the trailing item. The check runs after the loop, so
        ' it sees the full option list.
        If Not [Shared].DrillingHelpers.ComboContainsItem(GetFirstComboBox(), [Shared].DrillingHelpers.FindMixedInAdditionById(3, _batchForm).MixedInAdditionName, False) Then
            GetFirstComboBox().Items.Add([Shared].DrillingHelpers.FindMixedInAdditionById(3, _batchForm).MixedInAdditionName)
        End If
        ' The extra item is added after the stored name, so it always ends up last in the list.
        GetFirstComboBox().Items.Add([Shared].StringDecryptor.DecodeString(1261223109))
        ' Sets an initial text for the box. RefreshFieldStatuses later replaces it with the stored
        ' name for id 3.
        GetFirstComboBox().Text = Resources.StringDecoder3.GetString(1261222982)

        ' Same sequence as the first box, applied to GetSecondComboBox for admixture id 4.
        For i = 1 To UBound(OptionsList)
            GetSecondComboBox().Items.Add(OptionsList(i))
        Next

        If Not [Shared].DrillingHelpers.ComboContainsItem(GetSecondComboBox(), [Shared].DrillingHelpers.FindMixedInAdditionById(4, _batchForm).MixedInAdditionName, False) Then
            GetSecondComboBox().Items.Add([Shared].DrillingHelpers.FindMixedInAdditionById(4, _batchForm).MixedInAdditionName)
        End If
        GetSecondComboBox().Items.Add(Resources.CharTable.Decrypt(1261223109))
        GetSecondComboBox().Text = Resources.StringDecoder2.Decode(1261222983)

        ' The remaining three boxes, FirstComboBox, SecondComboBox and ThirdComboBox, are filled
        ' the same way for ids 5, 6 and 7. Each of them gets the same trailing item and the same
        ' starting text.
        For i = 1 To UBound(OptionsList)
            FirstComboBox().Items.Add(OptionsList(i))
        Next

        If Not [Shared].DrillingHelpers.ComboContainsItem(FirstComboBox(), [Shared].DrillingHelpers.FindMixedInAdditionById(5, _batchForm).MixedInAdditionName, False) Then
            FirstComboBox().Items.Add([Shared].DrillingHelpers.FindMixedInAdditionById(5, _batchForm).MixedInAdditionName)
        End If
        FirstComboBox().Items.Add([Shared].StringDecoder.Decode(490695074))
        FirstComboBox().Text = [Shared].StringDecoder2.DecodeString(490695055)

        For i = 1 To UBound(OptionsList)
            SecondComboBox().Items.Add(OptionsList(i))
        Next

        If Not [Shared].DrillingHelpers.ComboContainsItem(SecondComboBox(), [Shared].DrillingHelpers.FindMixedInAdditionById(6, _batchForm).MixedInAdditionName, False) Then
            SecondComboBox().Items.Add([Shared].DrillingHelpers.FindMixedInAdditionById(6, _batchForm).MixedInAdditionName)
        End If
        SecondComboBox().Items.Add([Shared].StringDecoder.Decode(490695074))
        SecondComboBox().Text = [Shared].StringDecoder2.DecodeString(490695055)

        For i = 1 To UBound(OptionsList)
            ThirdComboBox().Items.Add(OptionsList(i))
        Next

        If Not [Shared].DrillingHelpers.ComboContainsItem(ThirdComboBox(), [Shared].DrillingHelpers.FindMixedInAdditionById(7, _batchForm).MixedInAdditionName, False) Then
            ThirdComboBox().Items.Add([Shared].DrillingHelpers.FindMixedInAdditionById(7, _batchForm).MixedInAdditionName)
        End If
        ThirdComboBox().Items.Add([Shared].StringDecoder.Decode(490695074))
        ThirdComboBox().Text = [Shared].StringDecoder2.DecodeString(490695055)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole screen from the batch data. Button and label visibility comes first, then
    ''' the batch ID and name, then the seven criteria rows, then the asbestos and
    ''' drilling-description sections.
    ''' </summary>
    Private Sub RefreshAll()
        UpdateVisibility()
        ShowBatchInfo()
        RefreshFieldStatuses()
        ShowAsbestosInformation()
        UpdateDrillingDescription()
    End Sub

    ''' <summary>
    ''' Shows the batch's numeric ID as text in one label and its BatchName in another.
    ''' </summary>
    Private Sub ShowBatchInfo()
        GetThirteenthLabel().Text = curPartijkeuring.ID.ToString
        GetEleventhLabel().Text = curPartijkeuring.BatchName
    End Sub

    ''' <summary>
    ''' Calls ApplyMixedInAdditions and then SaveAsbestosInformation, always in that order.
    ''' </summary>
    Private Sub RefreshView()
        ApplyMixedInAdditions()
        SaveAsbestosInformation()
    End Sub

    ''' <summary>
    ''' Exactly one of GetThirdButton and ThirdLabel is visible after this runs. The button is shown
    ''' only when _batchNumber equals one of the two fixed strings. Otherwise the label is shown
    ''' with a composed message.
    ''' </summary>
    Private Sub UpdateVisibility()
        If _batchNumber = [Shared].StringDecoder2.DecodeString(490695595) Or _batchNumber = Resources.CharTable.Decrypt(1261223430) Then
            GetThirdButton().Visible = True
            ThirdLabel().Visible = False
        Else
            GetThirdButton().Visible = False
            ' The label text is a fixed prefix followed by one of two endings. When _batchNumber
            ' differs from the compared string, a separator plus the number is appended. When it
            ' equals that string, a fixed alternative is appended instead.
            ThirdLabel().Text = Resources.StringDecoder2.Decode(1261223434) & If(_batchNumber <> [Shared].StringDecoder2.DecodeString(490695055), Resources.StringDecoder2.Decode(1261223445) & _batchNumber, [Shared].StringDecoder3.DecodeString(490695052))
            ThirdLabel().Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the grab verification (intermediate weighing) of the batch, the way the batch screen
    ''' opens its child screens.
    ''' </summary>
    Private Sub OpenGrabVerification(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetThirdButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Using objGrabVerification As New BatchInspectionForm
            objGrabVerification.curPartijkeuring = curPartijkeuring
            objGrabVerification.ShowDialog()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Using
        Menu = _mainMenu
    End Sub

    ''' <summary>
    ''' Flips the status button of row 1 between two texts. If the current text equals the first
    ''' text, the button switches to the second. Any other text, including one set by
    ''' RefreshFieldStatuses, switches it to the first. Only the button text changes here;
    ''' _batchForm is not touched.
    ''' </summary>
    Private Sub ToggleField1Status(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KdPercBijmenging1Button.Click
        If KdPercBijmenging1Button().Text = [Shared].StringDecoder3.DecodeString(490695052) Then
            KdPercBijmenging1Button().Text = Resources.StringDecoder3.GetString(1261223537)
            Exit Sub
        End If
        KdPercBijmenging1Button().Text = [Shared].StringDecoder3.DecodeString(490695052)
    End Sub

    ''' <summary>
    ''' Same two-way flip for row 2. The other five handlers follow this pattern, each with its own
    ''' pair of texts.
    ''' </summary>
    Private Sub ToggleField2Status(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KdPercBijmenging2Button.Click
        If KdPercBijmenging2Button().Text = [Shared].StringDecoder.Decode(490695054) Then
            KdPercBijmenging2Button().Text = Resources.StringDecoder.GetString(1261223141)
            Exit Sub
        End If
        KdPercBijmenging2Button().Text = [Shared].StringDecoder.Decode(490695054)
    End Sub

    Private Sub ToggleField3Status(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KdPercBijmenging3Button.Click
        If KdPercBijmenging3Button().Text = [Shared].StringDecoder2.DecodeString(490695055) Then
            KdPercBijmenging3Button().Text = Resources.CharTable.Decrypt(1261223425)
            Exit Sub
        End If
        KdPercBijmenging3Button().Text = [Shared].StringDecoder2.DecodeString(490695055)
    End Sub

    Private Sub ToggleField4Status(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KdPercBijmenging4Button.Click
        If KdPercBijmenging4Button().Text = [Shared].StringDecryptor.DecodeString(1261222979) Then
            KdPercBijmenging4Button().Text = Resources.StringDecoder2.Decode(1261223430)
            Exit Sub
        End If
        KdPercBijmenging4Button().Text = [Shared].StringDecryptor.DecodeString(1261222979)
    End Sub

    Private Sub ToggleField5Status(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KdPercBijmenging5Button.Click
        If KdPercBijmenging5Button().Text = Resources.StringDecoder3.GetString(1261222982) Then
            KdPercBijmenging5Button().Text = [Shared].StringDecoder3.DecodeString(490695620)
            Exit Sub
        End If
        KdPercBijmenging5Button().Text = Resources.StringDecoder3.GetString(1261222982)
    End Sub

    Private Sub ToggleField6Status(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KdPercBijmenging6Button.Click
        If KdPercBijmenging6Button().Text = Resources.StringDecoder.GetString(1261222976) Then
            KdPercBijmenging6Button().Text = [Shared].StringDecoder.Decode(490695641)
            Exit Sub
        End If
        KdPercBijmenging6Button().Text = Resources.StringDecoder.GetString(1261222976)
    End Sub

    ''' <summary>
    ''' Row 7 flips the same way, between its own two texts.
    ''' </summary>
    Private Sub ToggleField7Status(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KdPercBijmenging7Button.Click
        If KdPercBijmenging7Button().Text = Resources.CharTable.Decrypt(1261222980) Then
            KdPercBijmenging7Button().Text = [Shared].StringDecoder2.DecodeString(490695594)
            Exit Sub
        End If
        KdPercBijmenging7Button().Text = Resources.CharTable.Decrypt(1261222980)
    End Sub

    ''' <summary>
    ''' Fills all seven criteria rows from _batchForm. For each id, the LowerLimit value picks one
    ''' of two status texts for the row's button. The Percentage string is split into two text
    ''' boxes: ExtractIdentifier fills the first and ExtractSegment with index 1 fills the second.
    ''' </summary>
    Private Sub RefreshFieldStatuses()
        ' Row 1 has no combo box, so only its status button and percentage boxes are set. The
        ' button gets the first text when LowerLimit equals the compared string and the second
        ' text otherwise.
        KdPercBijmenging1Button().Text = If([Shared].DrillingHelpers.FindMixedInAdditionById(1, _batchForm).LowerLimit = [Shared].StringDecryptor.DecodeString(1261222982), [Shared].StringDecoder3.DecodeString(490695620), [Shared].StringDecoder.Decode(490695054))
        ' A single percentage variable is reused for every row and reassigned from the next id
        ' before it is split.
        Dim percentage As String = [Shared].DrillingHelpers.FindMixedInAdditionById(1, _batchForm).Percentage
        GetFirstTextBox().Text = [Shared].DrillingHelpers.ExtractIdentifier(percentage)
        TenthTextBox().Text = [Shared].DrillingHelpers.ExtractSegment(percentage, 1)

        KdPercBijmenging2Button().Text = If([Shared].DrillingHelpers.FindMixedInAdditionById(2, _batchForm).LowerLimit = [Shared].StringDecoder.Decode(490695049), Resources.CharTable.Decrypt(1261223425), Resources.StringDecoder2.Decode(1261222983))
        percentage = [Shared].DrillingHelpers.FindMixedInAdditionById(2, _batchForm).Percentage
        GetSecondTextBox().Text = [Shared].DrillingHelpers.ExtractIdentifier(percentage)
        Perc2TextBox.Text = [Shared].DrillingHelpers.ExtractSegment(percentage, 1)

        ' From row 3 on, each row's combo box Text is set to the stored MixedInAdditionName.
        ' FindMixedInAdditionById is called again for each property read rather than being held in
        ' a variable.
        GetFirstComboBox().Text = [Shared].DrillingHelpers.FindMixedInAdditionById(3, _batchForm).MixedInAdditionName
        KdPercBijmenging3Button().Text = If([Shared].DrillingHelpers.FindMixedInAdditionById(3, _batchForm).LowerLimit = Resources.StringDecoder3.GetString(1261223134), [Shared].StringDecoder.Decode(490695641), [Shared].StringDecoder2.DecodeString(490695055))
        percentage = [Shared].DrillingHelpers.FindMixedInAdditionById(3, _batchForm).Percentage
        GetThirdTextBox().Text = [Shared].DrillingHelpers.ExtractIdentifier(percentage)
        Perc3TextBox.Text = [Shared].DrillingHelpers.ExtractSegment(percentage, 1)

        GetSecondComboBox().Text = [Shared].DrillingHelpers.FindMixedInAdditionById(4, _batchForm).MixedInAdditionName
        KdPercBijmenging4Button().Text = If([Shared].DrillingHelpers.FindMixedInAdditionById(4, _batchForm).LowerLimit = Resources.StringDecoder2.Decode(1261222982), Resources.StringDecoder3.GetString(1261223537), Resources.StringDecoder.GetString(1261222976))
        percentage = [Shared].DrillingHelpers.FindMixedInAdditionById(4, _batchForm).Percentage
        GetFourthTextBox().Text = [Shared].DrillingHelpers.ExtractIdentifier(percentage)
        Perc4TextBox.Text = [Shared].DrillingHelpers.ExtractSegment(percentage, 1)

        FirstComboBox().Text = [Shared].DrillingHelpers.FindMixedInAdditionById(5, _batchForm).MixedInAdditionName
        KdPercBijmenging5Button().Text = If([Shared].DrillingHelpers.FindMixedInAdditionById(5, _batchForm).LowerLimit = [Shared].StringDecoder2.DecodeString(490695054), Resources.StringDecoder2.Decode(1261223430), [Shared].StringDecoder3.DecodeString(490695052))
        percentage = [Shared].DrillingHelpers.FindMixedInAdditionById(5, _batchForm).Percentage
        FourthTextBox().Text = [Shared].DrillingHelpers.ExtractIdentifier(percentage)
        Perc5TextBox.Text = [Shared].DrillingHelpers.ExtractSegment(percentage, 1)

        SecondComboBox().Text = [Shared].DrillingHelpers.FindMixedInAdditionById(6, _batchForm).MixedInAdditionName
        KdPercBijmenging6Button().Text = If([Shared].DrillingHelpers.FindMixedInAdditionById(6, _batchForm).LowerLimit = Resources.StringDecoder.GetString(1261222979), [Shared].StringDecoder2.DecodeString(490695594), [Shared].StringDecryptor.DecodeString(1261222979))
        percentage = [Shared].DrillingHelpers.FindMixedInAdditionById(6, _batchForm).Percentage
        SixthTextBox().Text = [Shared].DrillingHelpers.ExtractIdentifier(percentage)
        Perc6TextBox.Text = [Shared].DrillingHelpers.ExtractSegment(percentage, 1)

        ThirdComboBox().Text = [Shared].DrillingHelpers.FindMixedInAdditionById(7, _batchForm).MixedInAdditionName
        ' The last row, id 7, writes its combo text to ThirdComboBox and its percentage parts to
        ' NinthTextBox and EleventhTextBox.
        KdPercBijmenging7Button().Text = If([Shared].DrillingHelpers.FindMixedInAdditionById(7, _batchForm).LowerLimit = [Shared].StringDecoder3.DecodeString(490695055), Resources.StringDecoder.GetString(1261223141), Resources.CharTable.Decrypt(1261222980))
        percentage = [Shared].DrillingHelpers.FindMixedInAdditionById(7, _batchForm).Percentage
        NinthTextBox().Text = [Shared].DrillingHelpers.ExtractIdentifier(percentage)
        EleventhTextBox().Text = [Shared].DrillingHelpers.ExtractSegment(percentage, 1)
    End Sub

End Class
End Namespace

Imports [Shared]

Namespace EvraNo
Partial Public Class frm3fast
    Inherits Form

    ''' <summary>
    ''' Branches on the caption of the clicked button. Two captions copy CategoryBox into the level,
    ''' but only when the box text differs both from a fixed text and from the stored value.
    ''' MarkDataChanged runs only on a real change, so repeated clicks do not flag the data again.
    ''' </summary>
    Private Sub SetDrillingSystem(ByVal sender As Object)
        If CType(sender, Button).Text = StringDecoder.Decode(490694889) Or CType(sender, Button).Text = StringDecoder2.DecodeString(490694882) Then
            If CategoryBox.Text <> Global.Resources.CharTable.Decrypt(1261223109) And _drillingLevel.DrillingSystem <> CategoryBox.Text Then
                _drillingLevel.DrillingSystem = CategoryBox.Text
                DrillingHelpers.MarkDataChanged()
            End If
        End If
        ' A third caption writes a fixed value instead of the box text. The stored value is
        ' compared against one fixed text before it is overwritten.
        If CType(sender, Button).Text = Global.Resources.StringDecoder.GetString(1261223194) Then
            If _drillingLevel.DrillingSystem <> Global.Resources.CharTable.Decrypt(1261222980) Then
                _drillingLevel.DrillingSystem = StringDecoder2.DecodeString(490695055)
                DrillingHelpers.MarkDataChanged()
            End If
        End If
        ' Runs for every caption, even one matching none of the branches, so the system items are
        ' always refilled.
        FillDrillingSystemItems()
    End Sub

    ''' <summary>
    ''' Two captions set Bounced from EnableCheckBox, and a third caption sets it from ItemList. As
    ''' with the drilling system, the data is only flagged as changed when the stored value differs.
    ''' </summary>
    Private Sub SetBounced(ByVal sender As Object)
        If CType(sender, Button).Text = StringDecryptor.DecodeString(1261223226) Or CType(sender, Button).Text = Global.Resources.StringDecoder3.GetString(1261223376) Then
            If EnableCheckBox.Checked Then
                If _drillingLevel.Bounced <> StringDecoder3.DecodeString(490695055) Then
                    _drillingLevel.Bounced = Global.Resources.StringDecoder3.GetString(1261223134)
                    DrillingHelpers.MarkDataChanged()
                End If
            End If
            ' Checked does not change between the two tests, so exactly one of these two branches
            ' runs.
            If Not EnableCheckBox.Checked Then
                If _drillingLevel.Bounced <> Global.Resources.CharTable.Decrypt(1261222980) Then
                    _drillingLevel.Bounced = StringDecoder2.DecodeString(490695055)
                    DrillingHelpers.MarkDataChanged()
                End If
            End If
            FillBouncedItems()
        End If
        ' Acts only when ItemList text differs from a fixed text. It also unticks EnableCheckBox
        ' after refilling, so the checkbox does not show the old choice.
        If CType(sender, Button).Text = Global.Resources.StringDecoder2.Decode(1261223371) Then
            If ItemList.Text <> StringDecoder3.DecodeString(490695052) Then
                If _drillingLevel.Bounced <> StringDecoder.Decode(490695054) Then
                    _drillingLevel.Bounced = Global.Resources.StringDecoder.GetString(1261222976)
                    DrillingHelpers.MarkDataChanged()
                End If
                FillBouncedItems()
                EnableCheckBox.Checked = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Acts only when NameTextBox differs from a fixed text. Empty boxes in ThirdPanel are reset
    ''' before the remark is copied, and the data is flagged only if the remark actually changed.
    ''' </summary>
    Private Sub SaveLayerRemark(ByVal sender As Object, ByVal e As EventArgs) Handles NameTextBox.Leave
        If NameTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982) Then
            DrillingHelpers.ResetEmptyTextBoxes(ThirdPanel)
            If _drillingLevel.LayerRemark <> NameTextBox.Text Then
                _drillingLevel.LayerRemark = NameTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the sample-entry controls to their starting state: the three lists are emptied, the
    ''' search and unit texts are set to fixed values, and UnitBox is made visible again.
    ''' </summary>
    Private Sub ResetSelectionControls()
        OptionList.Items.Clear()
        SearchTextBox.Text = StringDecoder.Decode(490695054)
        ChoiceList.Items.Clear()
        DetailList.Items.Clear()
        UnitBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
        UnitBox.Visible = True
    End Sub
    ''' <summary>
    ''' Fills the header from the drilling and rebuilds the level list from scratch. The row is
    ''' chosen as level ID minus one, so level 3 selects row 2. This assumes rows run in ID order
    ''' starting at 1. The samples are then loaded with a fixed command.
    ''' </summary>
    Private Sub LoadDrilling()
        FooterLabel.Text = _drilling.ID.ToString
        TitleLabel.Text = _drilling.DrillingName
        OptionList.Items.Clear()
        ChoiceList.Items.Clear()
        DetailList.Items.Clear()
        FillLevelList()
        If OptionList.Items.Count > 0 Then
            OptionList.SelectedIndex = _drillingLevel.ID - 1
            LoadBarcodeSamples(_drillingLevel, Global.Resources.CharTable.Decrypt(1261222980))
        End If
    End Sub
    ''' <summary>
    ''' UnitBox lists the lab names held in SharedState.strLabArray.
    ''' </summary>
    Private Sub BindLabList()
        UnitBox.DataSource = SharedState.strLabArray
    End Sub

    ''' <summary>
    ''' Builds one row per level: a fixed prefix, the ID, a separator, the top depth, a separator
    ''' and the bottom depth. The two sample counts are appended only when they are above zero. For
    ''' example, m = 2 appends a fixed text followed by "2", while m = 0 appends another fixed text
    ''' instead. If the level collection is Nothing, the list is left untouched.
    ''' </summary>
    Private Sub FillLevelList()
        If _drilling.DrillingLevels Is Nothing Then Exit Sub
        For Each l As B2B6DataProjectSIKB2000DrillingDrillingLevel In _drilling.DrillingLevels
            Dim s As String = StringDecoder3.DecodeString(490695052) & l.ID.ToString & Global.Resources.CharTable.Decrypt(1261223368)
            s &= l.DepthTop & StringDecoder3.DecodeString(490694915) & l.DepthBottom
            Dim m, t As Integer
            m = CountUnsentSamples(l)
            t = BoringLaagAantalBarcodesNaarBewaren(l)
            s &= If(m > 0, Global.Resources.StringDecoder.GetString(1261223217) & CStr(m), Global.Resources.CharTable.Decrypt(1261222980))
            s &= If(t > 0, Global.Resources.StringDecoder2.Decode(1261223370) & CStr(t), StringDecoder3.DecodeString(490695052))
            OptionList.Items.Add(s)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilding the list loses the selection, so the old index is saved first and restored
    ''' afterwards. The selection is cleared first so that setting it again counts as a fresh
    ''' change.
    ''' </summary>
    Private Sub RefreshLevelList()
        Dim i As Integer = OptionList.SelectedIndex
        OptionList.Items.Clear() : FillLevelList()
        DrillingHelpers.ClearListBoxSelection(OptionList)
        OptionList.SelectedIndex = i
    End Sub
    ''' <summary>
    ''' This is the Main level item changed procedure
    ''' </summary>
    ''' <param name="level">The level of which data must be regarded</param>
    ''' <param name="command">A command which indicates what was pressed before, empty string when coming from a combobox</param>
    Private Sub LoadBarcodeSamples(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel, Optional ByVal command As String = "")
        Dim drs As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        ' Samples whose TransportedToLab equals a fixed text go to DetailList, and all others go
        ' to ChoiceList. Each ChoiceList sample overwrites SharedState.strLab, so the last one in
        ' the collection wins.
        ChoiceList.Items.Clear() : DetailList.Items.Clear()
        If level.BarcodeSamples IsNot Nothing Then
            For Each drs In level.BarcodeSamples
                If drs.TransportedToLab = StringDecoder.Decode(490695054) Then
                    DetailList.Items.Add(drs.Barcode)
                Else
                    ChoiceList.Items.Add(drs.Barcode)
                    SharedState.strLab = drs.TransportedToLab
                End If
            Next
            ' The command picks the starting row. One command selects the last ChoiceList entry,
            ' another selects the last DetailList entry, and a third selects the first ChoiceList
            ' entry, or the first DetailList entry when ChoiceList is empty.
            If command = StringDecoder3.DecodeString(490694684) Then
                ChoiceList.SelectedIndex = ChoiceList.Items.Count - 1
            End If
            If command = Global.Resources.StringDecoder.GetString(1261223383) Then
                DetailList.SelectedIndex = DetailList.Items.Count - 1
            End If
            If command = StringDecoder2.DecodeString(490695055) Then
                If ChoiceList.Items.Count > 0 Then
                    ChoiceList.SelectedIndex = 0
                ElseIf DetailList.Items.Count > 0 Then
                    DetailList.SelectedIndex = 0
                End If
            End If
            ' UnitBox shows the selected sample's lab only when a ChoiceList entry is selected.
            ' Otherwise it falls back to the lab shared for the level.
            If ChoiceList.SelectedIndex >= 0 Then
                _barcodeSample = FindBarcodeSample(ChoiceList.SelectedItem.ToString, level)
                UnitBox.Text = _barcodeSample.TransportedToLab
            Else
                'Display the Lab that belongs to the current level
                UnitBox.Text = SharedState.strLab
            End If
        End If
        ' Both selections are cleared at the end in every case, including when the level has no
        ' samples.
        ChoiceList.SelectedIndex = -1 : DetailList.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Counts samples whose TransportedToLab differs from a fixed text. Returning Nothing as an
    ''' Integer gives 0, so a missing level and a level without samples both count as 0.
    ''' </summary>
    Private Function CountUnsentSamples(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As Integer
        If level IsNot Nothing Then
            Dim c As Integer = 0
            If level.BarcodeSamples IsNot Nothing Then
                For Each s As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample In level.BarcodeSamples
                    If s.TransportedToLab <> Global.Resources.CharTable.Decrypt(1261222980) Then c += 1
                Next
            End If
            Return c
        Else : Return Nothing : End If
    End Function
    ''' <summary>
    ''' Counts samples whose TransportedToLab equals a fixed text. When drlvl is Nothing the
    ''' function ends without a Return and yields the Integer default of 0.
    ''' </summary>
    Function BoringLaagAantalBarcodesNaarBewaren(ByVal drlvl As B2B6DataProjectSIKB2000DrillingDrillingLevel) As Integer
        If drlvl IsNot Nothing Then
            Dim c As Integer = 0
            If drlvl.BarcodeSamples IsNot Nothing Then
                For Each s As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample In drlvl.BarcodeSamples
                    If s.TransportedToLab = Global.Resources.StringDecoder2.Decode(1261222983) Then c += 1
                Next
            End If
            Return c
        End If
    End Function
    ''' <summary>
    ''' Returns the barcode sample of the level that has the given barcode,
    ''' or a new sample when there is none.
    ''' </summary>
    ''' <param name="barcode">The string which contains the current selected String on screen</param>
    ''' <param name="level">The current Drilling Level object as selected on screen</param>
    Private Function FindBarcodeSample(ByVal barcode As String, ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) _
As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample

        ' The new sample is created first so that the result is never Nothing, even when no
        ' barcode matches. That new sample is not added to the level. With duplicate barcodes the
        ' first match wins. BarcodeSamples must not be Nothing, because For Each over Nothing
        ' throws.
        Dim s As New B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        Dim ss As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        For Each ss In level.BarcodeSamples
            If ss.Barcode = barcode Then
                s = ss
                Exit For
            End If
        Next
        Return s
    End Function
    Private Sub SaveBarcodeSample(ByVal lab As String, ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel)
        Dim bls As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
        ' An invalid point code shows a message and returns before the level is changed in any
        ' way.
        If Not DrillingHelpers.IsValidPointCode(SearchTextBox.Text) Then
            MsgBox(Global.Resources.StringDecoder.GetString(1261223382), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Exit Sub
        End If
        ' The new ID is 1 for a level without samples, otherwise the highest existing ID plus 1,
        ' so IDs 1, 2 and 5 give 6. The sample is added to the level before its fields are filled.
        If level.BarcodeSamples Is Nothing Then
            bls = New B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
            bls.ID = 1
            level.AddBarcodeSample(bls, False)
        Else
            bls = New B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
            bls.ID = DrillingHelpers.GetMaxBarcodeSampleId(level) + 1
            level.AddBarcodeSample(bls, False)
        End If
        _barcodeSample = bls
        If _barcodeSample.Matrix <> Global.Resources.StringDecoder2.Decode(1261223381) Then
            _barcodeSample.Matrix = StringDecryptor.DecodeString(1261223366)
            DrillingHelpers.MarkDataChanged()
        End If
        If _barcodeSample.Barcode <> SearchTextBox.Text Then
            _barcodeSample.Barcode = SearchTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If
        ' The level's Stirred value is set only when both Stirred and SampleTube hold their given
        ' fixed values.
        If level.Stirred = Global.Resources.CharTable.Decrypt(1261222980) And level.SampleTube = StringDecoder2.DecodeString(490695055) Then
            level.Stirred = Global.Resources.StringDecoder3.GetString(1261223134)
            DrillingHelpers.MarkDataChanged()
        End If
        ' Only a date that does not parse, reported as Date.MinValue, is replaced by the current
        ' time. A valid stored time is kept.
        If DrillingHelpers.ParseDateSafe(_barcodeSample.DateTime) = Date.MinValue Then
            _barcodeSample.DateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
        End If
        ' Sample taker 1 is taken from row 1 of strMonsternemersArray, using column 1 for the
        ' name, column 2 for the company and column 3 for the certificates.
        If _barcodeSample.Sampletaker1 = StringDecryptor.DecodeString(1261222979) Then
            _barcodeSample.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
            _barcodeSample.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
            _barcodeSample.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
        End If
        ' Sample taker 2 is taken from row 2, but only when row 11, column 1 holds a fixed text.
        If _barcodeSample.Sampletaker2 = Global.Resources.StringDecoder.GetString(1261222976) And SharedState.strMonsternemersArray(11, 1) = StringDecoder3.DecodeString(490695055) Then
            _barcodeSample.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
            _barcodeSample.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
            _barcodeSample.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
        End If
        ' The lab is stored only when it differs from a fixed text. Otherwise TransportedToLab
        ' keeps its current value.
        If lab <> StringDecryptor.DecodeString(1261222979) Then
            _barcodeSample.TransportedToLab = lab
        End If
    End Sub
    ''' <summary>
    ''' Routes GotFocus of the input controls and buttons in FirstPanel, plus both menu popups, to
    ''' UpdateMessagePanel. Only direct children of FirstPanel are hooked, and calling this twice
    ''' attaches every handler twice.
    ''' </summary>
    Private Sub HookChangeHandlers()
        Dim C As Control
        For Each C In FirstPanel.Controls
            If TypeOf C Is TextBox Or TypeOf C Is ComboBox Or TypeOf C Is CheckBox Or TypeOf C Is ListBox Or TypeOf C Is Button Then
                AddHandler C.GotFocus, AddressOf UpdateMessagePanel
            End If
        Next
        AddHandler FirstMenuItem.Popup, AddressOf UpdateMessagePanel
        AddHandler CommandsMenuItem.Popup, AddressOf UpdateMessagePanel
    End Sub
    ''' <summary>
    ''' While the shared panel exists and is visible under this form's name plus a fixed suffix,
    ''' focus moves to its OK button and both menu items are disabled. Once the panel is disposed,
    ''' the menu items are enabled again. A live panel that is hidden or named for another form
    ''' leaves everything unchanged.
    ''' </summary>
    Private Sub UpdateMessagePanel(ByVal sender As Object, ByVal e As EventArgs)
        If Not SharedState.MessagePanel.IsDisposed Then
            If SharedState.MessagePanel.Name = Me.Name & Global.Resources.StringDecoder.GetString(1261223422) And SharedState.MessagePanel.Visible Then
                DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                DrillingHelpers.DisableMenuItems(FirstMenuItem, CommandsMenuItem)
            End If
        Else
            DrillingHelpers.EnableMenuItems(FirstMenuItem, CommandsMenuItem)
        End If
    End Sub
End Class

End Namespace

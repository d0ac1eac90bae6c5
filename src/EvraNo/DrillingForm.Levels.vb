Option Strict Off
Option Explicit On
Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingForm
    Inherits System.Windows.Forms.Form

    Private Sub SyncLevelFields()
        ' When the lock holds this value, nothing is written back, including the drilling name.
        If _currentDrilling.HandheldEditLock = "TECHNICUS2" Then Exit Sub

        If _currentDrilling.DrillingName <> DrillingNameTextBox.Text Then
            _currentDrilling.DrillingName = DrillingNameTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        Dim dl As B2B6DataProjectSIKB2000DrillingDrillingLevel
        For Each dl In _currentDrilling.DrillingLevels
            Dim index As Integer
            index = dl.ID

            ' For layer ID 2 the text boxes used are 7 (top), 8 (bottom), 9 to 12 (shingle, peat,
            ' clay, loam).
            If dl.DepthTop <> _textBoxes(index * 6 - 5).Text Then
                dl.DepthTop = _textBoxes(index * 6 - 5).Text
                DrillingHelpers.MarkDataChanged()
            End If

            If dl.DepthBottom <> _textBoxes(index * 6 - 4).Text Then
                dl.DepthBottom = _textBoxes(index * 6 - 4).Text
                DrillingHelpers.MarkDataChanged()
            End If

            If SharedState.strNen5104GrondCodeAanUit = "Nee" Then
                ' UBound above 0 means the array has room beyond index 0, so layer indices can be
                ' read from it.
                If UBound(_comboChanged) > 0 Then
                    If _comboChanged(index) Then
                        Dim strHelp(4) As String
                        ' The key is the three combo texts joined in order; for layer 2 these are
                        ' combo boxes 4, 5 and 6, and elements 1 to 4 of the result fill the four
                        ' fraction boxes.
                        strHelp = DrillingHelpers.LookupTranslation(_comboBoxes(index * 3 - 2).Text & _comboBoxes(index * 3 - 1).Text & _comboBoxes(index * 3 - 0).Text)
                        Dim blnTextBoxChangedSafe As Boolean
                        ' The shared flag is cleared while the fraction boxes are written and then
                        ' restored, so it holds the same value afterward as it did before these
                        ' writes.
                        blnTextBoxChangedSafe = SharedState.blnTextBoxChanged
                        SharedState.blnTextBoxChanged = False
                        _textBoxes(index * 6 - 3).Text = strHelp(1)
                        _textBoxes(index * 6 - 2).Text = strHelp(2)
                        _textBoxes(index * 6 - 1).Text = strHelp(3)
                        _textBoxes(index * 6 - 0).Text = strHelp(4)
                        SharedState.blnTextBoxChanged = blnTextBoxChangedSafe
                    End If
                End If
            End If

            ' These comparisons come after the lookup, so fractions just written into the text
            ' boxes reach the layer in this same pass.
            If dl.Shingle <> _textBoxes(index * 6 - 3).Text Then
                dl.Shingle = _textBoxes(index * 6 - 3).Text
                DrillingHelpers.MarkDataChanged()
            End If

            If dl.Peat <> _textBoxes(index * 6 - 2).Text Then
                dl.Peat = _textBoxes(index * 6 - 2).Text
                DrillingHelpers.MarkDataChanged()
            End If

            If dl.Clay <> _textBoxes(index * 6 - 1).Text Then
                dl.Clay = _textBoxes(index * 6 - 1).Text
                DrillingHelpers.MarkDataChanged()
            End If

            If dl.Loam <> _textBoxes(index * 6 - 0).Text Then
                dl.Loam = _textBoxes(index * 6 - 0).Text
                DrillingHelpers.MarkDataChanged()
            End If

            If _checkBoxes(index * 1 - 0).Checked Then
                If dl.Bounced <> "True" Then
                    dl.Bounced = "True"
                    DrillingHelpers.MarkDataChanged()
                End If
            Else
                If dl.Bounced <> "" Then
                    dl.Bounced = ""
                    DrillingHelpers.MarkDataChanged()
                End If
            End If

            ' A layer with no fractions at all keeps none of its NB_ observations; each one still
            ' set is cleared and counted as a change.
            If dl.Shingle = "" And dl.Peat = "" And dl.Clay = "" And dl.Loam = "" Then
                If dl.NB_Mud <> vbNullString Then
                    dl.NB_Mud = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
                If dl.NB_IronOre <> vbNullString Then
                    dl.NB_IronOre = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
                If dl.NB_Roots <> vbNullString Then
                    dl.NB_Roots = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
                If dl.NB_PlantsRemainder <> vbNullString Then
                    dl.NB_PlantsRemainder = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
                If dl.NB_Shells <> vbNullString Then
                    dl.NB_Shells = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
                If dl.NB_Boulders <> vbNullString Then
                    dl.NB_Boulders = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
                If dl.NB_Shingle <> vbNullString Then
                    dl.NB_Shingle = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
                If dl.NB_Sand <> vbNullString Then
                    dl.NB_Sand = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
                If dl.NB_Loam <> vbNullString Then
                    dl.NB_Loam = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
                If dl.NB_Clay <> vbNullString Then
                    dl.NB_Clay = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
                If dl.NB_Peat <> vbNullString Then
                    dl.NB_Peat = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
            End If

            ' Any fraction present clears ParticularLayerMaterial, so a layer never keeps both
            ' fractions and that value after a sync.
            If dl.Shingle <> "" Or dl.Peat <> "" Or dl.Clay <> "" Or dl.Loam <> "" Then
                If dl.ParticularLayerMaterial IsNot Nothing Then
                    dl.ParticularLayerMaterial = Nothing
                    DrillingHelpers.MarkDataChanged()
                End If
            End If
        Next

        Dim i As Integer
        ' Resetting every flag means the next sync only repeats lookups for combos changed since
        ' this one.
        For i = 0 To UBound(_comboChanged)
            _comboChanged(i) = False
        Next
    End Sub

    Private Sub CreateDrillingLevel(ByVal DrillingLevelID As Integer)
        Dim hulpLayer As New B2B6DataProjectSIKB2000DrillingDrillingLevel

        hulpLayer.ID = DrillingLevelID

        ' Only the first layer gets default depths; other layers start with whatever the new
        ' object holds.
        If DrillingLevelID = 1 Then
            hulpLayer.DepthTop = "NAP+"
            hulpLayer.DepthBottom = "?"
        End If

        _currentDrilling.AddDrillingLevel(hulpLayer, False)
        _currentLevel = hulpLayer

        ' The sampler details are copied only while the drilling has exactly one layer, so adding
        ' later layers leaves them untouched.
        If _currentDrilling.DrillingLevels.Length = 1 Then
            _currentDrilling.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
            _currentDrilling.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
            _currentDrilling.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            ' Row 11, column 1 decides whether the second sampler row is copied; columns 1 to 3 of
            ' each row fill name, company and certificates.
            If SharedState.strMonsternemersArray(11, 1) = "TECHNICUS2" Then
                _currentDrilling.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                _currentDrilling.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                _currentDrilling.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If
    End Sub

    Private Sub LoadDrilling(ByVal index As Integer)
        Dim curDrilling As B2B6DataProjectSIKB2000Drilling
        If curProject.SIKB2000Drillings IsNot Nothing Then
            ' The loop does not stop at a match, so if IDs repeat the last match wins; with no
            ' match _currentDrilling keeps its earlier value.
            For Each curDrilling In curProject.SIKB2000Drillings
                If curDrilling.ID = index Then
                    _currentDrilling = curDrilling
                End If
            Next
        End If

        If _currentDrilling Is Nothing Then Exit Sub
        ' A record without layers gets layer 1 at once, so the other methods here can always find
        ' at least one layer.
        If _currentDrilling.DrillingLevels Is Nothing Then
            CreateDrillingLevel(1)
        End If
    End Sub

    Private Sub SelectDrillingLevel(ByVal DrillingLevelID As Integer)
        ' First throws if no layer has this ID, so callers must pass an existing ID.
        Dim DrillingLevel = (From DL In _currentDrilling.DrillingLevels Where DL.ID = DrillingLevelID).First()
        _currentLevel = DrillingLevel
    End Sub

    Private Sub UpdateControlStates()
        Dim index As Integer

        If _currentDrilling.HandheldEditLock = "niet weergeven bij evaluaties" Or _currentDrilling.HandheldEditLock = "TECHNICUS2" Then
            DrillingHelpers.DisableInputControls(MainPanel)
            DrillingHelpers.DisableInputControls(FooterPanel)
        Else
            DrillingHelpers.EnableInputControls(MainPanel)
            DrillingHelpers.EnableInputControls(FooterPanel)

            ' Steps of six touch only the depth-top box of each layer (1, 7, 13, ...); with UBound
            ' 12 it disables boxes 1 and 7.
            For index = 1 To UBound(_textBoxes) - 5 Step 6
                _textBoxes(index).Enabled = False
            Next

            Dim index2 As Integer
            For index2 = 1 To UBound(_checkBoxes)
                _checkBoxes(index2).Enabled = False
            Next

            Dim i As Integer
            ' Only the check box of the highest layer ID stays enabled; Max needs at least one
            ' layer, which LoadDrilling provides.
            i = _currentDrilling.DrillingLevels.Max(Function(a) a.ID)
            _checkBoxes((i * 1) - 0).Enabled = True
        End If

        ' These controls and the layer buttons are enabled in both branches, so they remain usable
        ' even when the lock disables the panels.
        ChoiceBox.Enabled = True
        BoringDetailsButton.Enabled = True

        Dim index3 As Integer
        For index3 = 1 To UBound(_levelButtons)
            _levelButtons(index3).Enabled = True
        Next
    End Sub

    Private Sub ProcessAllLevels()
        Dim hulp3 As B2B6DataProjectSIKB2000DrillingDrillingLevel
        Dim hulp4 As Integer
        ' Each layer is passed to ShowLayer together with its ID, which selects that layer's slots
        ' in the control arrays.
        For Each hulp3 In _currentDrilling.DrillingLevels
            hulp4 = hulp3.ID
            ShowLayer(hulp3, hulp4)
        Next
    End Sub

End Class
End Namespace

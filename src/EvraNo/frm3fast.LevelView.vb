Imports [Shared]

Namespace EvraNo
Partial Public Class frm3fast
    Inherits Form

    ''' <summary>
    ''' Selecting a row assumes level IDs start at 1 and match the list order. For example, ID 3
    ''' selects index 2, but only when the list has at least 3 rows. With an empty list no row is
    ''' selected and _drillingLevel is not read.
    ''' </summary>
    Private Sub InitializeView()
        DrillingNameTextBox.Text = _drilling.DrillingName
        FillLevelList(_drilling)
        If MainListBox.Items.Count > 0 Then
            If MainListBox.Items.Count > _drillingLevel.ID - 1 Then
                MainListBox.SelectedIndex = _drillingLevel.ID - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list with one text row per level, in the order of DrillingLevels. When
    ''' DrillingLevels is Nothing, the old rows are kept rather than cleared.
    ''' </summary>
    Private Sub FillLevelList(drilling As B2B6DataProjectSIKB2000Drilling)
        Dim strTemp As String
        Dim intTotalNumberOfBarcodes As Integer
        Dim intNumberOfBarcodesToKeep As Integer

        If drilling.DrillingLevels IsNot Nothing Then

            MainListBox.Items.Clear()

            For Each DrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel In _drilling.DrillingLevels

                strTemp = ""

                ' Each row starts with the ID and the depths. For example, ID 2 with top "50" and
                ' bottom "100" gives "2--50/100".
                strTemp = strTemp & DrillingLevel.ID.ToString & "--"

                strTemp = strTemp & DrillingLevel.DepthTop & "/"

                strTemp = strTemp & DrillingLevel.DepthBottom & ""

                ' With the "Ja" setting, the make-up text is the first entry from
                ' BuildTranslationRows. It is added only when at least one of the four fractions
                ' is non-empty.
                If SharedState.strNen5104GrondCodeAanUit = "Ja" Then
                    If DrillingLevel.Shingle <> "" Or
                    DrillingLevel.Peat <> "" Or
                    DrillingLevel.Clay <> "" Or
                    DrillingLevel.Loam <> "" Then
                        strTemp += "" & DrillingHelpers.BuildTranslationRows(DrillingLevel.Shingle, DrillingLevel.Peat, DrillingLevel.Clay, DrillingLevel.Loam)(0)
                    End If
                End If

                ' With the "Nee" setting, the four fractions are joined by JoinKeyParts. This is
                ' skipped only when all four equal "Nee". Any other setting value adds no make-up
                ' text.
                If SharedState.strNen5104GrondCodeAanUit = "Nee" Then
                    If DrillingLevel.Shingle <> "Nee" Or
                    DrillingLevel.Peat <> "Nee" Or
                    DrillingLevel.Clay <> "Nee" Or
                    DrillingLevel.Loam <> "Nee" Then
                        strTemp += "" & DrillingHelpers.JoinKeyParts(DrillingLevel.Shingle, DrillingLevel.Peat, DrillingLevel.Clay, DrillingLevel.Loam)
                    End If
                End If

                If DrillingLevel.Bounced = "" Then strTemp += ""

                If DrillingLevel.PrimaryColourIntensity <> "Nee" Or DrillingLevel.SecundairyColour <> "" Then strTemp += "" & DrillingHelpers.DecodeString(DrillingLevel.PrimaryColourIntensity, DrillingLevel.PrimaryColour, DrillingLevel.SecundairyColourIntensity, DrillingLevel.SecundairyColour)

                If DrillingLevel.ParticularLayerMaterial <> "" Then strTemp += "" & DrillingLevel.ParticularLayerMaterial

                ' A layer remark goes after a tab with the "Opmerking " prefix, and only when the
                ' helper returns something other than "Nee".
                If DrillingHelpers.DescribeSoilLayers(DrillingLevel) <> "Nee" Then strTemp += vbTab & "Opmerking " & DrillingHelpers.DescribeSoilLayers(DrillingLevel)

                If DrillingLevel.ShapeShingle <> "" Then strTemp += "" & DrillingHelpers.TranslateFormationName(DrillingLevel.ShapeShingle) & ""

                If DrillingHelpers.DescribeContaminants(DrillingLevel) <> "" Then strTemp += "" & DrillingHelpers.DescribeContaminants(DrillingLevel)

                If DrillingHelpers.DescribeSolids(DrillingLevel) <> "Nee" Then strTemp += "" & DrillingHelpers.DescribeSolids(DrillingLevel)

                If DrillingLevel.Asbestos = "Nee" Then strTemp += ""

                If DrillingLevel.Sealed = "Nee" Then strTemp += ""

                If DrillingLevel.Stirred = "Nee" Then strTemp += ""

                If DrillingLevel.SampleTube = "Nee" Then strTemp += ""

                If DrillingLevel.DrillingSystem <> "" Then strTemp += "" & DrillingLevel.DrillingSystem

                If DrillingLevel.LayerRemark <> "Nee" Then strTemp += vbTab & "Opmerking " & DrillingLevel.LayerRemark

                ' A total count above zero is added after a tab. A count-to-keep above zero is
                ' added with no separator.
                intTotalNumberOfBarcodes = CountUnsentSamples(DrillingLevel)
                intNumberOfBarcodesToKeep = BoringLaagAantalBarcodesNaarBewaren(DrillingLevel)

                If intTotalNumberOfBarcodes > 0 Then strTemp += vbTab & "# Barcodes: " & intTotalNumberOfBarcodes

                If intNumberOfBarcodesToKeep > 0 Then strTemp += "" & intNumberOfBarcodesToKeep

                ' The "Proefsleuf" marker needs both a test trench and a creation date on it.
                If DrillingLevel.TestTrench Is Nothing = False Then
                    If DrillingLevel.TestTrench.CreationDate Is Nothing = False Then
                        strTemp += vbTab & "Proefsleuf "
                    End If
                End If

                MainListBox.Items.Add(strTemp)

            Next
        End If
    End Sub

    ''' <summary>
    ''' Calls MarkDataChanged only when the text box differs from the stored name, so an unchanged
    ''' name does not mark the data as changed.
    ''' </summary>
    Private Sub SaveDrillingName()

        If _drilling.DrillingName <> DrillingNameTextBox.Text Then

            _drilling.DrillingName = DrillingNameTextBox.Text

            DrillingHelpers.MarkDataChanged()
        End If

    End Sub

    ''' <summary>
    ''' Builds a level with the given ID, adds it to the drilling and makes it the current level.
    ''' For ID 1, both depths are set to empty strings.
    ''' </summary>
    Private Sub CreateDrillingLevel(id As Integer)

        Dim DrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel

        DrillingLevel = New B2B6DataProjectSIKB2000DrillingDrillingLevel
        DrillingLevel.ID = id

        If id = 1 Then
            DrillingLevel.DepthTop = ""
            DrillingLevel.DepthBottom = ""
        End If

        _drilling.AddDrillingLevel(DrillingLevel, False)

        _drillingLevel = DrillingLevel
        ' Sample takers are filled only when this new level is the drilling's only level. Row 1 of
        ' strMonsternemersArray gives sample taker 1's name, company and certificates from columns
        ' 1 to 3.
        If _drilling.DrillingLevels.Length = 1 Then
            _drilling.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
            _drilling.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
            _drilling.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)


            ' Sample taker 2 is copied from row 2 only when row 11, column 1 is empty. The array
            ' needs first-dimension indexes up to 11.
            If SharedState.strMonsternemersArray(11, 1) = "" Then
                _drilling.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                _drilling.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                _drilling.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the current drilling and level into the detail controls. It reads _drillingLevel
    ''' throughout, so a level must be selected or created first.
    ''' </summary>
    Private Sub DisplayLevelDetails()


        DrillingIdLabel.Text = _drilling.ID.ToString
        LevelIdLabel.Text = _drillingLevel.ID.ToString

        DrillingNameLabel.Text = _drilling.DrillingName

        DepthFromTextBox.Text = _drillingLevel.DepthTop
        DepthToTextBox.Text = _drillingLevel.DepthBottom

        GravelTextBox.Text = _drillingLevel.Shingle
        PeatTextBox.Text = _drillingLevel.Peat
        ClayTextBox.Text = _drillingLevel.Clay
        LoamTextBox.Text = _drillingLevel.Loam

        If SharedState.strNen5104GrondCodeAanUit = "Ja" Then
            ShowSelectionPanel()
        End If

        ' The Shingle value picks the median shown. For example, "20" shows MedianSand and "45"
        ' shows MedianShingle, and exactly 30 still counts as sand.
        If DrillingHelpers.ParseIntegerSafe(GravelTextBox.Text) <= 30 Then
            SoilComboBox.Text = DrillingHelpers.TranslateMaterialName(_drillingLevel.MedianSand)
        End If

        If DrillingHelpers.ParseIntegerSafe(GravelTextBox.Text) > 30 Then
            SoilComboBox.Text = DrillingHelpers.TranslateMaterialName(_drillingLevel.MedianShingle)
        End If

        ClearSoilLayers()

        ' The primary colour is shown as a decoded key and its intensity as a decoded name. The
        ' secondary colour follows the same pattern.
        LevelBox.Text = DrillingHelpers.DecodeKey(_drillingLevel.PrimaryColour)
        TypeBox.Text = DrillingHelpers.DecodeName(_drillingLevel.PrimaryColourIntensity)

        YearBox.Text = DrillingHelpers.DecodeKey(_drillingLevel.SecundairyColour)
        RegionBox.Text = DrillingHelpers.DecodeName(_drillingLevel.SecundairyColourIntensity)

        ' Runs after all fields are filled, as the last step.
        PopulateSummaryList()

    End Sub
End Class
End Namespace

Imports EvraNo

Namespace [Shared]
Friend Module DataRepairRunner

#Region " Repairs, updates "

  ''' <summary>
  ''' Brings the loaded data up to repair level six, one step at a time. Each step is guarded by
  ''' DataRepairCounter and raises it right after it finishes, so a step that already ran is never
  ''' repeated and a run stopped partway carries on from the next step. targetCounter only decides
  ''' whether any step runs at all. Once it is above the counter, every remaining step through six
  ''' runs: a target of 3 with a counter of 0 still runs all six steps. The counter is only ever
  ''' raised here.
  ''' </summary>
  Public Sub RunRepairSteps(ByVal targetCounter As Integer)
    If SharedState.myB2B6Data.DataRepairCounter < targetCounter Then
      If SharedState.myB2B6Data.DataRepairCounter < 1 Then
        RemoveDuplicateFirstLevels()
        SharedState.myB2B6Data.DataRepairCounter = 1
      End If
      If SharedState.myB2B6Data.DataRepairCounter < 2 Then
        MovePIDUnits()
        SharedState.myB2B6Data.DataRepairCounter = 2
      End If
      If SharedState.myB2B6Data.DataRepairCounter < 3 Then
        UpdateFreeFieldLanguage()
        SharedState.myB2B6Data.DataRepairCounter = 3
      End If
      If SharedState.myB2B6Data.DataRepairCounter < 4 Then
        ConvertLegacyDrillings()
        SharedState.myB2B6Data.DataRepairCounter = 4
      End If
      If SharedState.myB2B6Data.DataRepairCounter < 5 Then
        RenumberLabOrders(SharedState.myB2B6Data)
        SharedState.myB2B6Data.DataRepairCounter = 5
      End If
      If SharedState.myB2B6Data.DataRepairCounter < 6 Then
        TrimTransportedToLab(SharedState.myB2B6Data)
        SharedState.myB2B6Data.DataRepairCounter = 6
      End If
    End If
  End Sub

  ''' <summary>
  ''' For each drilling, keeps the first level with ID 1 and deletes a second one if it appears
  ''' before the first level with ID 2. At most one level is deleted per drilling in each call.
  ''' </summary>
  Private Sub RemoveDuplicateFirstLevels()
    If SharedState.myB2B6Data.Projects Is Nothing Then Exit Sub
    For Each project As B2B6DataProject In SharedState.myB2B6Data.Projects
      If project.SIKB2000Drillings IsNot Nothing Then
        For Each drilling As B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings
          If drilling.DrillingLevels IsNot Nothing Then
            ' Counts ID-1 levels in list order. For IDs 1,1,2 the second level is deleted. For IDs
            ' 1,2,1 the scan stops at the 2 and nothing is deleted.
            Dim firstLevelCount As Integer = 0
            For Each level As B2B6DataProjectSIKB2000DrillingDrillingLevel In drilling.DrillingLevels
              If level.ID = 1 Then firstLevelCount += 1
              If firstLevelCount = 2 Then
                drilling.DeleteDrillingLevel(level, True)
                DrillingHelpers.MarkDataChanged()
                ' Leaves the loop right after the delete, so no further levels of this drilling
                ' are read after its list has changed.
                Exit For
              End If
              If level.ID = 2 Then Exit For
            Next
          End If
        Next
      End If
    Next
  End Sub

  ''' <summary>
  ''' Sets a unit on every drilling level, whether or not a suffix was removed from its PID. A level
  ''' whose PID has no suffix still gets the same PIDUnit.
  ''' </summary>
  Private Sub MovePIDUnits()
    If SharedState.myB2B6Data.Projects Is Nothing Then Exit Sub
    For Each project As B2B6DataProject In SharedState.myB2B6Data.Projects
      If project.SIKB2000Drillings IsNot Nothing Then
        For Each drilling As B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings
          If drilling.DrillingLevels IsNot Nothing Then
            For Each level As B2B6DataProjectSIKB2000DrillingDrillingLevel In drilling.DrillingLevels
              level.PID = TrimUnitSuffix(level.PID)
              level.PIDUnit = Global.Resources.StringDecoder2.Decode(1261222976)
            Next
          End If
        Next
      End If
    Next
  End Sub

  ''' <summary>
  ''' Returns the value unchanged unless it is longer than four characters and its last four
  ''' characters match one decoded constant. In that case those four characters are cut off. Nothing
  ''' and strings of four or fewer characters are returned as they are.
  ''' </summary>
  Public Function TrimUnitSuffix(ByVal value As String) As String
    TrimUnitSuffix = value
    If Len(value) > 4 Then
      ' Mid is 1-based. For a 7-character value, Mid(value, 4, 4) reads characters 4 to 7, and
      ' Mid(value, 1, 3) keeps the first three.
      If Mid(value, Len(value) - 3, 4) = Global.Resources.CharTable.Decrypt(1261222977) Then TrimUnitSuffix = Mid(value, 1, Len(value) - 4)
    End If
  End Function

  ''' <summary>
  ''' Replaces one specific stored language value with another. Any other value is left as it is.
  ''' </summary>
  Private Sub UpdateFreeFieldLanguage()
    If SharedState.myB2B6Data.FreeFieldLanguage = Global.Resources.StringDecoder2.Decode(1261222983) Then
      SharedState.myB2B6Data.FreeFieldLanguage = StringDecoder2.DecodeString(490695048)
    End If
  End Sub

  ''' <summary>
  ''' For each drilling, first builds the new gauge tube, bentonite and filter-gravel structures
  ''' from the old flat fields, then clears those fields. The clear must come last, because the
  ''' three Add steps read the fields it wipes. It runs for every drilling, even one that gained no
  ''' new structure.
  ''' </summary>
  Private Sub ConvertLegacyDrillings()
    If SharedState.myB2B6Data Is Nothing Then Exit Sub
    If SharedState.myB2B6Data.Projects Is Nothing Then Exit Sub
    For Each project As B2B6DataProject In SharedState.myB2B6Data.Projects
      If project.SIKB2000Drillings IsNot Nothing Then
        For Each drilling As B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings
          ' A drilling that gets a gauge tube here always gets a filter-gravel layer in the next
          ' call too, because AddFilterShingleLayerFromLegacy tests the same depth/groundwater
          ' condition.
          AddGaugeTubeFromLegacy(drilling)
          AddBentonietLayerFromLegacy(drilling)
          AddFilterShingleLayerFromLegacy(drilling)
          ClearLegacyFields(drilling)
        Next
      End If
    Next
  End Sub

  ''' <summary>
  ''' Takes one of two paths. With valid depth data and no groundwater level, it builds a gauge tube
  ''' and copies each old groundwater sample and its barcode samples under it. With a groundwater
  ''' level, it only moves a depth value onto the drilling.
  ''' </summary>
  Private Sub AddGaugeTubeFromLegacy(ByVal drilling As B2B6DataProjectSIKB2000Drilling)
    If DrillingHelpers.HasValidDepthData(drilling) And Not DrillingHelpers.HasGroundWaterLevel(drilling) Then
      Dim gaugeTube As New B2B6DataProjectSIKB2000DrillingGaugeTube
      FillGaugeTube(drilling, gaugeTube)
      ' The tube is added before its samples are filled in. Samples and barcodes are then attached
      ' to the same tube and sample objects.
      drilling.AddGaugeTube(gaugeTube, True)
      If drilling.GroundWaterSamples IsNot Nothing Then
        For Each sample As B2B6DataProjectSIKB2000DrillingGroundWaterSample In drilling.GroundWaterSamples
          Dim tubeSample As New B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample
          CopyGroundWaterSample(sample, tubeSample)
          gaugeTube.AddGroundWaterSample(tubeSample, True)
          If sample.BarcodeSamples IsNot Nothing Then
            For Each barcodeSample As B2B6DataProjectSIKB2000DrillingGroundWaterSampleBarcodeSample In sample.BarcodeSamples
              Dim tubeBarcodeSample As New B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample
              CopyBarcodeSample(barcodeSample, tubeBarcodeSample)
              tubeSample.AddBarcodeSample(tubeBarcodeSample, True)
            Next
          End If
        Next
      End If
    End If
    ' When several samples exist, each pass overwrites DepthGroundWaterLevel, so the last sample's
    ' depth is the one kept. No samples leave the drilling's value unchanged.
    If DrillingHelpers.HasGroundWaterLevel(drilling) Then
      If drilling.GroundWaterSamples IsNot Nothing Then
        For Each sample As B2B6DataProjectSIKB2000DrillingGroundWaterSample In drilling.GroundWaterSamples
          drilling.DepthGroundWaterLevel = sample.DepthGroundWaterLevel
        Next
      End If
    End If
  End Sub

  Private Sub AddBentonietLayerFromLegacy(ByVal drilling As B2B6DataProjectSIKB2000Drilling)
    ' A bentonite layer is created only when the old top depth differs from one decoded constant.
    ' The bottom depth is not checked.
    If drilling.DepthBentonietTop <> Global.Resources.CharTable.Decrypt(1261222980) Then
      Dim bentonietLayer As New B2B6DataProjectSIKB2000DrillingBentonietLayer
      FillBentonietLayer(drilling, bentonietLayer)
      drilling.AddBentonietLayer(bentonietLayer, True)
    End If
  End Sub

  Private Sub AddFilterShingleLayerFromLegacy(ByVal drilling As B2B6DataProjectSIKB2000Drilling)
    ' The two tests are joined by a non-short-circuit Or, so the layer is created if either holds.
    If (drilling.DepthFilterSingleTop <> Global.Resources.StringDecoder2.Decode(1261222983)) Or (DrillingHelpers.HasValidDepthData(drilling) And Not DrillingHelpers.HasGroundWaterLevel(drilling)) Then
      Dim filterShingleLayer As New B2B6DataProjectSIKB2000DrillingFilterShingleLayer
      FillFilterShingleLayer(drilling, filterShingleLayer)
      drilling.AddFilterShingleLayer(filterShingleLayer, True)
    End If
  End Sub

  ''' <summary>
  ''' The tube always gets ID 1, since at most one tube is made per drilling. Each of the three old
  ''' values is copied as-is, unless it equals one decoded marker, in which case a decoded default
  ''' is stored instead.
  ''' </summary>
  Private Sub FillGaugeTube(ByVal drilling As B2B6DataProjectSIKB2000Drilling, ByVal gaugeTube As B2B6DataProjectSIKB2000DrillingGaugeTube)
    gaugeTube.ID = 1
    If drilling.GaugeTubeTopRelatedToSurfaceLevel = StringDecoder3.DecodeString(490695052) Then
      gaugeTube.GaugeTubeTopRelatedToSurfaceLevel = Global.Resources.StringDecoder2.Decode(1261222979)
    Else
      gaugeTube.GaugeTubeTopRelatedToSurfaceLevel = drilling.GaugeTubeTopRelatedToSurfaceLevel
    End If
    If drilling.DepthFilterTop = StringDecoder3.DecodeString(490695052) Then
      gaugeTube.DepthFilterTop = Global.Resources.StringDecoder2.Decode(1261222979)
    Else
      gaugeTube.DepthFilterTop = drilling.DepthFilterTop
    End If
    If drilling.DepthFilterBottom = StringDecoder3.DecodeString(490695052) Then
      gaugeTube.DepthFilterBottom = Global.Resources.StringDecoder2.Decode(1261222979)
    Else
      gaugeTube.DepthFilterBottom = drilling.DepthFilterBottom
    End If
    DrillingHelpers.MarkDataChanged()
  End Sub

  ''' <summary>
  ''' Copies every scalar field, keeping the source ID. BarcodeSamples are not copied here; the
  ''' caller copies them one by one into the new sample.
  ''' </summary>
  Private Sub CopyGroundWaterSample(ByVal source As B2B6DataProjectSIKB2000DrillingGroundWaterSample, ByVal target As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample)
    target.ID = source.ID
    target.IdCreationDate = source.IdCreationDate
    target.HandheldEditLock = source.HandheldEditLock
    target.Sampletaker1 = source.Sampletaker1
    target.CompanySampletaker1 = source.CompanySampletaker1
    target.CertificatesSampletaker1 = source.CertificatesSampletaker1
    target.Sampletaker2 = source.Sampletaker2
    target.CompanySampletaker2 = source.CompanySampletaker2
    target.CertificatesSampletaker2 = source.CertificatesSampletaker2
    target.DepthGroundWaterLevel = source.DepthGroundWaterLevel
    target.Pouring = source.Pouring
    target.pH = source.pH
    target.EC = source.EC
    target.ECUnit = source.ECUnit
    target.O2 = source.O2
    target.Redox = source.Redox
    target.Temperature = source.Temperature
    target.Colour = source.Colour
    target.Clarity = source.Clarity
    target.Deviation = source.Deviation
    target.Smell = source.Smell
    target.PumpedVolume = source.PumpedVolume
    target.PumpingDuration = source.PumpingDuration
    target.FlotingLayer = source.FlotingLayer
    target.SinkLayer = source.SinkLayer
    DrillingHelpers.MarkDataChanged()
  End Sub

  ''' <summary>
  ''' Keeps the source ID and TransportedToLab as they are. Trimming of TransportedToLab happens
  ''' later, in step six.
  ''' </summary>
  Private Sub CopyBarcodeSample(ByVal source As B2B6DataProjectSIKB2000DrillingGroundWaterSampleBarcodeSample, ByVal target As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample)
    target.ID = source.ID
    target.DateTime = source.DateTime
    target.Matrix = source.Matrix
    target.Barcode = source.Barcode
    target.Sampletaker1 = source.Sampletaker1
    target.CompanySampletaker1 = source.CompanySampletaker1
    target.CertificatesSampletaker1 = source.CertificatesSampletaker1
    target.Sampletaker2 = source.Sampletaker2
    target.CompanySampletaker2 = source.CompanySampletaker2
    target.CertificatesSampletaker2 = source.CertificatesSampletaker2
    target.TransportedToLab = source.TransportedToLab
    DrillingHelpers.MarkDataChanged()
  End Sub

  ''' <summary>
  ''' Unlike the gauge tube and filter-gravel layer, top and bottom are copied with no substitution
  ''' of marker values.
  ''' </summary>
  Private Sub FillBentonietLayer(ByVal drilling As B2B6DataProjectSIKB2000Drilling, ByVal layer As B2B6DataProjectSIKB2000DrillingBentonietLayer)
    layer.ID = 1
    layer.DepthTop = drilling.DepthBentonietTop : layer.DepthBottom = drilling.DepthBentonietBottom
    DrillingHelpers.MarkDataChanged()
  End Sub

  ''' <summary>
  ''' Same pattern as FillGaugeTube. A depth equal to one decoded marker becomes a decoded default;
  ''' any other value is copied.
  ''' </summary>
  Private Sub FillFilterShingleLayer(ByVal drilling As B2B6DataProjectSIKB2000Drilling, ByVal layer As B2B6DataProjectSIKB2000DrillingFilterShingleLayer)
    layer.ID = 1
    If drilling.DepthFilterSingleTop = Global.Resources.StringDecoder3.GetString(1261222982) Then
      layer.DepthTop = StringDecryptor.DecodeString(1261222978)
    Else
      layer.DepthTop = drilling.DepthFilterSingleTop
    End If
    If drilling.DepthFilterSingleBottom = Global.Resources.StringDecoder3.GetString(1261222982) Then
      layer.DepthBottom = StringDecryptor.DecodeString(1261222978)
    Else
      layer.DepthBottom = drilling.DepthFilterSingleBottom
    End If
    DrillingHelpers.MarkDataChanged()
  End Sub

  ''' <summary>
  ''' Also drops GroundWaterSamples, so after step four a converted drilling keeps its samples only
  ''' under its gauge tube. A drilling that got no tube loses them.
  ''' </summary>
  Private Sub ClearLegacyFields(ByVal drilling As B2B6DataProjectSIKB2000Drilling)
    drilling.GaugeTubeTopRelatedToSurfaceLevel = Nothing
    drilling.DepthFilterTop = Nothing
    drilling.DepthFilterBottom = Nothing
    drilling.DepthBentonietTop = Nothing
    drilling.DepthBentonietBottom = Nothing
    drilling.DepthFilterSingleTop = Nothing
    drilling.DepthFilterSingleBottom = Nothing
    drilling.GroundWaterSamples = Nothing
    DrillingHelpers.MarkDataChanged()
  End Sub

  ''' <summary>
  ''' Gives lab orders consecutive IDs from 1 across all projects, not per project. With two orders
  ''' in the first project and three in the second, the IDs become 1,2 and 3,4,5. Projects without
  ''' an order list use no numbers.
  ''' </summary>
  Private Sub RenumberLabOrders(ByVal data As B2B6Data)
    If data Is Nothing Then Exit Sub
    If data.Projects IsNot Nothing Then
      Dim orderCounter As Integer = 0
      For Each project As B2B6DataProject In data.Projects
        If project.GeneratedPreparedSIKBLabOrders IsNot Nothing Then
          For Each labOrder As B2B6DataProjectGeneratedPreparedSIKBLabOrder In project.GeneratedPreparedSIKBLabOrders
            orderCounter += 1
            labOrder.ID = orderCounter
          Next
        End If
      Next
    End If
  End Sub

  ''' <summary>
  ''' Runs Trim on TransportedToLab for every barcode sample reachable in the data. That covers
  ''' individual samples, SIKB1000 batch forms, SIKB2000 groundwater samples (old and gauge-tube),
  ''' drilling levels and their test trenches, and SC540 asbestos materials. Any empty container is
  ''' skipped. The VB Trim function turns a Nothing value into an empty string.
  ''' </summary>
  Private Sub TrimTransportedToLab(ByVal data As B2B6Data)
    If data Is Nothing Then Exit Sub
    If data.Projects Is Nothing Then Exit Sub
    For Each project As B2B6DataProject In data.Projects
      If project.IndividualSamples IsNot Nothing Then
        For Each individualSample As B2B6DataProjectIndividualSample In project.IndividualSamples
          If individualSample.BarcodeSamples IsNot Nothing Then
            For Each individualBarcode As B2B6DataProjectIndividualSampleBarcodeSample In individualSample.BarcodeSamples
              individualBarcode.TransportedToLab = Trim(individualBarcode.TransportedToLab)
            Next
          End If
        Next
      End If
      If project.SIKB1000Batches IsNot Nothing Then
        For Each batch As B2B6DataProjectSIKB1000Batch In project.SIKB1000Batches
          If batch.Form IsNot Nothing Then
            If batch.Form.Samples IsNot Nothing Then
              For Each batchSample As B2B6DataProjectSIKB1000BatchFormSample In batch.Form.Samples
                If batchSample.BarcodeSamples IsNot Nothing Then
                  For Each batchBarcode As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample In batchSample.BarcodeSamples
                    batchBarcode.TransportedToLab = Trim(batchBarcode.TransportedToLab)
                  Next
                End If
              Next
            End If
          End If
        Next
      End If
      If project.SIKB2000Drillings IsNot Nothing Then
        For Each drilling As B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings
          ' For drillings converted in step four this list was set to Nothing, so their barcodes
          ' are reached only through the gauge-tube loop below.
          If drilling.GroundWaterSamples IsNot Nothing Then
            For Each groundWaterSample As B2B6DataProjectSIKB2000DrillingGroundWaterSample In drilling.GroundWaterSamples
              If groundWaterSample.BarcodeSamples IsNot Nothing Then
                For Each groundWaterBarcode As B2B6DataProjectSIKB2000DrillingGroundWaterSampleBarcodeSample In groundWaterSample.BarcodeSamples
                  groundWaterBarcode.TransportedToLab = Trim(groundWaterBarcode.TransportedToLab)
                Next
              End If
            Next
          End If
          If drilling.GaugeTubes IsNot Nothing Then
            For Each gaugeTube As B2B6DataProjectSIKB2000DrillingGaugeTube In drilling.GaugeTubes
              If gaugeTube.GroundWaterSamples IsNot Nothing Then
                For Each tubeSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample In gaugeTube.GroundWaterSamples
                  If tubeSample.BarcodeSamples IsNot Nothing Then
                    For Each tubeBarcode As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample In tubeSample.BarcodeSamples
                      tubeBarcode.TransportedToLab = Trim(tubeBarcode.TransportedToLab)
                    Next
                  End If
                Next
              End If
            Next
          End If
          If drilling.DrillingLevels IsNot Nothing Then
            For Each level As B2B6DataProjectSIKB2000DrillingDrillingLevel In drilling.DrillingLevels
              If level.BarcodeSamples IsNot Nothing Then
                For Each levelBarcode As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample In level.BarcodeSamples
                  levelBarcode.TransportedToLab = Trim(levelBarcode.TransportedToLab)
                Next
              End If
              ' A level's test trench has its own barcode list, separate from the level's, and is
              ' trimmed on its own.
              If level.TestTrench IsNot Nothing Then
                If level.TestTrench.BarcodeSamples IsNot Nothing Then
                  For Each trenchBarcode As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample In level.TestTrench.BarcodeSamples
                    trenchBarcode.TransportedToLab = Trim(trenchBarcode.TransportedToLab)
                  Next
                End If
              End If
            Next
          End If
        Next
      End If
      If project.SC540AsbestosInspections IsNot Nothing Then
        For Each inspection As B2B6DataProjectSC540AsbestosInspection In project.SC540AsbestosInspections
          If inspection.Spaces IsNot Nothing Then
            For Each space As B2B6DataProjectSC540AsbestosInspectionSpace In inspection.Spaces
              If space.Materials IsNot Nothing Then
                For Each material As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial In space.Materials
                  ' The empty Then branch just skips materials that have no barcode list.
                  If material.BarcodeSamples Is Nothing Then
                  Else
                    For Each materialBarcode As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample In material.BarcodeSamples
                      materialBarcode.TransportedToLab = Trim(materialBarcode.TransportedToLab)
                    Next
                  End If
                Next
              End If
            Next
          End If
        Next
      End If
    Next
  End Sub

#End Region

End Module
End Namespace

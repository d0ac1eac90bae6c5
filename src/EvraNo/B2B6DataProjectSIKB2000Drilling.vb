Imports System.Xml.Serialization
Imports [Shared]

Namespace EvraNo
''' <summary>
''' Holds one drilling as a record for System.Xml.Serialization. Its text fields become child
''' elements, and ID, IdCreationDate and HandheldEditLock become attributes on the drilling element.
''' Five arrays hold the nested ground water samples, filter shingle layers, bentoniet layers, gauge
''' tubes and drilling levels. Every measurement, coordinate and depth is kept as a string exactly
''' as entered, so nothing here parses or range-checks values. The Add and Delete methods rebuild
''' those arrays so each one is either Nothing or non-empty, and they call
''' DrillingHelpers.MarkDataChanged only when asked to and only while
''' SharedState.blnCurrentDataChanged is still False.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKB2000Drilling
    ''' <summary>
    ''' The first and second sample taker each have a name, a company and a certificates field.
    ''' These belong to the drilling itself; AddDrillingLevel fills the same-named fields on each
    ''' level, not these.
    ''' </summary>
    Private sampletaker1Field As String
    
    Private companySampletaker1Field As String
    
    Private certificatesSampletaker1Field As String
    
    Private sampletaker2Field As String
    
    Private companySampletaker2Field As String
    
    Private certificatesSampletaker2Field As String
    
    Private drillingNameField As String
    
    Private referenceSurfaceField As String
    
    Private surfaceTypeField As String
    
    Private surfaceLevelField As String
    
    Private gaugeTubeTopRelatedToSurfaceLevelField As String
    
    ''' <summary>
    ''' GPS calibration data: a point ID, start and end times of the validation measurement, and the
    ''' latitude and longitude measured at its start and end, all kept as plain text.
    ''' </summary>
    Private gPSCalibrationPointIDField As String
    
    Private gPSValidationMeasuringStartTimeField As String
    
    Private gPSValidationMeasuringEndTimeField As String
    
    Private gPSCalibrationPointStartMeasuredLattitudeField As String
    
    Private gPSCalibrationPointStartMeasuredLongitudeField As String
    
    Private gPSCalibrationPointEndMeasuredLattitudeField As String
    
    Private gPSCalibrationPointEndMeasuredLongitudeField As String
    
    Private gPSMeasuringTimeField As String
    
    ''' <summary>
    ''' The drilling's own position, kept both as latitude, longitude and altitude and as grid
    ''' northing and easting. Nothing here converts one form into the other or checks that they
    ''' agree.
    ''' </summary>
    Private lattitudeField As String
    
    Private longitudeField As String
    
    Private altitudeField As String
    
    Private gridField As String
    
    ''' <summary>
    ''' The name is spelled Norhting here and in its property, so the XML element carries that same
    ''' spelling.
    ''' </summary>
    Private norhtingField As String
    
    Private eastingField As String
    
    ''' <summary>
    ''' Depth pairs for the filter, bentoniet, casing and single filter sections are separate
    ''' strings. Nothing in this class checks that a top is above its bottom.
    ''' </summary>
    Private depthFilterTopField As String
    
    Private depthFilterBottomField As String
    
    Private depthBentonietTopField As String
    
    Private depthBentonietBottomField As String
    
    Private depthCasingTopField As String
    
    Private depthCasingBottomField As String
    
    Private depthFilterSingleTopField As String
    
    Private depthFilterSingleBottomField As String
    
    Private usedWorkingWaterField As String
    
    Private eCField As String
    
    Private eCUnitField As String
    
    Private depthGroundWaterLevelField As String
    
    ''' <summary>
    ''' Each of the five collections is either Nothing or holds at least one item after any Add or
    ''' Delete here. A Nothing array writes no wrapper element when serialized.
    ''' </summary>
    Private groundWaterSamplesField() As B2B6DataProjectSIKB2000DrillingGroundWaterSample
    
    Private filterShingleLayersField() As B2B6DataProjectSIKB2000DrillingFilterShingleLayer
    
    Private bentonietLayersField() As B2B6DataProjectSIKB2000DrillingBentonietLayer
    
    Private gaugeTubesField() As B2B6DataProjectSIKB2000DrillingGaugeTube
    
    Private drillingLevelsField() As B2B6DataProjectSIKB2000DrillingDrillingLevel
    
    ''' <summary>
    ''' An Integer, so it reads 0 until it is set, and it is always written as an attribute, even
    ''' when it is 0.
    ''' </summary>
    Private idField As Integer
    
    Private idCreationDateField As String
    
    Private handheldEditLockField As String
    
    Public Property Sampletaker1() As String
        Get
            Return Me.sampletaker1Field
        End Get
        Set
            Me.sampletaker1Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker1() As String
        Get
            Return Me.companySampletaker1Field
        End Get
        Set
            Me.companySampletaker1Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker1() As String
        Get
            Return Me.certificatesSampletaker1Field
        End Get
        Set
            Me.certificatesSampletaker1Field = value
        End Set
    End Property
    
    Public Property Sampletaker2() As String
        Get
            Return Me.sampletaker2Field
        End Get
        Set
            Me.sampletaker2Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker2() As String
        Get
            Return Me.companySampletaker2Field
        End Get
        Set
            Me.companySampletaker2Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker2() As String
        Get
            Return Me.certificatesSampletaker2Field
        End Get
        Set
            Me.certificatesSampletaker2Field = value
        End Set
    End Property
    
    Public Property DrillingName() As String
        Get
            Return Me.drillingNameField
        End Get
        Set
            Me.drillingNameField = value
        End Set
    End Property
    
    Public Property ReferenceSurface() As String
        Get
            Return Me.referenceSurfaceField
        End Get
        Set
            Me.referenceSurfaceField = value
        End Set
    End Property
    
    Public Property SurfaceType() As String
        Get
            Return Me.surfaceTypeField
        End Get
        Set
            Me.surfaceTypeField = value
        End Set
    End Property
    
    Public Property SurfaceLevel() As String
        Get
            Return Me.surfaceLevelField
        End Get
        Set
            Me.surfaceLevelField = value
        End Set
    End Property
    
    Public Property GaugeTubeTopRelatedToSurfaceLevel() As String
        Get
            Return Me.gaugeTubeTopRelatedToSurfaceLevelField
        End Get
        Set
            Me.gaugeTubeTopRelatedToSurfaceLevelField = value
        End Set
    End Property
    
    Public Property GPSCalibrationPointID() As String
        Get
            Return Me.gPSCalibrationPointIDField
        End Get
        Set
            Me.gPSCalibrationPointIDField = value
        End Set
    End Property
    
    Public Property GPSValidationMeasuringStartTime() As String
        Get
            Return Me.gPSValidationMeasuringStartTimeField
        End Get
        Set
            Me.gPSValidationMeasuringStartTimeField = value
        End Set
    End Property
    
    Public Property GPSValidationMeasuringEndTime() As String
        Get
            Return Me.gPSValidationMeasuringEndTimeField
        End Get
        Set
            Me.gPSValidationMeasuringEndTimeField = value
        End Set
    End Property
    
    Public Property GPSCalibrationPointStartMeasuredLattitude() As String
        Get
            Return Me.gPSCalibrationPointStartMeasuredLattitudeField
        End Get
        Set
            Me.gPSCalibrationPointStartMeasuredLattitudeField = value
        End Set
    End Property
    
    Public Property GPSCalibrationPointStartMeasuredLongitude() As String
        Get
            Return Me.gPSCalibrationPointStartMeasuredLongitudeField
        End Get
        Set
            Me.gPSCalibrationPointStartMeasuredLongitudeField = value
        End Set
    End Property
    
    Public Property GPSCalibrationPointEndMeasuredLattitude() As String
        Get
            Return Me.gPSCalibrationPointEndMeasuredLattitudeField
        End Get
        Set
            Me.gPSCalibrationPointEndMeasuredLattitudeField = value
        End Set
    End Property
    
    Public Property GPSCalibrationPointEndMeasuredLongitude() As String
        Get
            Return Me.gPSCalibrationPointEndMeasuredLongitudeField
        End Get
        Set
            Me.gPSCalibrationPointEndMeasuredLongitudeField = value
        End Set
    End Property
    
    Public Property GPSMeasuringTime() As String
        Get
            Return Me.gPSMeasuringTimeField
        End Get
        Set
            Me.gPSMeasuringTimeField = value
        End Set
    End Property
    
    Public Property Lattitude() As String
        Get
            Return Me.lattitudeField
        End Get
        Set
            Me.lattitudeField = value
        End Set
    End Property
    
    Public Property Longitude() As String
        Get
            Return Me.longitudeField
        End Get
        Set
            Me.longitudeField = value
        End Set
    End Property
    
    Public Property Altitude() As String
        Get
            Return Me.altitudeField
        End Get
        Set
            Me.altitudeField = value
        End Set
    End Property
    
    Public Property Grid() As String
        Get
            Return Me.gridField
        End Get
        Set
            Me.gridField = value
        End Set
    End Property
    
    Public Property Norhting() As String
        Get
            Return Me.norhtingField
        End Get
        Set
            Me.norhtingField = value
        End Set
    End Property
    
    Public Property Easting() As String
        Get
            Return Me.eastingField
        End Get
        Set
            Me.eastingField = value
        End Set
    End Property
    
    Public Property DepthFilterTop() As String
        Get
            Return Me.depthFilterTopField
        End Get
        Set
            Me.depthFilterTopField = value
        End Set
    End Property
    
    Public Property DepthFilterBottom() As String
        Get
            Return Me.depthFilterBottomField
        End Get
        Set
            Me.depthFilterBottomField = value
        End Set
    End Property
    
    Public Property DepthBentonietTop() As String
        Get
            Return Me.depthBentonietTopField
        End Get
        Set
            Me.depthBentonietTopField = value
        End Set
    End Property
    
    Public Property DepthBentonietBottom() As String
        Get
            Return Me.depthBentonietBottomField
        End Get
        Set
            Me.depthBentonietBottomField = value
        End Set
    End Property
    
    Public Property DepthCasingTop() As String
        Get
            Return Me.depthCasingTopField
        End Get
        Set
            Me.depthCasingTopField = value
        End Set
    End Property
    
    Public Property DepthCasingBottom() As String
        Get
            Return Me.depthCasingBottomField
        End Get
        Set
            Me.depthCasingBottomField = value
        End Set
    End Property
    
    Public Property DepthFilterSingleTop() As String
        Get
            Return Me.depthFilterSingleTopField
        End Get
        Set
            Me.depthFilterSingleTopField = value
        End Set
    End Property
    
    Public Property DepthFilterSingleBottom() As String
        Get
            Return Me.depthFilterSingleBottomField
        End Get
        Set
            Me.depthFilterSingleBottomField = value
        End Set
    End Property
    
    Public Property UsedWorkingWater() As String
        Get
            Return Me.usedWorkingWaterField
        End Get
        Set
            Me.usedWorkingWaterField = value
        End Set
    End Property
    
    Public Property EC() As String
        Get
            Return Me.eCField
        End Get
        Set
            Me.eCField = value
        End Set
    End Property
    
    Public Property ECUnit() As String
        Get
            Return Me.eCUnitField
        End Get
        Set
            Me.eCUnitField = value
        End Set
    End Property
    
    Public Property DepthGroundWaterLevel() As String
        Get
            Return Me.depthGroundWaterLevelField
        End Get
        Set
            Me.depthGroundWaterLevelField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The array is written as a GroundWaterSamples wrapper element with one GroundWaterSample
    ''' child per entry. The four array properties below follow the same pattern with their own item
    ''' names.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("GroundWaterSample", IsNullable:=false)>  _
    Public Property GroundWaterSamples() As B2B6DataProjectSIKB2000DrillingGroundWaterSample()
        Get
            Return Me.groundWaterSamplesField
        End Get
        Set
            Me.groundWaterSamplesField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("FilterShingleLayer", IsNullable:=false)>  _
    Public Property FilterShingleLayers() As B2B6DataProjectSIKB2000DrillingFilterShingleLayer()
        Get
            Return Me.filterShingleLayersField
        End Get
        Set
            Me.filterShingleLayersField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("BentonietLayer", IsNullable:=false)>  _
    Public Property BentonietLayers() As B2B6DataProjectSIKB2000DrillingBentonietLayer()
        Get
            Return Me.bentonietLayersField
        End Get
        Set
            Me.bentonietLayersField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("GaugeTube", IsNullable:=false)>  _
    Public Property GaugeTubes() As B2B6DataProjectSIKB2000DrillingGaugeTube()
        Get
            Return Me.gaugeTubesField
        End Get
        Set
            Me.gaugeTubesField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("DrillingLevel", IsNullable:=false)>  _
    Public Property DrillingLevels() As B2B6DataProjectSIKB2000DrillingDrillingLevel()
        Get
            Return Me.drillingLevelsField
        End Get
        Set
            Me.drillingLevelsField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written as an XML attribute of the drilling element rather than as a child element;
    ''' IdCreationDate and HandheldEditLock are handled the same way.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IdCreationDate() As String
        Get
            Return Me.idCreationDateField
        End Get
        Set
            Me.idCreationDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property HandheldEditLock() As String
        Get
            Return Me.handheldEditLockField
        End Get
        Set
            Me.handheldEditLockField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Appends a drilling level after stamping its creation time and filling default sample takers.
    ''' blnDataChange decides whether this append may flag the shared changed state.
    ''' </summary>
    Public Sub AddDrillingLevel(ByVal DrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel, ByVal blnDataChange As Boolean)
        Dim tmpDrillingLevels() As B2B6DataProjectSIKB2000DrillingDrillingLevel
        ' The creation time is overwritten on every call, so a level that is added again gets a
        ' new IdCreationDate.
        If DrillingLevel Is Nothing = False Then
            DrillingLevel.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
            ' Sample taker 1 is replaced only when its name equals the decoded constant. The name,
            ' company and certificates are then copied from row 1, columns 1 to 3, of
            ' SharedState.strMonsternemersArray.
            If DrillingLevel.Sampletaker1 = StringDecoder3.DecodeString(490695052) Then
                DrillingLevel.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                DrillingLevel.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                DrillingLevel.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' Both comparisons must hold: the level's Sampletaker2 must match its decoded
            ' constant, and row 11, column 1 of strMonsternemersArray must match another decoded
            ' constant. Only then is row 2 copied into sample taker 2.
            If DrillingLevel.Sampletaker2 = Global.Resources.CharTable.Decrypt(1261222980) And SharedState.strMonsternemersArray(11, 1) = StringDecoder.Decode(490695049) Then
                ' These assignments change the caller's own object, because the level is a
                ' reference type and the same instance is stored below.
                DrillingLevel.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                DrillingLevel.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                DrillingLevel.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If
        ' An absent list starts as a one-slot array, whose single index 0 receives the new level.
        If DrillingLevels Is Nothing = True Then
            ReDim DrillingLevels(0)
        Else
            tmpDrillingLevels = DrillingLevels
            ' The array grows by one slot. With three levels, UBound is 2, ReDim Preserve resizes
            ' it to upper bound 3, and the new level goes into index 3.
            ReDim Preserve tmpDrillingLevels(UBound(DrillingLevels) + 1)
            DrillingLevels = tmpDrillingLevels
        End If
        ' The new entry always goes last, so levels keep the order in which they were added.
        DrillingLevels(UBound(DrillingLevels)) = DrillingLevel
        ' The helper is called only on the first change, so repeated edits skip it while the flag
        ' is already True. Passing False for blnDataChange leaves the state untouched, for example
        ' while data is loaded.
        If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub
    
    ''' <summary>
    ''' Removes a level by object identity and leaves DrillingLevels as Nothing once the last level
    ''' is gone.
    ''' </summary>
    Public Sub DeleteDrillingLevel(ByVal DrillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel, ByVal blnDataChange As Boolean)
        If DrillingLevel Is Nothing = False Then
            ' Is compares references, so a different level object with equal contents is kept.
            ' Removing B from A, B, C gives A, C, and if the same object appears twice, both
            ' copies are removed.
            DrillingLevels = DrillingLevels.Where(Function(level) Not (level Is DrillingLevel)).ToArray
            ' An empty result is turned back into Nothing to keep the rule that a list is either
            ' Nothing or non-empty.
            If DrillingLevels.Length = 0 Then
                DrillingLevels = Nothing
            End If
            ' The changed flag is set only when the level argument is not Nothing, so passing
            ' Nothing changes neither the list nor the flag.
            If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
                DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Appends a filter shingle layer without stamping it or filling any defaults, then optionally
    ''' flags the change as AddDrillingLevel does.
    ''' </summary>
    Public Sub AddFilterShingleLayer(ByVal fslayer As B2B6DataProjectSIKB2000DrillingFilterShingleLayer, ByVal blnDataChange As Boolean)
        Dim tmpFilterShingleLayers() As B2B6DataProjectSIKB2000DrillingFilterShingleLayer
        ' On this single line, everything after Else, including the statements joined by colons,
        ' runs only when the array already exists. It grows the array by one slot, just as
        ' AddDrillingLevel does.
        If FilterShingleLayers Is Nothing = True Then ReDim FilterShingleLayers(0) Else tmpFilterShingleLayers = FilterShingleLayers : ReDim Preserve tmpFilterShingleLayers(UBound(FilterShingleLayers) + 1) : FilterShingleLayers = tmpFilterShingleLayers
        ' The layer is stored even if it is Nothing, because this method does no null check.
        FilterShingleLayers(UBound(FilterShingleLayers)) = fslayer
        If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub
    
    ''' <summary>
    ''' Removes a filter shingle layer by building a new array from every entry that is not the
    ''' given object.
    ''' </summary>
    Public Sub DeleteFilterShingleLayer(ByVal fslayer As B2B6DataProjectSIKB2000DrillingFilterShingleLayer, ByVal blnDataChange As Boolean)
        Dim strlayer As B2B6DataProjectSIKB2000DrillingFilterShingleLayer
        Dim tmpFilterShingleLayers() As B2B6DataProjectSIKB2000DrillingFilterShingleLayer
        If fslayer Is Nothing = False Then
            ' The rebuilt array starts as Nothing and is created only when the first kept entry is
            ' found. If nothing is kept, it stays Nothing.
            tmpFilterShingleLayers = Nothing
            For Each strlayer In FilterShingleLayers
                If (strlayer Is fslayer) = False Then
                    ' Each kept entry grows the new array by one slot. Keeping two of three
                    ' entries means one allocation followed by one ReDim Preserve.
                    If tmpFilterShingleLayers Is Nothing = True Then ReDim tmpFilterShingleLayers(0) Else ReDim Preserve tmpFilterShingleLayers(UBound(tmpFilterShingleLayers) + 1)
                    tmpFilterShingleLayers(UBound(tmpFilterShingleLayers)) = strlayer
                End If
            Next
            ' The rebuilt array replaces the old one, so callers holding the old array reference
            ' still see the removed layer.
            FilterShingleLayers = tmpFilterShingleLayers
            If FilterShingleLayers Is Nothing = False Then If FilterShingleLayers.Length = 0 Then FilterShingleLayers = Nothing
            If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
                DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Appends a bentoniet layer using the same grow-by-one pattern as the other Add methods.
    ''' </summary>
    Public Sub AddBentonietLayer(ByVal blayer As B2B6DataProjectSIKB2000DrillingBentonietLayer, ByVal blnDataChange As Boolean)
        Dim tmpBentonietLayers() As B2B6DataProjectSIKB2000DrillingBentonietLayer
        ' With no layers yet, a one-slot array is created; otherwise a copy is grown to UBound +
        ' 1, and the new layer lands at that last index.
        If BentonietLayers Is Nothing = True Then ReDim BentonietLayers(0) Else tmpBentonietLayers = BentonietLayers : ReDim Preserve tmpBentonietLayers(UBound(BentonietLayers) + 1) : BentonietLayers = tmpBentonietLayers
        BentonietLayers(UBound(BentonietLayers)) = blayer
        If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub
    
    ''' <summary>
    ''' Removes a bentoniet layer by identity, rebuilding the array so that it ends up Nothing when
    ''' no layers remain.
    ''' </summary>
    Public Sub DeleteBentonietLayer(ByVal blayer As B2B6DataProjectSIKB2000DrillingBentonietLayer, ByVal blnDataChange As Boolean)
        Dim strlayer As B2B6DataProjectSIKB2000DrillingBentonietLayer
        Dim tmpBentonietLayers() As B2B6DataProjectSIKB2000DrillingBentonietLayer
        If blayer Is Nothing = False Then
            tmpBentonietLayers = Nothing
            ' Only the reference is compared, so a distinct layer with the same DepthTop and
            ' DepthBottom stays in the list.
            For Each strlayer In BentonietLayers
                If (strlayer Is blayer) = False Then
                    If tmpBentonietLayers Is Nothing = True Then ReDim tmpBentonietLayers(0) Else ReDim Preserve tmpBentonietLayers(UBound(tmpBentonietLayers) + 1)
                    tmpBentonietLayers(UBound(tmpBentonietLayers)) = strlayer
                End If
            Next
            ' The rebuilt array becomes the new list. The order of the remaining layers is
            ' unchanged.
            BentonietLayers = tmpBentonietLayers
            If BentonietLayers Is Nothing = False Then If BentonietLayers.Length = 0 Then BentonietLayers = Nothing
            If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
                DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Appends a gauge tube to the end of GaugeTubes and optionally flags the change.
    ''' </summary>
    Public Sub AddGaugeTube(ByVal gtube As B2B6DataProjectSIKB2000DrillingGaugeTube, ByVal blnDataChange As Boolean)
        Dim tmpGaugeTubes() As B2B6DataProjectSIKB2000DrillingGaugeTube
        ' The same single-line grow pattern as the layer methods: a new one-slot array, or a copy
        ' grown by one slot.
        If GaugeTubes Is Nothing = True Then ReDim GaugeTubes(0) Else tmpGaugeTubes = GaugeTubes : ReDim Preserve tmpGaugeTubes(UBound(GaugeTubes) + 1) : GaugeTubes = tmpGaugeTubes
        GaugeTubes(UBound(GaugeTubes)) = gtube
        If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub
    
    ''' <summary>
    ''' Removes a gauge tube by identity, keeping the others in their order and leaving Nothing when
    ''' none remain.
    ''' </summary>
    Public Sub DeleteGaugeTube(ByVal gtube As B2B6DataProjectSIKB2000DrillingGaugeTube, ByVal blnDataChange As Boolean)
        Dim strtube As B2B6DataProjectSIKB2000DrillingGaugeTube
        Dim tmpGaugeTubes() As B2B6DataProjectSIKB2000DrillingGaugeTube
        If gtube Is Nothing = False Then
            tmpGaugeTubes = Nothing
            ' Every entry is visited once, so all references to the same tube are dropped, not
            ' only the first.
            For Each strtube In GaugeTubes
                If (strtube Is gtube) = False Then
                    If tmpGaugeTubes Is Nothing = True Then ReDim tmpGaugeTubes(0) Else ReDim Preserve tmpGaugeTubes(UBound(tmpGaugeTubes) + 1)
                    tmpGaugeTubes(UBound(tmpGaugeTubes)) = strtube
                End If
            Next
            GaugeTubes = tmpGaugeTubes
            If GaugeTubes Is Nothing = False Then If GaugeTubes.Length = 0 Then GaugeTubes = Nothing
            If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
                DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub
End Class

''' <summary>
''' Record for one bentoniet layer, held in BentonietLayers: a top and a bottom depth stored as
''' text, plus an integer ID attribute.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKB2000DrillingBentonietLayer
    ''' <summary>
    ''' The depths are free text, and nothing here checks that DepthTop lies above DepthBottom.
    ''' </summary>
    Private depthTopField As String
    
    Private depthBottomField As String
    
    Private idField As Integer
    
    Public Property DepthTop() As String
        Get
            Return Me.depthTopField
        End Get
        Set
            Me.depthTopField = value
        End Set
    End Property
    
    Public Property DepthBottom() As String
        Get
            Return Me.depthBottomField
        End Get
        Set
            Me.depthBottomField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The ID is written as an attribute of the layer element. Because it is an Integer, it is
    ''' always written, even when left at 0.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
End Class

End Namespace

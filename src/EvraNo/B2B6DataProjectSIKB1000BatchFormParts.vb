Imports [Shared]

Namespace EvraNo

''' <summary>
''' Holds the batch definition values. Every field is a plain string, so depths, density and Debiet
''' are stored as text, and any numeric parsing or checking happens in the callers. XmlType with
''' AnonymousType set means the type has no named schema type of its own. It is written under the
''' B2B namespace as the element of whatever property holds it.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
<System.Diagnostics.DebuggerStepThrough()> _
Public Class B2B6DataProjectSIKB1000BatchFormDefinition

    Private securityLevelField As String

    Private materialField As String

    Private volumeSituationField As String

    Private protocolField As String

    Private methodField As String

    ''' <summary>
    ''' DepthTop and DepthBottom are independent strings. Nothing here checks that either parses as
    ''' a number or that top lies above bottom.
    ''' </summary>
    Private depthTopField As String

    Private depthBottomField As String

    Private maxDensityField As String

    Private debietField As String

    ''' <summary>
    ''' Each property in these classes only reads or writes its backing field, with no validation,
    ''' conversion or change notification. Setting them never flags the form as changed; only the
    ''' barcode methods further down call MarkDataChanged.
    ''' </summary>
    Public Property SecurityLevel() As String
        Get
            Return Me.securityLevelField
        End Get
        Set(ByVal value As String)
            Me.securityLevelField = value
        End Set
    End Property

    Public Property Material() As String
        Get
            Return Me.materialField
        End Get
        Set(ByVal value As String)
            Me.materialField = value
        End Set
    End Property

    Public Property VolumeSituation() As String
        Get
            Return Me.volumeSituationField
        End Get
        Set(ByVal value As String)
            Me.volumeSituationField = value
        End Set
    End Property

    Public Property Protocol() As String
        Get
            Return Me.protocolField
        End Get
        Set(ByVal value As String)
            Me.protocolField = value
        End Set
    End Property

    Public Property Method() As String
        Get
            Return Me.methodField
        End Get
        Set(ByVal value As String)
            Me.methodField = value
        End Set
    End Property

    Public Property DepthTop() As String
        Get
            Return Me.depthTopField
        End Get
        Set(ByVal value As String)
            Me.depthTopField = value
        End Set
    End Property

    Public Property DepthBottom() As String
        Get
            Return Me.depthBottomField
        End Get
        Set(ByVal value As String)
            Me.depthBottomField = value
        End Set
    End Property

    Public Property MaxDensity() As String
        Get
            Return Me.maxDensityField
        End Get
        Set(ByVal value As String)
            Me.maxDensityField = value
        End Set
    End Property

    Public Property Debiet() As String
        Get
            Return Me.debietField
        End Get
        Set(ByVal value As String)
            Me.debietField = value
        End Set
    End Property
End Class


''' <summary>
''' Records up to two manual tools and one mechanical tool, each paired with a diameter string. The
''' pairs are matched only by their names, so ManualTool2 goes with ManualToolDiameter2; nothing
''' else ties a diameter to its tool.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
Public Class B2B6DataProjectSIKB1000BatchFormTools
    ''' <summary>
    ''' The first manual tool pair has no numeral suffix and the second uses 2. Any of these strings
    ''' may be Nothing, in which case the serializer writes no element for it.
    ''' </summary>
    Private manualToolField As String

    Private manualToolDiameterField As String

    Private manualTool2Field As String

    Private manualToolDiameter2Field As String

    Private mechanicalToolField As String

    Private mechanicalToolDiameterField As String

    Public Property ManualTool() As String
        Get
            Return Me.manualToolField
        End Get
        Set(ByVal value As String)
            Me.manualToolField = value
        End Set
    End Property

    Public Property ManualToolDiameter() As String
        Get
            Return Me.manualToolDiameterField
        End Get
        Set(ByVal value As String)
            Me.manualToolDiameterField = value
        End Set
    End Property

    Public Property ManualTool2() As String
        Get
            Return Me.manualTool2Field
        End Get
        Set(ByVal value As String)
            Me.manualTool2Field = value
        End Set
    End Property

    Public Property ManualToolDiameter2() As String
        Get
            Return Me.manualToolDiameter2Field
        End Get
        Set(ByVal value As String)
            Me.manualToolDiameter2Field = value
        End Set
    End Property

    Public Property MechanicalTool() As String
        Get
            Return Me.mechanicalToolField
        End Get
        Set(ByVal value As String)
            Me.mechanicalToolField = value
        End Set
    End Property

    Public Property MechanicalToolDiameter() As String
        Get
            Return Me.mechanicalToolDiameterField
        End Get
        Set(ByVal value As String)
            Me.mechanicalToolDiameterField = value
        End Set
    End Property
End Class


''' <summary>
''' One sample of the batch: who took it, its name, size, packing and remark, plus its barcoded
''' containers in BarcodeSamples. ID and IdCreationDate are written as XML attributes of the sample
''' element, and the rest as child elements. BarcodeSamples is a plain array that AddBarcodeSample
''' grows and DeleteBarcodeSample shrinks, and Nothing stands for no barcodes.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
<System.Diagnostics.DebuggerStepThrough()> _
Public Class B2B6DataProjectSIKB1000BatchFormSample

    ''' <summary>
    ''' These sampler fields belong to the sample itself and are separate from the copies on each
    ''' barcode sample. AddBarcodeSample fills only the barcode sample's copies, never these.
    ''' </summary>
    Private sampletaker1Field As String

    Private companySampletaker1Field As String

    Private certificatesSampletaker1Field As String

    Private sampletaker2Field As String

    Private companySampletaker2Field As String

    Private certificatesSampletaker2Field As String

    Private sampleNameField As String

    Private sampleSizeField As String

    Private samplePackingField As String

    Private sampleRemarkField As String

    ''' <summary>
    ''' Nothing when the sample has no barcodes. DeleteBarcodeSample turns an empty result back into
    ''' Nothing, so after a delete a non-Nothing array always holds at least one entry.
    ''' </summary>
    Private barcodeSamplesField() As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample

    ''' <summary>
    ''' Integer, so a sample whose ID was never set is written with ID 0.
    ''' </summary>
    Private iDField As Integer

    ''' <summary>
    ''' Kept as text rather than a DateTime, so its format is whatever the caller stores.
    ''' </summary>
    Private idCreationDateField As String

    Public Property Sampletaker1() As String
        Get
            Return Me.sampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.sampletaker1Field = value
        End Set
    End Property

    Public Property CompanySampletaker1() As String
        Get
            Return Me.companySampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.companySampletaker1Field = value
        End Set
    End Property

    Public Property CertificatesSampletaker1() As String
        Get
            Return Me.certificatesSampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.certificatesSampletaker1Field = value
        End Set
    End Property

    Public Property Sampletaker2() As String
        Get
            Return Me.sampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.sampletaker2Field = value
        End Set
    End Property

    Public Property CompanySampletaker2() As String
        Get
            Return Me.companySampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.companySampletaker2Field = value
        End Set
    End Property

    Public Property CertificatesSampletaker2() As String
        Get
            Return Me.certificatesSampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.certificatesSampletaker2Field = value
        End Set
    End Property

    Public Property SampleName() As String
        Get
            Return Me.sampleNameField
        End Get
        Set(ByVal value As String)
            Me.sampleNameField = value
        End Set
    End Property

    Public Property SampleSize() As String
        Get
            Return Me.sampleSizeField
        End Get
        Set(ByVal value As String)
            Me.sampleSizeField = value
        End Set
    End Property

    Public Property SamplePacking() As String
        Get
            Return Me.samplePackingField
        End Get
        Set(ByVal value As String)
            Me.samplePackingField = value
        End Set
    End Property

    Public Property SampleRemark() As String
        Get
            Return Me.sampleRemarkField
        End Get
        Set(ByVal value As String)
            Me.sampleRemarkField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlArrayItem makes the array a wrapper element with one BarcodeSample child per entry.
    ''' IsNullable False means entries are not written as nil elements.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("BarcodeSample", IsNullable:=False)> _
    Public Property BarcodeSamples() As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample()
        Get
            Return Me.barcodeSamplesField
        End Get
        Set(ByVal value As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample())
            Me.barcodeSamplesField = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized as an attribute on the sample element rather than as a child element.
    ''' IdCreationDate below is written the same way.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.iDField
        End Get
        Set(ByVal value As Integer)
            Me.iDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property IdCreationDate() As String
        Get
            Return Me.idCreationDateField
        End Get
        Set(ByVal value As String)
            Me.idCreationDateField = value
        End Set
    End Property

    ''' <summary>
    ''' Appends a barcode sample after stamping it with the current time and replacing placeholder
    ''' sampler names with entries from SharedState.strMonsternemersArray. The new sample is always
    ''' added last, so earlier entries keep their order. blnDataChange decides whether the addition
    ''' may mark the open data as changed, so a caller can add without flagging a change by passing
    ''' False.
    ''' </summary>
    Public Sub AddBarcodeSample(ByVal BCsmpl As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample, ByVal blnDataChange As Boolean)

        ' The timestamp is always overwritten, so any DateTime the caller set beforehand is lost.
        ' Its text format comes from DrillingHelpers.FormatDateTimeWithSeconds.
        If Not BCsmpl Is Nothing Then
            BCsmpl.DateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
            ' The literal text works as a placeholder. Only a barcode sample whose first sampler
            ' is exactly that string gets row 1 of the array: column 1 as name, column 2 as
            ' company and column 3 as certificates. Any other value is kept as the caller set it.
            If BCsmpl.Sampletaker1 = "Monsternemer 1" Then
                BCsmpl.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                BCsmpl.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                BCsmpl.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' The second sampler is filled from row 2 only when its placeholder is present and the
            ' array's entry at row 11, column 1 equals "Geen". If either test fails, the
            ' placeholder text stays in the barcode sample. VB's And evaluates both comparisons,
            ' so the array must reach at least row 11 whenever this line runs.
            If BCsmpl.Sampletaker2 = "Monsternemer 2" And SharedState.strMonsternemersArray(11, 1) = "Geen" Then
                BCsmpl.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                BCsmpl.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                BCsmpl.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If
        ' An absent list starts as a one-slot array. An existing one is copied into an array one
        ' element longer, so each add costs a copy of all current entries. Example: with three
        ' entries UBound is 2, the ReDim gives indexes 0 to 3, and the new sample lands at index
        ' 3.
        If BarcodeSamples Is Nothing Then
            ReDim BarcodeSamples(0)
        Else
            ReDim Preserve BarcodeSamples(UBound(BarcodeSamples) + 1)
        End If
        ' After either ReDim, UBound is the new last slot, so the new sample is written at the
        ' end.
        BarcodeSamples(UBound(BarcodeSamples)) = BCsmpl
        ' MarkDataChanged is called only when the caller asked for it and
        ' SharedState.blnCurrentDataChanged is not already True. Otherwise the call is skipped.
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()

    End Sub

    ''' <summary>
    ''' Removes a barcode sample by object reference, not by barcode or ID: the list is rebuilt from
    ''' every entry that is not the same instance. A different object with identical values is not
    ''' removed. If the same instance appears more than once, every occurrence goes. Passing Nothing
    ''' returns at once without touching the list or the changed flag.
    ''' </summary>
    Public Sub DeleteBarcodeSample(ByVal BCsample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample, ByVal blnDataChange As Boolean)

        If BCsample Is Nothing OrElse BarcodeSamples Is Nothing Then Exit Sub
        ' Starts as Nothing and becomes an array only when a kept entry is found, so removing the
        ' only entry leaves it Nothing. Example: [A, B, C] minus B gives [A, C]; [A] minus A gives
        ' Nothing.
        Dim newSamples() As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample = Nothing
        For Each sample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample In BarcodeSamples
            If Not sample Is BCsample Then
                If newSamples Is Nothing Then
                    ReDim newSamples(0)
                    newSamples(0) = sample
                Else
                    ' Grows by one for each kept entry, so the remaining samples keep their
                    ' original order.
                    ReDim Preserve newSamples(UBound(newSamples) + 1)
                    newSamples(UBound(newSamples)) = sample
                End If
            End If
        Next
        ' The property is replaced even when the sample was not found. In that case it gets the
        ' same entries in a new array instance.
        Me.BarcodeSamples = newSamples
        ' Keeps the rule that no barcodes is stored as Nothing. AddBarcodeSample relies on this
        ' when it decides whether to start a new array.
        If Me.BarcodeSamples IsNot Nothing AndAlso Me.BarcodeSamples.Length = 0 Then
            Me.BarcodeSamples = Nothing
        End If
        ' Same guard as in AddBarcodeSample. It runs even when nothing was removed, so deleting an
        ' unknown sample with blnDataChange True still calls MarkDataChanged if the shared flag is
        ' False.
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()

    End Sub
End Class

''' <summary>
''' One barcoded container of a sample. It carries its own copy of both samplers' name, company and
''' certificates, which AddBarcodeSample may overwrite from SharedState. The timestamp, matrix,
''' barcode and TransportedToLab are all stored as text. Only ID is an XML attribute; everything
''' else is a child element.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
Public Class B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample

    ''' <summary>
    ''' When the sample is added through AddBarcodeSample, this holds the text from
    ''' DrillingHelpers.FormatDateTimeWithSeconds. As a string, it is never parsed or checked here.
    ''' </summary>
    Private dateTimeField As String

    Private matrixField As String

    Private barcodeField As String

    Private sampletaker1Field As String

    Private companySampletaker1Field As String

    Private certificatesSampletaker1Field As String

    Private sampletaker2Field As String

    Private companySampletaker2Field As String

    Private certificatesSampletaker2Field As String

    ''' <summary>
    ''' Kept as a string rather than a Boolean, so whatever text the caller stores is written to the
    ''' XML unchanged.
    ''' </summary>
    Private transportedToLabField As String

    Private iDField As Integer

    Public Property DateTime() As String
        Get
            Return Me.dateTimeField
        End Get
        Set(ByVal value As String)
            Me.dateTimeField = value
        End Set
    End Property

    Public Property Matrix() As String
        Get
            Return Me.matrixField
        End Get
        Set(ByVal value As String)
            Me.matrixField = value
        End Set
    End Property

    Public Property Barcode() As String
        Get
            Return Me.barcodeField
        End Get
        Set(ByVal value As String)
            Me.barcodeField = value
        End Set
    End Property

    Public Property Sampletaker1() As String
        Get
            Return Me.sampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.sampletaker1Field = value
        End Set
    End Property

    Public Property CompanySampletaker1() As String
        Get
            Return Me.companySampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.companySampletaker1Field = value
        End Set
    End Property

    Public Property CertificatesSampletaker1() As String
        Get
            Return Me.certificatesSampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.certificatesSampletaker1Field = value
        End Set
    End Property

    Public Property Sampletaker2() As String
        Get
            Return Me.sampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.sampletaker2Field = value
        End Set
    End Property

    Public Property CompanySampletaker2() As String
        Get
            Return Me.companySampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.companySampletaker2Field = value
        End Set
    End Property

    Public Property CertificatesSampletaker2() As String
        Get
            Return Me.certificatesSampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.certificatesSampletaker2Field = value
        End Set
    End Property

    Public Property TransportedToLab() As String
        Get
            Return Me.transportedToLabField
        End Get
        Set(ByVal value As String)
            Me.transportedToLabField = value
        End Set
    End Property

    ''' <summary>
    ''' Integer attribute, so a barcode sample that was never given an ID is written with ID 0.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.iDField
        End Get
        Set(ByVal value As Integer)
            Me.iDField = value
        End Set
    End Property
End Class

''' <summary>
''' Sieve test results for the batch. Masses, volume, diameters, the three mass fractions and the
''' D95 values are all strings, so no arithmetic or range checks happen here. Any relation between
''' the fractions, or between D95Status and D95, is left to the code that fills them.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
<System.Diagnostics.DebuggerStepThrough()> _
Public Class B2B6DataProjectSIKB1000BatchFormSieveTest

    Private grappingsForSieveTestField As String

    Private diameterDrillGrabField As String

    Private massSieveSampleField As String

    Private fictitiousVolumeSieveSampleField As String

    Private sieve1DiameterField As String

    ''' <summary>
    ''' Each fraction is a separate field for the fixed threshold in its name. Sieve1Diameter is
    ''' stored on its own and is not tied to these fields here.
    ''' </summary>
    Private massFractionGT8mmField As String

    Private massFractionGT16mmField As String

    Private massFractionGT40mmField As String

    Private diameterBiggestParticleField As String

    Private d95StatusField As String

    Private d95Field As String

    Public Property GrappingsForSieveTest() As String
        Get
            Return Me.grappingsForSieveTestField
        End Get
        Set(ByVal value As String)
            Me.grappingsForSieveTestField = value
        End Set
    End Property

    Public Property DiameterDrillGrab() As String
        Get
            Return Me.diameterDrillGrabField
        End Get
        Set(ByVal value As String)
            Me.diameterDrillGrabField = value
        End Set
    End Property

    Public Property MassSieveSample() As String
        Get
            Return Me.massSieveSampleField
        End Get
        Set(ByVal value As String)
            Me.massSieveSampleField = value
        End Set
    End Property

    Public Property FictitiousVolumeSieveSample() As String
        Get
            Return Me.fictitiousVolumeSieveSampleField
        End Get
        Set(ByVal value As String)
            Me.fictitiousVolumeSieveSampleField = value
        End Set
    End Property

    Public Property Sieve1Diameter() As String
        Get
            Return Me.sieve1DiameterField
        End Get
        Set(ByVal value As String)
            Me.sieve1DiameterField = value
        End Set
    End Property

    Public Property MassFractionGT8mm() As String
        Get
            Return Me.massFractionGT8mmField
        End Get
        Set(ByVal value As String)
            Me.massFractionGT8mmField = value
        End Set
    End Property

    Public Property MassFractionGT16mm() As String
        Get
            Return Me.massFractionGT16mmField
        End Get
        Set(ByVal value As String)
            Me.massFractionGT16mmField = value
        End Set
    End Property

    Public Property MassFractionGT40mm() As String
        Get
            Return Me.massFractionGT40mmField
        End Get
        Set(ByVal value As String)
            Me.massFractionGT40mmField = value
        End Set
    End Property

    Public Property DiameterBiggestParticle() As String
        Get
            Return Me.diameterBiggestParticleField
        End Get
        Set(ByVal value As String)
            Me.diameterBiggestParticleField = value
        End Set
    End Property

    Public Property D95Status() As String
        Get
            Return Me.d95StatusField
        End Get
        Set(ByVal value As String)
            Me.d95StatusField = value
        End Set
    End Property

    Public Property D95() As String
        Get
            Return Me.d95Field
        End Get
        Set(ByVal value As String)
            Me.d95Field = value
        End Set
    End Property
End Class

''' <summary>
''' One addition mixed into the batch material, with its name, lower limit and percentage as text
''' and an integer ID written as an XML attribute. Nothing here checks that the percentage or the
''' lower limit lies in any range.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
<System.Diagnostics.DebuggerStepThrough()> _
Public Class B2B6DataProjectSIKB1000BatchFormMixedInAddition

    Private mixedInAdditionNameField As String

    Private lowerLimitField As String

    Private percentageField As String

    Private iDField As Integer

    Public Property MixedInAdditionName() As String
        Get
            Return Me.mixedInAdditionNameField
        End Get
        Set(ByVal value As String)
            Me.mixedInAdditionNameField = value
        End Set
    End Property

    Public Property LowerLimit() As String
        Get
            Return Me.lowerLimitField
        End Get
        Set(ByVal value As String)
            Me.lowerLimitField = value
        End Set
    End Property

    Public Property Percentage() As String
        Get
            Return Me.percentageField
        End Get
        Set(ByVal value As String)
            Me.percentageField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.iDField
        End Get
        Set(ByVal value As Integer)
            Me.iDField = value
        End Set
    End Property
End Class

''' <summary>
''' Links the batch to a level list. LevelListID is a string reference, while ID is this link
''' entry's own integer attribute. The two are distinct, and nothing here resolves the reference.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
Public Class B2B6DataProjectSIKB1000BatchFormBatchLevelList
    Private levelListIDField As String

    Private iDField As Integer

    Public Property LevelListID() As String
        Get
            Return Me.levelListIDField
        End Get
        Set(ByVal value As String)
            Me.levelListIDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.iDField
        End Get
        Set(ByVal value As Integer)
            Me.iDField = value
        End Set
    End Property
End Class

''' <summary>
''' Same link pattern as the level list entry. SIKB2000DrillingID holds the referenced drilling's
''' identifier as a string, and ID numbers this link entry.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
<System.Diagnostics.DebuggerStepThrough()> _
Public Class B2B6DataProjectSIKB1000BatchFormBatchDrilling
    Private sIKB2000DrillingIDField As String

    Private iDField As Integer

    Public Property SIKB2000DrillingID() As String
        Get
            Return Me.sIKB2000DrillingIDField
        End Get
        Set(ByVal value As String)
            Me.sIKB2000DrillingIDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.iDField
        End Get
        Set(ByVal value As Integer)
            Me.iDField = value
        End Set
    End Property
End Class

''' <summary>
''' Same link pattern again, here referring to a GPS series measurement by its string identifier. ID
''' is the link entry's own number.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
<System.Diagnostics.DebuggerStepThrough()> _
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
Public Class B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement
    Private gpsSeriesMeasurementIDField As String

    Private iDField As Integer

    Public Property GpsSeriesMeasurementID() As String
        Get
            Return Me.gpsSeriesMeasurementIDField
        End Get
        Set(ByVal value As String)
            Me.gpsSeriesMeasurementIDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.iDField
        End Get
        Set(ByVal value As Integer)
            Me.iDField = value
        End Set
    End Property
End Class

''' <summary>
''' Same link pattern, referring to a groundwork volume measurement by its string identifier, with
''' ID numbering the link entry.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
<System.Diagnostics.DebuggerStepThrough()> _
Public Class B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement

    Private groundworkVolumeMeasurementIDField As String

    Private iDField As Integer

    Public Property GroundworkVolumeMeasurementID() As String
        Get
            Return Me.groundworkVolumeMeasurementIDField
        End Get
        Set(ByVal value As String)
            Me.groundworkVolumeMeasurementIDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.iDField
        End Get
        Set(ByVal value As Integer)
            Me.iDField = value
        End Set
    End Property
End Class

''' <summary>
''' One sub-section of the batch, with its average height, surface area and the calculated
''' grabbings, drillings and raster. The calculated values are stored strings and are never
''' recomputed here. Changing AverageHeight or SurfaceArea leaves them as they were until a caller
''' recalculates them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
<System.Diagnostics.DebuggerStepThrough()> _
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
Public Class B2B6DataProjectSIKB1000BatchFormBatchSubSection
    Private averageHeightField As String

    Private surfaceAreaField As String

    Private calculatedNumberOfGrabbingsField As String

    Private calculatedNumberOfDrillingsField As String

    Private calculatedRasterField As String

    Private iDField As Integer

    Public Property AverageHeight() As String
        Get
            Return Me.averageHeightField
        End Get
        Set(ByVal value As String)
            Me.averageHeightField = value
        End Set
    End Property

    Public Property SurfaceArea() As String
        Get
            Return Me.surfaceAreaField
        End Get
        Set(ByVal value As String)
            Me.surfaceAreaField = value
        End Set
    End Property

    Public Property CalculatedNumberOfGrabbings() As String
        Get
            Return Me.calculatedNumberOfGrabbingsField
        End Get
        Set(ByVal value As String)
            Me.calculatedNumberOfGrabbingsField = value
        End Set
    End Property

    Public Property CalculatedNumberOfDrillings() As String
        Get
            Return Me.calculatedNumberOfDrillingsField
        End Get
        Set(ByVal value As String)
            Me.calculatedNumberOfDrillingsField = value
        End Set
    End Property

    Public Property CalculatedRaster() As String
        Get
            Return Me.calculatedRasterField
        End Get
        Set(ByVal value As String)
            Me.calculatedRasterField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.iDField
        End Get
        Set(ByVal value As Integer)
            Me.iDField = value
        End Set
    End Property
End Class

''' <summary>
''' Asbestos findings for the batch, all stored as strings. Property names become XML element names,
''' so renaming AstbestosSuspectedMaterialFound or any other property here changes the element that
''' is written and read.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
<System.Diagnostics.DebuggerStepThrough()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745")> _
Public Class B2B6DataProjectSIKB1000BatchFormAsbestosInformation
    Private astbestosSuspectedMaterialFoundField As String

    Private diameterBiggestPieceAsbestosField As String

    Private levelDryMaterialField As String

    Public Property AstbestosSuspectedMaterialFound() As String
        Get
            Return Me.astbestosSuspectedMaterialFoundField
        End Get
        Set(ByVal value As String)
            Me.astbestosSuspectedMaterialFoundField = value
        End Set
    End Property

    Public Property DiameterBiggestPieceAsbestos() As String
        Get
            Return Me.diameterBiggestPieceAsbestosField
        End Get
        Set(ByVal value As String)
            Me.diameterBiggestPieceAsbestosField = value
        End Set
    End Property

    Public Property LevelDryMaterial() As String
        Get
            Return Me.levelDryMaterialField
        End Get
        Set(ByVal value As String)
            Me.levelDryMaterialField = value
        End Set
    End Property
End Class
End Namespace

Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization


Namespace EvraNo
    
    ''' <summary>
    ''' Models gauge tubes, the groundwater samples taken from them, the barcoded sub-samples of
    ''' those, a second standalone groundwater sample type and a lab result header, as plain classes
    ''' that System.Xml.Serialization maps to elements and attributes in one XML namespace. Child
    ''' collections are plain arrays: a gauge tube holds groundwater samples, and each of those
    ''' holds barcode samples. The Add methods grow these arrays by one with ReDim Preserve and copy
    ''' sampler name, company and certificates from rows 1 and 2 of the shared strMonsternemersArray
    ''' when the sample's own sampler fields match decoded resource values. The Delete methods
    ''' rebuild the array without the given instance. Both call DrillingHelpers.MarkDataChanged only
    ''' when the caller asks for it and the shared blnCurrentDataChanged flag is still False. Every
    ''' measured value is kept as a string, so nothing here parses or checks the readings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.example/2009/05/B2B", AnonymousType:=true)>  _
    Public Class B2B6DataProjectSIKB2000DrillingGaugeTube
        
        ''' <summary>
        ''' Kept as the raw text that was entered or read from XML, like the two filter depths
        ''' below. No unit or number check is made.
        ''' </summary>
        Private gaugeTubeTopRelatedToSurfaceLevelField As String
        
        Private depthFilterTopField As String
        
        ''' <summary>
        ''' Nothing here requires DepthFilterBottom to be deeper than DepthFilterTop. Each value is
        ''' stored and serialized on its own.
        ''' </summary>
        Private depthFilterBottomField As String
        
        ''' <summary>
        ''' This is Nothing rather than an empty array when the tube has no samples.
        ''' AddGroundWaterSample starts a one-element array from Nothing, and removing the last
        ''' sample leaves Nothing behind.
        ''' </summary>
        Private groundWaterSamplesField As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample()
        
        ''' <summary>
        ''' Integer value type, so it is 0 until assigned and is always written to the XML,
        ''' including when it is 0.
        ''' </summary>
        Private idField As Integer
        
        Public Property GaugeTubeTopRelatedToSurfaceLevel() As String
            Get
                Return Me.gaugeTubeTopRelatedToSurfaceLevelField
            End Get
            Set
                Me.gaugeTubeTopRelatedToSurfaceLevelField = value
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
        
        ''' <summary>
        ''' The serializer writes a GroundWaterSamples wrapper element with one GroundWaterSample
        ''' child per entry, in array order. When the property is Nothing, no wrapper element is
        ''' written at all.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("GroundWaterSample", IsNullable:=false)>  _
        Public Property GroundWaterSamples() As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample()
            Get
                Return Me.groundWaterSamplesField
            End Get
            Set
                Me.groundWaterSamplesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an attribute on the gauge tube element rather than as a child element.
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
        
        ''' <summary>
        ''' Appends GWSample as the new last element of GroundWaterSamples, first filling in default
        ''' samplers where its sampler fields match the decoded values. blnDataChange decides
        ''' whether the project may be flagged as changed.
        ''' </summary>
        Public Sub AddGroundWaterSample(ByVal GWSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample, ByVal blnDataChange As Boolean)
            ' Only a non-Nothing sample gets defaults. A Nothing argument skips this block but is
            ' still appended below as a Nothing element.
            If Not (GWSample Is Nothing) Then
                ' When Sampletaker1 equals the decoded resource value, name, company and
                ' certificates are copied together from columns 1, 2 and 3 of row 1 of
                ' strMonsternemersArray, so all three always come from the same row.
                If (GWSample.Sampletaker1 = Resources.StringDecoder2.Decode(1261222983)) Then
                    GWSample.Sampletaker1 = [Shared].SharedState.strMonsternemersArray(1, 1)
                    GWSample.CompanySampletaker1 = [Shared].SharedState.strMonsternemersArray(1, 2)
                    GWSample.CertificatesSampletaker1 = [Shared].SharedState.strMonsternemersArray(1, 3)
                End If
                ' Sampler 2 needs two tests to pass: Sampletaker2 must match its decoded value,
                ' and row 11 column 1 must match a second decoded value. VB And does not
                ' short-circuit, so row 11 is read even when the first test fails. The shared
                ' array must therefore reach index 11 in its first dimension whenever a
                ' non-Nothing sample is added.
                If (GWSample.Sampletaker2 = Resources.StringDecoder.GetString(1261222976) And [Shared].SharedState.strMonsternemersArray(11, 1) = [Shared].StringDecoder3.DecodeString(490695055)) Then
                    GWSample.Sampletaker2 = [Shared].SharedState.strMonsternemersArray(2, 1)
                    GWSample.CompanySampletaker2 = [Shared].SharedState.strMonsternemersArray(2, 2)
                    GWSample.CertificatesSampletaker2 = [Shared].SharedState.strMonsternemersArray(2, 3)
                End If
            End If
            ' From Nothing, a one-element array is created with UBound 0. Otherwise ReDim Preserve
            ' copies into an array one longer. For example, three samples at UBound 2 become
            ' UBound 3, with the new sample placed at index 3. Every add copies the whole array,
            ' so adding n samples one at a time costs about n(n-1)/2 element copies.
            If (Me.GroundWaterSamples Is Nothing) Then
                ReDim Me.GroundWaterSamples(0)
            Else
                ' ReDim Preserve creates a new array and assigns it back through the property
                ' setter. Any reference to the old array held elsewhere does not see the added
                ' sample.
                ReDim Preserve Me.GroundWaterSamples(UBound(Me.GroundWaterSamples) + 1)
            End If
            ' Always fills the last slot, so samples appear in the XML in the order they were
            ' added.
            Me.GroundWaterSamples(UBound(Me.GroundWaterSamples)) = GWSample
            ' MarkDataChanged is called only when the caller passed True and the shared flag is
            ' still False. Passing False lets code build up the tree without flagging the project.
            ' A flag that is already True is left as it is.
            If (([Shared].SharedState.blnCurrentDataChanged = False) _
                        And (blnDataChange = True)) Then
                [Shared].DrillingHelpers.MarkDataChanged()
            End If
        End Sub
        
        ''' <summary>
        ''' Removes every element that is the same object as GWSample and keeps the others in order.
        ''' If the instance is not present, the result is an identical rebuilt copy, and the change
        ''' flag can still be set. When GWSample is not Nothing, GroundWaterSamples must not be
        ''' Nothing, because the loop reads its Length.
        ''' </summary>
        Public Sub DeleteGroundwaterSample(ByVal GWSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample, ByVal blnDataChange As Boolean)
            ' A Nothing argument returns before the array or the change flag is touched.
            If (GWSample Is Nothing) Then
                Return
            End If
            Dim oSamples() As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample = Me.GroundWaterSamples
            Dim oNewSamples() As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample = Nothing
            For i As Integer = 0 To (oSamples.Length - 1)
                ' Is compares references, not values. A different object with the same field
                ' values is kept, while a sample appended twice as the same instance loses both
                ' entries.
                If (oSamples(i) Is GWSample) Then
                    Continue For
                End If
                ' Example: removing B from [A, B, C]. A starts a one-element array, B is skipped,
                ' and C extends it to [A, C]. If the only element is removed, oNewSamples stays
                ' Nothing.
                If (oNewSamples Is Nothing) Then
                    ReDim oNewSamples(0)
                    oNewSamples(0) = oSamples(i)
                Else
                    ReDim Preserve oNewSamples(UBound(oNewSamples) + 1)
                    oNewSamples(UBound(oNewSamples)) = oSamples(i)
                End If
            Next
            ' The rebuilt array replaces the old one. Code still holding the old array keeps
            ' seeing the removed sample.
            Me.GroundWaterSamples = oNewSamples
            If Not (Me.GroundWaterSamples Is Nothing) Then
                If (Me.GroundWaterSamples.Length = 0) Then
                    Me.GroundWaterSamples = Nothing
                End If
            End If
            If (([Shared].SharedState.blnCurrentDataChanged = False) _
                        And (blnDataChange = True)) Then
                [Shared].DrillingHelpers.MarkDataChanged()
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' One groundwater sample from a gauge tube: two samplers with company and certificates, field
    ''' readings, a nested list of barcode samples, and ID, creation date and edit-lock attributes.
    ''' It manages its BarcodeSamples array through AddBarcodeSample and DeleteBarcodeSample, which
    ''' follow the same growth, removal and change-marking rules as the gauge tube's sample methods.
    ''' DebuggerStepThrough makes the debugger step over these members, the two methods included.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.example/2009/05/B2B", AnonymousType:=true)>  _
    Public Class B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample
        
        ''' <summary>
        ''' The add methods write sampler 1's name, company and certificates together as one unit
        ''' from row 1 of the shared array.
        ''' </summary>
        Private sampletaker1Field As String
        
        Private companySampletaker1Field As String
        
        Private certificatesSampletaker1Field As String
        
        ''' <summary>
        ''' The add methods default sampler 2's three fields from row 2, but only when the row 11
        ''' test also passes.
        ''' </summary>
        Private sampletaker2Field As String
        
        Private companySampletaker2Field As String
        
        Private certificatesSampletaker2Field As String
        
        ''' <summary>
        ''' The readings from here down to SinkLayer are strings with no numeric conversion or range
        ''' check. A pH entered with a decimal comma is stored and serialized exactly as typed.
        ''' </summary>
        Private depthGroundWaterLevelField As String
        
        Private pouringField As String
        
        Private pHField As String
        
        Private eCField As String
        
        ''' <summary>
        ''' Nothing ties ECUnit to EC. Changing the unit does not rescale the stored EC value.
        ''' </summary>
        Private eCUnitField As String
        
        Private o2Field As String
        
        Private redoxField As String
        
        Private temperatureField As String
        
        Private colourField As String
        
        Private clarityField As String
        
        Private deviationField As String
        
        Private smellField As String
        
        ''' <summary>
        ''' PumpedVolume and PumpingDuration are independent strings. No rate or total is computed
        ''' from them here.
        ''' </summary>
        Private pumpedVolumeField As String
        
        Private pumpingDurationField As String
        
        ''' <summary>
        ''' The property name becomes the XML element name, because no XmlElement attribute renames
        ''' it. Changing the spelling would change the serialized element and break reading of
        ''' existing files.
        ''' </summary>
        Private flotingLayerField As String
        
        Private sinkLayerField As String
        
        ''' <summary>
        ''' Nothing when there are no barcode samples, following the same rule as the gauge tube's
        ''' sample array.
        ''' </summary>
        Private barcodeSamplesField As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample()
        
        Private idField As Integer
        
        ''' <summary>
        ''' Held as a string, not a Date, so the attribute is written verbatim and no date format is
        ''' enforced. This differs from datum in the lab result class.
        ''' </summary>
        Private idCreationDateField As String
        
        ''' <summary>
        ''' Only stored and serialized here. AddBarcodeSample and DeleteBarcodeSample do not check
        ''' it before changing the list.
        ''' </summary>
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
        
        Public Property DepthGroundWaterLevel() As String
            Get
                Return Me.depthGroundWaterLevelField
            End Get
            Set
                Me.depthGroundWaterLevelField = value
            End Set
        End Property
        
        Public Property Pouring() As String
            Get
                Return Me.pouringField
            End Get
            Set
                Me.pouringField = value
            End Set
        End Property
        
        Public Property pH() As String
            Get
                Return Me.pHField
            End Get
            Set
                Me.pHField = value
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
        
        Public Property O2() As String
            Get
                Return Me.o2Field
            End Get
            Set
                Me.o2Field = value
            End Set
        End Property
        
        Public Property Redox() As String
            Get
                Return Me.redoxField
            End Get
            Set
                Me.redoxField = value
            End Set
        End Property
        
        Public Property Temperature() As String
            Get
                Return Me.temperatureField
            End Get
            Set
                Me.temperatureField = value
            End Set
        End Property
        
        Public Property Colour() As String
            Get
                Return Me.colourField
            End Get
            Set
                Me.colourField = value
            End Set
        End Property
        
        Public Property Clarity() As String
            Get
                Return Me.clarityField
            End Get
            Set
                Me.clarityField = value
            End Set
        End Property
        
        Public Property Deviation() As String
            Get
                Return Me.deviationField
            End Get
            Set
                Me.deviationField = value
            End Set
        End Property
        
        Public Property Smell() As String
            Get
                Return Me.smellField
            End Get
            Set
                Me.smellField = value
            End Set
        End Property
        
        Public Property PumpedVolume() As String
            Get
                Return Me.pumpedVolumeField
            End Get
            Set
                Me.pumpedVolumeField = value
            End Set
        End Property
        
        Public Property PumpingDuration() As String
            Get
                Return Me.pumpingDurationField
            End Get
            Set
                Me.pumpingDurationField = value
            End Set
        End Property
        
        Public Property FlotingLayer() As String
            Get
                Return Me.flotingLayerField
            End Get
            Set
                Me.flotingLayerField = value
            End Set
        End Property
        
        Public Property SinkLayer() As String
            Get
                Return Me.sinkLayerField
            End Get
            Set
                Me.sinkLayerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a BarcodeSamples wrapper element with one BarcodeSample child per entry. No
        ''' wrapper is written while the property is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("BarcodeSample", IsNullable:=false)>  _
        Public Property BarcodeSamples() As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample()
            Get
                Return Me.barcodeSamplesField
            End Get
            Set
                Me.barcodeSamplesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always serialized as an attribute, 0 included, because Integer cannot be Nothing.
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
        
        ''' <summary>
        ''' A string attribute. When it is Nothing, the serializer omits the attribute instead of
        ''' writing an empty one.
        ''' </summary>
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
        ''' Appends bsample to this sample's BarcodeSamples using the same steps as
        ''' AddGroundWaterSample. The comparison values come from different decoder calls than in
        ''' that method, so editing one method's tests does not change the other's.
        ''' </summary>
        Public Sub AddBarcodeSample(ByVal bsample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample, ByVal blnDataChange As Boolean)
            If Not (bsample Is Nothing) Then
                ' When Sampletaker1 matches, all three sampler-1 fields are overwritten from row
                ' 1, columns 1 to 3, of strMonsternemersArray.
                If (bsample.Sampletaker1 = [Shared].StringDecoder.Decode(490695054)) Then
                    bsample.Sampletaker1 = [Shared].SharedState.strMonsternemersArray(1, 1)
                    bsample.CompanySampletaker1 = [Shared].SharedState.strMonsternemersArray(1, 2)
                    bsample.CertificatesSampletaker1 = [Shared].SharedState.strMonsternemersArray(1, 3)
                End If
                ' Both sides of And are always evaluated, so row 11 column 1 is read even when
                ' Sampletaker2 does not match. The shared array must reach that index.
                If (bsample.Sampletaker2 = Resources.StringDecoder2.Decode(1261222983) And [Shared].SharedState.strMonsternemersArray(11, 1) = [Shared].StringDecoder2.DecodeString(490695054)) Then
                    bsample.Sampletaker2 = [Shared].SharedState.strMonsternemersArray(2, 1)
                    bsample.CompanySampletaker2 = [Shared].SharedState.strMonsternemersArray(2, 2)
                    bsample.CertificatesSampletaker2 = [Shared].SharedState.strMonsternemersArray(2, 3)

                End If
            End If

            ' Example: a Nothing array becomes length 1, and a length-1 array becomes length 2
            ' with the new sample at index 1. Each call copies the existing elements.
            If Me.BarcodeSamples Is Nothing Then
                ReDim Me.BarcodeSamples(0)
            Else
                ReDim Preserve Me.BarcodeSamples(UBound(Me.BarcodeSamples) + 1)
            End If
            ' Always the last slot, so insertion order becomes XML order.
            Me.BarcodeSamples(UBound(Me.BarcodeSamples)) = bsample
            ' Marks the project only once per clean state, and only when the caller passed True.
            If (([Shared].SharedState.blnCurrentDataChanged = False) _
                        And (blnDataChange = True)) Then
                [Shared].DrillingHelpers.MarkDataChanged()
            End If
        End Sub
        
        ''' <summary>
        ''' Removes by object identity and keeps the order of the rest.
        ''' </summary>
        Public Sub DeleteBarcodeSample(ByVal bsample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample, ByVal blnDataChange As Boolean)
            If (bsample Is Nothing) OrElse (Me.BarcodeSamples Is Nothing) Then
                Return
            End If
            Dim oSamples() As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample = Me.BarcodeSamples
            Dim oNewSamples() As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample = Nothing
            For i As Integer = 0 To (oSamples.Length - 1)
                ' Only the same instance matches. Another object carrying the same Barcode string
                ' stays in the list.
                If (oSamples(i) Is bsample) Then
                    Continue For
                End If
                ' Example: removing Y from [X, Y, Z] builds [X], skips Y, then grows to [X, Z].
                ' Removing the only element leaves oNewSamples Nothing.
                If (oNewSamples Is Nothing) Then
                    ReDim oNewSamples(0)
                    oNewSamples(0) = oSamples(i)
                Else
                    ReDim Preserve oNewSamples(UBound(oNewSamples) + 1)
                    oNewSamples(UBound(oNewSamples)) = oSamples(i)
                End If
            Next
            ' When the last barcode sample is gone, this becomes Nothing and the BarcodeSamples
            ' wrapper disappears from the XML.
            Me.BarcodeSamples = oNewSamples
            If Not (Me.BarcodeSamples Is Nothing) Then
                If (Me.BarcodeSamples.Length = 0) Then
                    Me.BarcodeSamples = Nothing
                End If
            End If
            If (([Shared].SharedState.blnCurrentDataChanged = False) _
                        And (blnDataChange = True)) Then
                [Shared].DrillingHelpers.MarkDataChanged()
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' A barcoded sub-sample of a gauge-tube groundwater sample, with no methods of its own. The
    ''' owning sample's AddBarcodeSample fills its sampler fields, and DeleteBarcodeSample removes
    ''' it by instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.example/2009/05/B2B", AnonymousType:=true)>  _
    Public Class B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample
        
        ''' <summary>
        ''' Inside this class, the property name DateTime hides the System.DateTime type. Code added
        ''' here must write System.DateTime to reach the type. The value itself is free text.
        ''' </summary>
        Private dateTimeField As String
        
        Private matrixField As String
        
        ''' <summary>
        ''' Nothing here enforces that barcodes are unique across samples, and removal is by
        ''' instance, not by barcode.
        ''' </summary>
        Private barcodeField As String
        
        Private sampletaker1Field As String
        
        Private companySampletaker1Field As String
        
        Private certificatesSampletaker1Field As String
        
        Private sampletaker2Field As String
        
        Private companySampletaker2Field As String
        
        Private certificatesSampletaker2Field As String
        
        ''' <summary>
        ''' Stored as text, not Boolean, so whatever value is assigned is serialized verbatim.
        ''' </summary>
        Private transportedToLabField As String
        
        ''' <summary>
        ''' Always written as an attribute, with 0 when never assigned.
        ''' </summary>
        Private idField As Integer
        
        Public Property DateTime() As String
            Get
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
            End Set
        End Property
        
        Public Property Matrix() As String
            Get
                Return Me.matrixField
            End Get
            Set
                Me.matrixField = value
            End Set
        End Property
        
        Public Property Barcode() As String
            Get
                Return Me.barcodeField
            End Get
            Set
                Me.barcodeField = value
            End Set
        End Property
        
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
        
        Public Property TransportedToLab() As String
            Get
                Return Me.transportedToLabField
            End Get
            Set
                Me.transportedToLabField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' A groundwater sample type with the same fields and attributes as the gauge-tube sample, but
    ''' it is a separate class. Instances of one cannot be used as the other, and converting means
    ''' copying field by field. It has no add or delete helpers. Its BarcodeSamples array must be
    ''' assigned whole, and no sampler defaults or change marking happen through this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.example/2009/05/B2B", AnonymousType:=true)>  _
    Public Class B2B6DataProjectSIKB2000DrillingGroundWaterSample
        
        ''' <summary>
        ''' Sampler fields here are never defaulted from strMonsternemersArray, because this class
        ''' has no add method.
        ''' </summary>
        Private sampletaker1Field As String
        
        Private companySampletaker1Field As String
        
        Private certificatesSampletaker1Field As String
        
        Private sampletaker2Field As String
        
        Private companySampletaker2Field As String
        
        Private certificatesSampletaker2Field As String
        
        ''' <summary>
        ''' The readings that follow are plain strings, serialized as they are stored, with no
        ''' parsing or range check.
        ''' </summary>
        Private depthGroundWaterLevelField As String
        
        Private pouringField As String
        
        Private pHField As String
        
        Private eCField As String
        
        Private eCUnitField As String
        
        Private o2Field As String
        
        Private redoxField As String
        
        Private temperatureField As String
        
        Private colourField As String
        
        Private clarityField As String
        
        Private deviationField As String
        
        Private smellField As String
        
        Private pumpedVolumeField As String
        
        Private pumpingDurationField As String
        
        ''' <summary>
        ''' The spelling is also the XML element name, so renaming the property changes the
        ''' serialized element.
        ''' </summary>
        Private flotingLayerField As String
        
        Private sinkLayerField As String
        
        ''' <summary>
        ''' Uses this class's own barcode type, not the gauge-tube barcode type, even though both
        ''' have identical members.
        ''' </summary>
        Private barcodeSamplesField As B2B6DataProjectSIKB2000DrillingGroundWaterSampleBarcodeSample()
        
        Private idField As Integer
        
        ''' <summary>
        ''' A string attribute written verbatim. It is omitted from the XML when Nothing.
        ''' </summary>
        Private idCreationDateField As String
        
        ''' <summary>
        ''' Only stored and serialized. Nothing in this class reads it.
        ''' </summary>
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
        
        Public Property DepthGroundWaterLevel() As String
            Get
                Return Me.depthGroundWaterLevelField
            End Get
            Set
                Me.depthGroundWaterLevelField = value
            End Set
        End Property
        
        Public Property Pouring() As String
            Get
                Return Me.pouringField
            End Get
            Set
                Me.pouringField = value
            End Set
        End Property
        
        Public Property pH() As String
            Get
                Return Me.pHField
            End Get
            Set
                Me.pHField = value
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
        
        Public Property O2() As String
            Get
                Return Me.o2Field
            End Get
            Set
                Me.o2Field = value
            End Set
        End Property
        
        Public Property Redox() As String
            Get
                Return Me.redoxField
            End Get
            Set
                Me.redoxField = value
            End Set
        End Property
        
        Public Property Temperature() As String
            Get
                Return Me.temperatureField
            End Get
            Set
                Me.temperatureField = value
            End Set
        End Property
        
        Public Property Colour() As String
            Get
                Return Me.colourField
            End Get
            Set
                Me.colourField = value
            End Set
        End Property
        
        Public Property Clarity() As String
            Get
                Return Me.clarityField
            End Get
            Set
                Me.clarityField = value
            End Set
        End Property
        
        Public Property Deviation() As String
            Get
                Return Me.deviationField
            End Get
            Set
                Me.deviationField = value
            End Set
        End Property
        
        Public Property Smell() As String
            Get
                Return Me.smellField
            End Get
            Set
                Me.smellField = value
            End Set
        End Property
        
        Public Property PumpedVolume() As String
            Get
                Return Me.pumpedVolumeField
            End Get
            Set
                Me.pumpedVolumeField = value
            End Set
        End Property
        
        Public Property PumpingDuration() As String
            Get
                Return Me.pumpingDurationField
            End Get
            Set
                Me.pumpingDurationField = value
            End Set
        End Property
        
        Public Property FlotingLayer() As String
            Get
                Return Me.flotingLayerField
            End Get
            Set
                Me.flotingLayerField = value
            End Set
        End Property
        
        Public Property SinkLayer() As String
            Get
                Return Me.sinkLayerField
            End Get
            Set
                Me.sinkLayerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a BarcodeSamples wrapper with BarcodeSample children. It is omitted entirely
        ''' while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("BarcodeSample", IsNullable:=false)>  _
        Public Property BarcodeSamples() As B2B6DataProjectSIKB2000DrillingGroundWaterSampleBarcodeSample()
            Get
                Return Me.barcodeSamplesField
            End Get
            Set
                Me.barcodeSamplesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written as an attribute, because an Integer is never Nothing.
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
        
    End Class
    
    ''' <summary>
    ''' A barcode sample for the standalone groundwater sample type. Its shape matches the
    ''' gauge-tube barcode class, but the two types are not interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.example/2009/05/B2B", AnonymousType:=true)>  _
    Public Class B2B6DataProjectSIKB2000DrillingGroundWaterSampleBarcodeSample
        
        ''' <summary>
        ''' As in the other barcode class, this property name hides System.DateTime inside the
        ''' class, and the value is free text.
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
        ''' Free text, serialized as it is stored.
        ''' </summary>
        Private transportedToLabField As String
        
        ''' <summary>
        ''' Always written as an attribute, with 0 when never assigned.
        ''' </summary>
        Private idField As Integer
        
        Public Property DateTime() As String
            Get
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
            End Set
        End Property
        
        Public Property Matrix() As String
            Get
                Return Me.matrixField
            End Get
            Set
                Me.matrixField = value
            End Set
        End Property
        
        Public Property Barcode() As String
            Get
                Return Me.barcodeField
            End Get
            Set
                Me.barcodeField = value
            End Set
        End Property
        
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
        
        Public Property TransportedToLab() As String
            Get
                Return Me.transportedToLabField
            End Get
            Set
                Me.transportedToLabField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' Header of a lab result: one projectgegevens child element plus the attributes ID, versie,
    ''' applicatiecode, datum, klantcode, laboratorium and taal.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.example/2009/05/B2B", AnonymousType:=true)>  _
    Public Class B2B6DataProjectSIKBLabresultaat
        
        ''' <summary>
        ''' When Nothing, the serializer leaves the projectgegevens element out of the XML.
        ''' </summary>
        Private projectgegevensField As B2B6DataProjectSIKBLabresultaatProjectgegevens
        
        Private idField As Integer
        
        Private versieField As String
        
        ''' <summary>
        ''' Short holds only -32768 to 32767. Reading XML with an applicatiecode outside that range
        ''' fails during deserialization.
        ''' </summary>
        Private applicatiecodeField As Short
        
        ''' <summary>
        ''' A value type, so it always has a value. If never set, it holds Date.MinValue and is
        ''' still written.
        ''' </summary>
        Private datumField As Date
        
        Private klantcodeField As String
        
        ''' <summary>
        ''' Also a Short, with the same range limit as applicatiecode on read.
        ''' </summary>
        Private laboratoriumField As Short
        
        Private taalField As String
        
        Public Property projectgegevens() As B2B6DataProjectSIKBLabresultaatProjectgegevens
            Get
                Return Me.projectgegevensField
            End Get
            Set
                Me.projectgegevensField = value
            End Set
        End Property
        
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
        Public Property versie() As String
            Get
                Return Me.versieField
            End Get
            Set
                Me.versieField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property applicatiecode() As Short
            Get
                Return Me.applicatiecodeField
            End Get
            Set
                Me.applicatiecodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType "date" writes only the year-month-day part as an xs:date, so any time of day in
        ''' the Date value is dropped on write.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="date")>  _
        Public Property datum() As Date
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A string attribute. When Nothing, it is left out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property klantcode() As String
            Get
                Return Me.klantcodeField
            End Get
            Set
                Me.klantcodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property laboratorium() As Short
            Get
                Return Me.laboratoriumField
            End Get
            Set
                Me.laboratoriumField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A string attribute, omitted when Nothing and otherwise written as it is stored.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property taal() As String
            Get
                Return Me.taalField
            End Get
            Set
                Me.taalField = value
            End Set
        End Property
        
    End Class
    
End Namespace

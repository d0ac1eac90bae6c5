Option Strict Off
Option Explicit On
Imports System.Xml.Serialization
Imports System.Xml

Namespace EvraNo
''' <summary>
''' One drill layer of a borehole, read from and written to XML by XmlSerializer. It owns a growable
''' array of barcoded samples and at most one test trench. Its two methods keep that array
''' consistent and, under one shared rule, ask the drilling helpers to save. The type is declared
''' anonymous in the schema namespace, so it appears only as a nested element of its parent, never
''' as a named schema type. The debugger steps over its members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.solviro.example/2009/05/B2B")> _
Public Class B2B6DataProjectSIKB2000DrillingDrillingLevel

    ''' <summary>
    ''' Every value field is a String, including depths and soil make-up values, so this class does
    ''' no parsing, range checking or unit handling and keeps whatever text it is given. A string
    ''' field left Nothing produces no element when the object is serialized.
    ''' </summary>
    Private _Sampletaker1 As String

    ''' <summary>
    ''' Company and certificate fields go with the sample taker of the same number, so taker 1 and
    ''' taker 2 each have their own name, company and certificates triple, stored independently.
    ''' </summary>
    Private _CompanySampletaker1 As String

    Private _CertificatesSampletaker1 As String

    Private _Sampletaker2 As String

    Private _CompanySampletaker2 As String

    Private _CertificatesSampletaker2 As String

    ''' <summary>
    ''' Top and bottom depth are text; nothing in this class checks that either is a number or that
    ''' the top lies above the bottom.
    ''' </summary>
    Private _DepthTop As String

    Private _DepthBottom As String

    Private _Shingle As String

    Private _Peat As String

    Private _Clay As String

    Private _Loam As String

    Private _MedianSand As String

    Private _MedianShingle As String

    Private _ShapeShingle As String

    Private _FieldObservationVerifiedWithLabResult As String

    Private _Limestone As String

    Private _Sandstone As String

    Private _Granite As String

    Private _Bounced As String

    Private _ParticularLayerMaterial As String

    ''' <summary>
    ''' The NB_ fields are a group apart from the main soil make-up fields above, even where a soil
    ''' name repeats (Shingle and NB_Shingle, Clay and NB_Clay). Each one is stored and serialized
    ''' under its own element, and no value is copied between the two groups.
    ''' </summary>
    Private _NB_Mud As String

    Private _NB_IronOre As String

    Private _NB_Roots As String

    Private _NB_PlantsRemainder As String

    Private _NB_Shells As String

    Private _NB_Boulders As String

    Private _NB_Shingle As String

    Private _NB_Sand As String

    Private _NB_Loam As String

    Private _NB_Clay As String

    Private _NB_Peat As String

    ''' <summary>
    ''' Colour comes in primary and secondary pairs of colour and intensity. Each intensity is an
    ''' independent string, and nothing ties it to its colour, so an intensity can be set while its
    ''' colour is Nothing.
    ''' </summary>
    Private _PrimaryColour As String

    Private _PrimaryColourIntensity As String

    Private _SecundairyColour As String

    Private _SecundairyColourIntensity As String

    Private _Ammonia As String

    Private _Petrol As String

    Private _Diesel As String

    Private _Oil As String

    Private _Aromatics As String

    Private _Creosote As String

    Private _Soap As String

    Private _Solvent As String

    Private _H2S As String

    ''' <summary>
    ''' SmellDifferentText holds the free-text label belonging to the SmellDifferent entry that
    ''' follows. The two are stored separately, so either can be set without the other.
    ''' </summary>
    Private _SmellDifferentText As String

    Private _SmellDifferent As String

    ''' <summary>
    ''' The PID reading and its unit are kept in separate fields, so a reader must combine PID and
    ''' PIDUnit to interpret the value.
    ''' </summary>
    Private _PID As String

    Private _PIDUnit As String

    Private _Oilpan As String

    Private _CoalAviAsh As String

    Private _Debris As String

    Private _Timber As String

    Private _Charcoal As String

    Private _Metal As String

    Private _Slag As String

    Private _SyntheticMaterials As String

    Private _Trash As String

    ''' <summary>
    ''' Three fixed deviation slots each pair a free-text label with its value. There is no array
    ''' here, so a fourth deviation would need a new field pair, a new property pair and a new XML
    ''' element.
    ''' </summary>
    Private _DeviationDifferent1Text As String

    Private _DeviationDifferent1 As String

    Private _DeviationDifferent2Text As String

    Private _DeviationDifferent2 As String

    Private _DeviationDifferent3Text As String

    Private _DeviationDifferent3 As String

    Private _Asbestos As String

    Private _Stirred As String

    Private _SampleTube As String

    Private _Sealed As String

    Private _DrillingSystem As String

    Private _LayerRemark As String

    ''' <summary>
    ''' The layer's sample array, where Nothing stands for no samples. AddBarcodeSample depends on
    ''' this, because it creates the array on the first add. DeleteBarcodeSample keeps it, because
    ''' it sets the array back to Nothing when the last sample goes.
    ''' </summary>
    Private _BarcodeSamples() As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample

    ''' <summary>
    ''' At most one test trench per layer, and Nothing means the layer has none. The trench keeps
    ''' its own sample array, separate from this layer's BarcodeSamples.
    ''' </summary>
    Private _TestTrench As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrench

    ''' <summary>
    ''' Integer identity of the layer, written as an XML attribute. It stays 0 until set, and
    ''' nothing in this class assigns it or checks it for uniqueness.
    ''' </summary>
    Private _ID As Integer

    ''' <summary>
    ''' Text written as an XML attribute next to ID. When it is Nothing the attribute is left out of
    ''' the output.
    ''' </summary>
    Private _IdCreationDate As String



    ''' <summary>
    ''' Each property in this class only passes its backing field through. XmlSerializer works
    ''' through these public properties, not the private fields, so a property name becomes the
    ''' element name in the file. Renaming a property changes the XML and stops files saved earlier
    ''' from reading back into it.
    ''' </summary>
    Public Property Sampletaker1() As String
        Get
            Return Me._Sampletaker1
        End Get
        Set(ByVal value As String)
            Me._Sampletaker1 = value
        End Set
    End Property


    Public Property CompanySampletaker1() As String
        Get
            Return Me._CompanySampletaker1
        End Get
        Set(ByVal value As String)
            Me._CompanySampletaker1 = value
        End Set
    End Property


    Public Property CertificatesSampletaker1() As String
        Get
            Return Me._CertificatesSampletaker1
        End Get
        Set(ByVal value As String)
            Me._CertificatesSampletaker1 = value
        End Set
    End Property


    Public Property Sampletaker2() As String
        Get
            Return Me._Sampletaker2
        End Get
        Set(ByVal value As String)
            Me._Sampletaker2 = value
        End Set
    End Property


    Public Property CompanySampletaker2() As String
        Get
            Return Me._CompanySampletaker2
        End Get
        Set(ByVal value As String)
            Me._CompanySampletaker2 = value
        End Set
    End Property


    Public Property CertificatesSampletaker2() As String
        Get
            Return Me._CertificatesSampletaker2
        End Get
        Set(ByVal value As String)
            Me._CertificatesSampletaker2 = value
        End Set
    End Property


    ''' <summary>
    ''' A depth written as text with any separator or unit the form uses. Code that compares depths
    ''' must parse it first.
    ''' </summary>
    Public Property DepthTop() As String
        Get
            Return Me._DepthTop
        End Get
        Set(ByVal value As String)
            Me._DepthTop = value
        End Set
    End Property


    Public Property DepthBottom() As String
        Get
            Return Me._DepthBottom
        End Get
        Set(ByVal value As String)
            Me._DepthBottom = value
        End Set
    End Property


    Public Property Shingle() As String
        Get
            Return Me._Shingle
        End Get
        Set(ByVal value As String)
            Me._Shingle = value
        End Set
    End Property


    Public Property Peat() As String
        Get
            Return Me._Peat
        End Get
        Set(ByVal value As String)
            Me._Peat = value
        End Set
    End Property


    Public Property Clay() As String
        Get
            Return Me._Clay
        End Get
        Set(ByVal value As String)
            Me._Clay = value
        End Set
    End Property


    Public Property Loam() As String
        Get
            Return Me._Loam
        End Get
        Set(ByVal value As String)
            Me._Loam = value
        End Set
    End Property


    Public Property MedianSand() As String
        Get
            Return Me._MedianSand
        End Get
        Set(ByVal value As String)
            Me._MedianSand = value
        End Set
    End Property


    Public Property MedianShingle() As String
        Get
            Return Me._MedianShingle
        End Get
        Set(ByVal value As String)
            Me._MedianShingle = value
        End Set
    End Property


    Public Property ShapeShingle() As String
        Get
            Return Me._ShapeShingle
        End Get
        Set(ByVal value As String)
            Me._ShapeShingle = value
        End Set
    End Property


    Public Property FieldObservationVerifiedWithLabResult() As String
        Get
            Return Me._FieldObservationVerifiedWithLabResult
        End Get
        Set(ByVal value As String)
            Me._FieldObservationVerifiedWithLabResult = value
        End Set
    End Property


    Public Property Limestone() As String
        Get
            Return Me._Limestone
        End Get
        Set(ByVal value As String)
            Me._Limestone = value
        End Set
    End Property


    Public Property Sandstone() As String
        Get
            Return Me._Sandstone
        End Get
        Set(ByVal value As String)
            Me._Sandstone = value
        End Set
    End Property


    Public Property Granite() As String
        Get
            Return Me._Granite
        End Get
        Set(ByVal value As String)
            Me._Granite = value
        End Set
    End Property


    Public Property Bounced() As String
        Get
            Return Me._Bounced
        End Get
        Set(ByVal value As String)
            Me._Bounced = value
        End Set
    End Property


    Public Property ParticularLayerMaterial() As String
        Get
            Return Me._ParticularLayerMaterial
        End Get
        Set(ByVal value As String)
            Me._ParticularLayerMaterial = value
        End Set
    End Property


    Public Property NB_Mud() As String
        Get
            Return Me._NB_Mud
        End Get
        Set(ByVal value As String)
            Me._NB_Mud = value
        End Set
    End Property


    Public Property NB_IronOre() As String
        Get
            Return Me._NB_IronOre
        End Get
        Set(ByVal value As String)
            Me._NB_IronOre = value
        End Set
    End Property


    Public Property NB_Roots() As String
        Get
            Return Me._NB_Roots
        End Get
        Set(ByVal value As String)
            Me._NB_Roots = value
        End Set
    End Property


    Public Property NB_PlantsRemainder() As String
        Get
            Return Me._NB_PlantsRemainder
        End Get
        Set(ByVal value As String)
            Me._NB_PlantsRemainder = value
        End Set
    End Property


    Public Property NB_Shells() As String
        Get
            Return Me._NB_Shells
        End Get
        Set(ByVal value As String)
            Me._NB_Shells = value
        End Set
    End Property


    Public Property NB_Boulders() As String
        Get
            Return Me._NB_Boulders
        End Get
        Set(ByVal value As String)
            Me._NB_Boulders = value
        End Set
    End Property


    Public Property NB_Shingle() As String
        Get
            Return Me._NB_Shingle
        End Get
        Set(ByVal value As String)
            Me._NB_Shingle = value
        End Set
    End Property


    Public Property NB_Sand() As String
        Get
            Return Me._NB_Sand
        End Get
        Set(ByVal value As String)
            Me._NB_Sand = value
        End Set
    End Property


    Public Property NB_Loam() As String
        Get
            Return Me._NB_Loam
        End Get
        Set(ByVal value As String)
            Me._NB_Loam = value
        End Set
    End Property


    Public Property NB_Clay() As String
        Get
            Return Me._NB_Clay
        End Get
        Set(ByVal value As String)
            Me._NB_Clay = value
        End Set
    End Property


    Public Property NB_Peat() As String
        Get
            Return Me._NB_Peat
        End Get
        Set(ByVal value As String)
            Me._NB_Peat = value
        End Set
    End Property


    Public Property PrimaryColour() As String
        Get
            Return Me._PrimaryColour
        End Get
        Set(ByVal value As String)
            Me._PrimaryColour = value
        End Set
    End Property


    Public Property PrimaryColourIntensity() As String
        Get
            Return Me._PrimaryColourIntensity
        End Get
        Set(ByVal value As String)
            Me._PrimaryColourIntensity = value
        End Set
    End Property


    ''' <summary>
    ''' The spelling SecundairyColour is also the XML element name, so correcting it would break
    ''' reading of existing files.
    ''' </summary>
    Public Property SecundairyColour() As String
        Get
            Return Me._SecundairyColour
        End Get
        Set(ByVal value As String)
            Me._SecundairyColour = value
        End Set
    End Property


    Public Property SecundairyColourIntensity() As String
        Get
            Return Me._SecundairyColourIntensity
        End Get
        Set(ByVal value As String)
            Me._SecundairyColourIntensity = value
        End Set
    End Property


    Public Property Ammonia() As String
        Get
            Return Me._Ammonia
        End Get
        Set(ByVal value As String)
            Me._Ammonia = value
        End Set
    End Property


    Public Property Petrol() As String
        Get
            Return Me._Petrol
        End Get
        Set(ByVal value As String)
            Me._Petrol = value
        End Set
    End Property


    Public Property Diesel() As String
        Get
            Return Me._Diesel
        End Get
        Set(ByVal value As String)
            Me._Diesel = value
        End Set
    End Property


    Public Property Oil() As String
        Get
            Return Me._Oil
        End Get
        Set(ByVal value As String)
            Me._Oil = value
        End Set
    End Property


    Public Property Aromatics() As String
        Get
            Return Me._Aromatics
        End Get
        Set(ByVal value As String)
            Me._Aromatics = value
        End Set
    End Property


    Public Property Creosote() As String
        Get
            Return Me._Creosote
        End Get
        Set(ByVal value As String)
            Me._Creosote = value
        End Set
    End Property


    Public Property Soap() As String
        Get
            Return Me._Soap
        End Get
        Set(ByVal value As String)
            Me._Soap = value
        End Set
    End Property


    Public Property Solvent() As String
        Get
            Return Me._Solvent
        End Get
        Set(ByVal value As String)
            Me._Solvent = value
        End Set
    End Property


    Public Property H2S() As String
        Get
            Return Me._H2S
        End Get
        Set(ByVal value As String)
            Me._H2S = value
        End Set
    End Property


    Public Property SmellDifferentText() As String
        Get
            Return Me._SmellDifferentText
        End Get
        Set(ByVal value As String)
            Me._SmellDifferentText = value
        End Set
    End Property


    Public Property SmellDifferent() As String
        Get
            Return Me._SmellDifferent
        End Get
        Set(ByVal value As String)
            Me._SmellDifferent = value
        End Set
    End Property


    ''' <summary>
    ''' PID and PIDUnit are set separately. Changing one without the other leaves a reading paired
    ''' with the wrong unit.
    ''' </summary>
    Public Property PID() As String
        Get
            Return Me._PID
        End Get
        Set(ByVal value As String)
            Me._PID = value
        End Set
    End Property


    Public Property PIDUnit() As String
        Get
            Return Me._PIDUnit
        End Get
        Set(ByVal value As String)
            Me._PIDUnit = value
        End Set
    End Property


    Public Property Oilpan() As String
        Get
            Return Me._Oilpan
        End Get
        Set(ByVal value As String)
            Me._Oilpan = value
        End Set
    End Property


    Public Property CoalAviAsh() As String
        Get
            Return Me._CoalAviAsh
        End Get
        Set(ByVal value As String)
            Me._CoalAviAsh = value
        End Set
    End Property


    Public Property Debris() As String
        Get
            Return Me._Debris
        End Get
        Set(ByVal value As String)
            Me._Debris = value
        End Set
    End Property


    Public Property Timber() As String
        Get
            Return Me._Timber
        End Get
        Set(ByVal value As String)
            Me._Timber = value
        End Set
    End Property


    Public Property Charcoal() As String
        Get
            Return Me._Charcoal
        End Get
        Set(ByVal value As String)
            Me._Charcoal = value
        End Set
    End Property


    Public Property Metal() As String
        Get
            Return Me._Metal
        End Get
        Set(ByVal value As String)
            Me._Metal = value
        End Set
    End Property


    Public Property Slag() As String
        Get
            Return Me._Slag
        End Get
        Set(ByVal value As String)
            Me._Slag = value
        End Set
    End Property


    Public Property SyntheticMaterials() As String
        Get
            Return Me._SyntheticMaterials
        End Get
        Set(ByVal value As String)
            Me._SyntheticMaterials = value
        End Set
    End Property


    Public Property Trash() As String
        Get
            Return Me._Trash
        End Get
        Set(ByVal value As String)
            Me._Trash = value
        End Set
    End Property


    Public Property DeviationDifferent1Text() As String
        Get
            Return Me._DeviationDifferent1Text
        End Get
        Set(ByVal value As String)
            Me._DeviationDifferent1Text = value
        End Set
    End Property


    Public Property DeviationDifferent1() As String
        Get
            Return Me._DeviationDifferent1
        End Get
        Set(ByVal value As String)
            Me._DeviationDifferent1 = value
        End Set
    End Property


    Public Property DeviationDifferent2Text() As String
        Get
            Return Me._DeviationDifferent2Text
        End Get
        Set(ByVal value As String)
            Me._DeviationDifferent2Text = value
        End Set
    End Property


    Public Property DeviationDifferent2() As String
        Get
            Return Me._DeviationDifferent2
        End Get
        Set(ByVal value As String)
            Me._DeviationDifferent2 = value
        End Set
    End Property


    Public Property DeviationDifferent3Text() As String
        Get
            Return Me._DeviationDifferent3Text
        End Get
        Set(ByVal value As String)
            Me._DeviationDifferent3Text = value
        End Set
    End Property


    Public Property DeviationDifferent3() As String
        Get
            Return Me._DeviationDifferent3
        End Get
        Set(ByVal value As String)
            Me._DeviationDifferent3 = value
        End Set
    End Property


    Public Property Asbestos() As String
        Get
            Return Me._Asbestos
        End Get
        Set(ByVal value As String)
            Me._Asbestos = value
        End Set
    End Property


    Public Property Stirred() As String
        Get
            Return Me._Stirred
        End Get
        Set(ByVal value As String)
            Me._Stirred = value
        End Set
    End Property


    Public Property SampleTube() As String
        Get
            Return Me._SampleTube
        End Get
        Set(ByVal value As String)
            Me._SampleTube = value
        End Set
    End Property


    Public Property Sealed() As String
        Get
            Return Me._Sealed
        End Get
        Set(ByVal value As String)
            Me._Sealed = value
        End Set
    End Property


    Public Property DrillingSystem() As String
        Get
            Return Me._DrillingSystem
        End Get
        Set(ByVal value As String)
            Me._DrillingSystem = value
        End Set
    End Property


    ''' <summary>
    ''' Free-text remark for the whole layer. It is serialized like every other string field and
    ''' omitted when Nothing.
    ''' </summary>
    Public Property LayerRemark() As String
        Get
            Return Me._LayerRemark
        End Get
        Set(ByVal value As String)
            Me._LayerRemark = value
        End Set
    End Property


    ''' <summary>
    ''' Written as a BarcodeSamples wrapper element with one BarcodeSample element per item. When
    ''' the array is Nothing no wrapper is written, and reading a file that lacks it leaves the
    ''' property Nothing. IsNullable false means a Nothing item is not written as a nil element.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("BarcodeSample", IsNullable:=false)>  _
    Public Property BarcodeSamples() As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample()
        Get
            Return Me._BarcodeSamples
        End Get
        Set(ByVal value As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample())
            Me._BarcodeSamples = value
        End Set
    End Property


    ''' <summary>
    ''' Serialized as a nested TestTrench element, which is left out when the property is Nothing.
    ''' </summary>
    Public Property TestTrench() As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrench
        Get
            Return Me._TestTrench
        End Get
        Set(ByVal value As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrench)
            Me._TestTrench = value
        End Set
    End Property


    ''' <summary>
    ''' Written as an attribute of the layer element. Because it is an Integer it is always written,
    ''' as 0 when never set.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            Me._ID = value
        End Set
    End Property


    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IdCreationDate() As String
        Get
            Return Me._IdCreationDate
        End Get
        Set(ByVal value As String)
            Me._IdCreationDate = value
        End Set
    End Property



    ''' <summary>
    ''' Appends one sample at the end of the array and may request a save. With two samples UBound
    ''' is 1, so ReDim Preserve raises the upper bound to 2 and the new sample lands at index 2.
    ''' With no array at all, ReDim makes a one-slot array and the sample lands at index 0. No
    ''' duplicate check is made, so adding the same object twice stores two references to it.
    ''' </summary>
    Public Sub AddBarcodeSample(ByVal BarcodeSample As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample, ByVal blnDataChange As Boolean)
        If Me.BarcodeSamples Is Nothing Then
            ' ReDim on the property reads the current value and writes a new array back through
            ' the setter. Preserve is not needed here because there is nothing to keep.
            ReDim Me.BarcodeSamples(0)
        Else
            ' Preserve copies every existing element into a new array one slot longer, so each add
            ' costs a full copy of the array.
            ReDim Preserve Me.BarcodeSamples(UBound(Me.BarcodeSamples) + 1)
        End If
        ' UBound is read after the resize, so it always points at the slot just created.
        Me.BarcodeSamples(UBound(Me.BarcodeSamples)) = BarcodeSample
        ' MarkDataChanged is called only when the caller marks this as a data change and the shared
        ' changed flag is still False. While the flag reports changed data, adds do not call it.
        ' For example, Add(sample, True) with the flag False calls MarkDataChanged, and Add(sample, False)
        ' never does.
        If (Not [Shared].SharedState.blnCurrentDataChanged) And (blnDataChange) Then
            [Shared].DrillingHelpers.MarkDataChanged()
        End If
    End Sub


    ''' <summary>
    ''' Removes a sample by object identity and may request a save. A Nothing argument makes the
    ''' call do nothing at all, including no save.
    ''' </summary>
    Public Sub DeleteBarcodeSample(ByVal BarcodeSample As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample, ByVal blnDataChange As Boolean)
        If Not BarcodeSample Is Nothing Then

            ' IsNot compares references, so a different sample object with the same barcode and
            ' values stays in the array. If the same object was added twice, both occurrences are
            ' removed. The query builds a new array, which replaces the old one through the
            ' setter.
            Me.BarcodeSamples = (From st In If(Me.BarcodeSamples, New B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample() {}) Where st IsNot BarcodeSample).ToArray

            ' An empty result becomes Nothing again, so an emptied layer matches one that never
            ' had samples. It writes no wrapper element, and the next AddBarcodeSample takes its
            ' first-sample branch.
            If Me.BarcodeSamples.Length = 0 Then
                Me.BarcodeSamples = Nothing

            End If

            ' Same save rule as in AddBarcodeSample. It applies even when the given sample was not
            ' in the array and nothing was removed.
            If (Not [Shared].SharedState.blnCurrentDataChanged) And (blnDataChange) Then
                [Shared].DrillingHelpers.MarkDataChanged()
            End If

        End If
    End Sub


End Class

''' <summary>
''' One barcoded sample taken from a drill layer. It carries its own sample-taker fields, separate
''' from the layer's, so a sample can name different takers than its layer. It has no methods; the
''' owning layer adds and removes it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.solviro.example/2009/05/B2B")> _
Public Class B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample

    ''' <summary>
    ''' Date and time are held as a single string in whatever format the caller writes; nothing here
    ''' parses or validates it.
    ''' </summary>
    Private _DateTime As String

    Private _SpitStirred As String

    Private _Matrix As String

    ''' <summary>
    ''' The barcode is plain text. This class does not check that barcodes are unique, and deleting
    ''' a sample from its layer matches on the object itself, not on this value.
    ''' </summary>
    Private _Barcode As String

    ''' <summary>
    ''' These taker fields are filled independently of the layer's, so copying takers from the
    ''' layer, if wanted, is up to the calling code.
    ''' </summary>
    Private _Sampletaker1 As String

    Private _CompanySampletaker1 As String

    Private _CertificatesSampletaker1 As String

    Private _Sampletaker2 As String

    Private _CompanySampletaker2 As String

    Private _CertificatesSampletaker2 As String

    ''' <summary>
    ''' Stored as text rather than a Boolean, so its meaning depends on the strings the caller
    ''' writes.
    ''' </summary>
    Private _TransportedToLab As String

    ''' <summary>
    ''' Attribute on the BarcodeSample element. It defaults to 0, and nothing in this class assigns
    ''' it.
    ''' </summary>
    Private _ID As Integer


    ''' <summary>
    ''' The property is named like the System.DateTime type, so code inside this class that needs
    ''' the type must qualify it.
    ''' </summary>
    Public Property DateTime() As String
        Get
            Return Me._DateTime
        End Get
        Set(ByVal value As String)
            Me._DateTime = value
        End Set
    End Property


    Public Property SpitStirred() As String
        Get
            Return Me._SpitStirred
        End Get
        Set(ByVal value As String)
            Me._SpitStirred = value
        End Set
    End Property


    Public Property Matrix() As String
        Get
            Return Me._Matrix
        End Get
        Set(ByVal value As String)
            Me._Matrix = value
        End Set
    End Property


    Public Property Barcode() As String
        Get
            Return Me._Barcode
        End Get
        Set(ByVal value As String)
            Me._Barcode = value
        End Set
    End Property


    Public Property Sampletaker1() As String
        Get
            Return Me._Sampletaker1
        End Get
        Set(ByVal value As String)
            Me._Sampletaker1 = value
        End Set
    End Property


    Public Property CompanySampletaker1() As String
        Get
            Return Me._CompanySampletaker1
        End Get
        Set(ByVal value As String)
            Me._CompanySampletaker1 = value
        End Set
    End Property


    Public Property CertificatesSampletaker1() As String
        Get
            Return Me._CertificatesSampletaker1
        End Get
        Set(ByVal value As String)
            Me._CertificatesSampletaker1 = value
        End Set
    End Property


    Public Property Sampletaker2() As String
        Get
            Return Me._Sampletaker2
        End Get
        Set(ByVal value As String)
            Me._Sampletaker2 = value
        End Set
    End Property


    Public Property CompanySampletaker2() As String
        Get
            Return Me._CompanySampletaker2
        End Get
        Set(ByVal value As String)
            Me._CompanySampletaker2 = value
        End Set
    End Property


    Public Property CertificatesSampletaker2() As String
        Get
            Return Me._CertificatesSampletaker2
        End Get
        Set(ByVal value As String)
            Me._CertificatesSampletaker2 = value
        End Set
    End Property


    Public Property TransportedToLab() As String
        Get
            Return Me._TransportedToLab
        End Get
        Set(ByVal value As String)
            Me._TransportedToLab = value
        End Set
    End Property


    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            Me._ID = value
        End Set
    End Property

End Class

''' <summary>
''' An asbestos test trench attached to a drill layer. It holds weather fields, trench size, sieve
''' and mass values, and its own array of barcoded samples. That array is managed by the same
''' add-and-delete logic as the layer's, including the shared save rule.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.solviro.example/2009/05/B2B")> _
Public Class B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrench

    ''' <summary>
    ''' The trench has its own sample-taker triples, separate from both the layer's and its
    ''' samples'.
    ''' </summary>
    Private _Sampletaker1 As String

    Private _CompanySampletaker1 As String

    Private _CertificatesSampletaker1 As String

    Private _Sampletaker2 As String

    Private _CompanySampletaker2 As String

    Private _CertificatesSampletaker2 As String

    ''' <summary>
    ''' Wind direction, wind force, visibility and precipitation are free text like all other fields
    ''' here.
    ''' </summary>
    Private _WindDirection As String

    Private _WindForce As String

    Private _Visibility As String

    Private _Precipitation As String

    ''' <summary>
    ''' Length and width are text, so any area or volume must be worked out by the caller after
    ''' parsing.
    ''' </summary>
    Private _TrenchLength As String

    Private _TrenchWidth As String

    ''' <summary>
    ''' Sieve, density, fraction on sieve and the sieved and asbestos masses are stored as entered.
    ''' This class computes nothing from them, for example no ratio of MassAsbestos to MassSieved.
    ''' </summary>
    Private _Sieve As String

    Private _Density As String

    Private _FractionOnSieve As String

    Private _MassSieved As String

    Private _MassAsbestos As String

    ''' <summary>
    ''' Stored as text like the other measurements; no unit or range is enforced here.
    ''' </summary>
    Private _LevelDryMaterial As String

    ''' <summary>
    ''' Same rule as the layer's array: Nothing means no samples. AddBarcodeSample and
    ''' DeleteBarcodeSample below keep this rule.
    ''' </summary>
    Private _BarcodeSamples() As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample

    ''' <summary>
    ''' Written as an attribute of the TestTrench element and left out when Nothing. Unlike the
    ''' layer and the samples, the trench has no integer ID.
    ''' </summary>
    Private _CreationDate As String


    Public Property Sampletaker1() As String
        Get
            Return Me._Sampletaker1
        End Get
        Set(ByVal value As String)
            Me._Sampletaker1 = value
        End Set
    End Property


    Public Property CompanySampletaker1() As String
        Get
            Return Me._CompanySampletaker1
        End Get
        Set(ByVal value As String)
            Me._CompanySampletaker1 = value
        End Set
    End Property


    Public Property CertificatesSampletaker1() As String
        Get
            Return Me._CertificatesSampletaker1
        End Get
        Set(ByVal value As String)
            Me._CertificatesSampletaker1 = value
        End Set
    End Property


    Public Property Sampletaker2() As String
        Get
            Return Me._Sampletaker2
        End Get
        Set(ByVal value As String)
            Me._Sampletaker2 = value
        End Set
    End Property


    Public Property CompanySampletaker2() As String
        Get
            Return Me._CompanySampletaker2
        End Get
        Set(ByVal value As String)
            Me._CompanySampletaker2 = value
        End Set
    End Property


    Public Property CertificatesSampletaker2() As String
        Get
            Return Me._CertificatesSampletaker2
        End Get
        Set(ByVal value As String)
            Me._CertificatesSampletaker2 = value
        End Set
    End Property


    Public Property WindDirection() As String
        Get
            Return Me._WindDirection
        End Get
        Set(ByVal value As String)
            Me._WindDirection = value
        End Set
    End Property


    Public Property WindForce() As String
        Get
            Return Me._WindForce
        End Get
        Set(ByVal value As String)
            Me._WindForce = value
        End Set
    End Property


    Public Property Visibility() As String
        Get
            Return Me._Visibility
        End Get
        Set(ByVal value As String)
            Me._Visibility = value
        End Set
    End Property


    Public Property Precipitation() As String
        Get
            Return Me._Precipitation
        End Get
        Set(ByVal value As String)
            Me._Precipitation = value
        End Set
    End Property


    Public Property TrenchLength() As String
        Get
            Return Me._TrenchLength
        End Get
        Set(ByVal value As String)
            Me._TrenchLength = value
        End Set
    End Property


    Public Property TrenchWidth() As String
        Get
            Return Me._TrenchWidth
        End Get
        Set(ByVal value As String)
            Me._TrenchWidth = value
        End Set
    End Property


    Public Property Sieve() As String
        Get
            Return Me._Sieve
        End Get
        Set(ByVal value As String)
            Me._Sieve = value
        End Set
    End Property


    Public Property Density() As String
        Get
            Return Me._Density
        End Get
        Set(ByVal value As String)
            Me._Density = value
        End Set
    End Property


    Public Property FractionOnSieve() As String
        Get
            Return Me._FractionOnSieve
        End Get
        Set(ByVal value As String)
            Me._FractionOnSieve = value
        End Set
    End Property


    Public Property MassSieved() As String
        Get
            Return Me._MassSieved
        End Get
        Set(ByVal value As String)
            Me._MassSieved = value
        End Set
    End Property


    Public Property MassAsbestos() As String
        Get
            Return Me._MassAsbestos
        End Get
        Set(ByVal value As String)
            Me._MassAsbestos = value
        End Set
    End Property


    Public Property LevelDryMaterial() As String
        Get
            Return Me._LevelDryMaterial
        End Get
        Set(ByVal value As String)
            Me._LevelDryMaterial = value
        End Set
    End Property


    ''' <summary>
    ''' Items are written as BarcodeSample elements inside a BarcodeSamples wrapper, the same
    ''' element names the layer uses. The item type is the trench sample type, so the two arrays
    ''' cannot hold each other's samples.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("BarcodeSample", IsNullable:=false)>  _
    Public Property BarcodeSamples() As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample()
        Get
            Return Me._BarcodeSamples
        End Get
        Set(ByVal value As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample())
            Me._BarcodeSamples = value
        End Set
    End Property


    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CreationDate() As String
        Get
            Return Me._CreationDate
        End Get
        Set(ByVal value As String)
            Me._CreationDate = value
        End Set
    End Property


    ''' <summary>
    ''' Works like the layer's AddBarcodeSample. The first add creates a one-slot array, and each
    ''' later add copies into an array one slot longer. For example, with one sample UBound 0
    ''' becomes 1 and the new sample sits at index 1.
    ''' </summary>
    Public Sub AddBarcodeSample(ByVal BarcodeSample As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample, ByVal blnDataChange As Boolean)
        If Me.BarcodeSamples Is Nothing Then
            ReDim Me.BarcodeSamples(0)
        Else
            ' Each add copies the whole existing array into the resized one.
            ReDim Preserve Me.BarcodeSamples(UBound(Me.BarcodeSamples) + 1)
        End If
        Me.BarcodeSamples(UBound(Me.BarcodeSamples)) = BarcodeSample
        ' MarkDataChanged is called only for a caller-marked data change while the shared changed flag is
        ' still False, exactly as for layer samples.
        If (Not [Shared].SharedState.blnCurrentDataChanged) And (blnDataChange) Then
            [Shared].DrillingHelpers.MarkDataChanged()
        End If
    End Sub


    ''' <summary>
    ''' Removes a trench sample by object identity. A Nothing argument ends the call without
    ''' touching the array or saving.
    ''' </summary>
    Public Sub DeleteBarcodeSample(ByVal BarcodeSample As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample, ByVal blnDataChange As Boolean)
        If Not BarcodeSample Is Nothing Then

            ' Every reference to this exact object is filtered out into a new array. Equal-looking
            ' but distinct sample objects are kept.
            Me.BarcodeSamples = (From st In If(Me.BarcodeSamples, New B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample() {}) Where st IsNot BarcodeSample).ToArray

            ' Setting an empty result back to Nothing keeps the empty case identical to a trench
            ' that never had samples, both in the XML and for the next add.
            If Me.BarcodeSamples.Length = 0 Then
                Me.BarcodeSamples = Nothing

            End If

            ' The save rule is applied even when the sample was not found and the array is
            ' unchanged.
            If (Not [Shared].SharedState.blnCurrentDataChanged) And (blnDataChange) Then
                [Shared].DrillingHelpers.MarkDataChanged()
            End If

        End If
    End Sub


End Class

''' <summary>
''' One barcoded sample from a test trench. Compared with a layer sample it adds Samplename and has
''' no SpitStirred field. It is a separate type, and only the trench's add and delete methods take
''' it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.solviro.example/2009/05/B2B")> _
Public Class B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample

    ''' <summary>
    ''' Free-text sample name; nothing here checks that it is unique within the trench.
    ''' </summary>
    Private _Samplename As String

    ''' <summary>
    ''' Held as a single string with no parsing, like the layer sample's DateTime.
    ''' </summary>
    Private _DateTime As String

    Private _Matrix As String

    Private _Barcode As String

    Private _Sampletaker1 As String

    Private _CompanySampletaker1 As String

    Private _CertificatesSampletaker1 As String

    Private _Sampletaker2 As String

    Private _CompanySampletaker2 As String

    Private _CertificatesSampletaker2 As String

    ''' <summary>
    ''' A string rather than a Boolean, so any yes or no meaning depends on the text the caller
    ''' stores.
    ''' </summary>
    Private _TransportedToLab As String

    ''' <summary>
    ''' Attribute on the trench sample's element. It defaults to 0, and nothing in this class
    ''' assigns it.
    ''' </summary>
    Private _ID As Integer


    Public Property Samplename() As String
        Get
            Return Me._Samplename
        End Get
        Set(ByVal value As String)
            Me._Samplename = value
        End Set
    End Property


    Public Property DateTime() As String
        Get
            Return Me._DateTime
        End Get
        Set(ByVal value As String)
            Me._DateTime = value
        End Set
    End Property


    Public Property Matrix() As String
        Get
            Return Me._Matrix
        End Get
        Set(ByVal value As String)
            Me._Matrix = value
        End Set
    End Property


    Public Property Barcode() As String
        Get
            Return Me._Barcode
        End Get
        Set(ByVal value As String)
            Me._Barcode = value
        End Set
    End Property


    Public Property Sampletaker1() As String
        Get
            Return Me._Sampletaker1
        End Get
        Set(ByVal value As String)
            Me._Sampletaker1 = value
        End Set
    End Property


    Public Property CompanySampletaker1() As String
        Get
            Return Me._CompanySampletaker1
        End Get
        Set(ByVal value As String)
            Me._CompanySampletaker1 = value
        End Set
    End Property


    Public Property CertificatesSampletaker1() As String
        Get
            Return Me._CertificatesSampletaker1
        End Get
        Set(ByVal value As String)
            Me._CertificatesSampletaker1 = value
        End Set
    End Property


    Public Property Sampletaker2() As String
        Get
            Return Me._Sampletaker2
        End Get
        Set(ByVal value As String)
            Me._Sampletaker2 = value
        End Set
    End Property


    Public Property CompanySampletaker2() As String
        Get
            Return Me._CompanySampletaker2
        End Get
        Set(ByVal value As String)
            Me._CompanySampletaker2 = value
        End Set
    End Property


    Public Property CertificatesSampletaker2() As String
        Get
            Return Me._CertificatesSampletaker2
        End Get
        Set(ByVal value As String)
            Me._CertificatesSampletaker2 = value
        End Set
    End Property


    Public Property TransportedToLab() As String
        Get
            Return Me._TransportedToLab
        End Get
        Set(ByVal value As String)
            Me._TransportedToLab = value
        End Set
    End Property


    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            Me._ID = value
        End Set
    End Property

End Class

''' <summary>
''' A depth range with an ID, for a filter shingle layer. It has no methods and no reference to
''' drill layers in this class, and its depths are unvalidated text like the layer depths.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.solviro.example/2009/05/B2B")> _
Public Class B2B6DataProjectSIKB2000DrillingFilterShingleLayer

    ''' <summary>
    ''' Nothing here checks that DepthTop is above DepthBottom or that either value parses as a
    ''' number.
    ''' </summary>
    Private _DepthTop As String

    Private _DepthBottom As String

    Private _ID As Integer


    Public Property DepthTop() As String
        Get
            Return Me._DepthTop
        End Get
        Set(ByVal value As String)
            Me._DepthTop = value
        End Set
    End Property


    Public Property DepthBottom() As String
        Get
            Return Me._DepthBottom
        End Get
        Set(ByVal value As String)
            Me._DepthBottom = value
        End Set
    End Property


    ''' <summary>
    ''' Written as an XML attribute and always present, as 0 when never set.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            Me._ID = value
        End Set
    End Property

End Class

End Namespace

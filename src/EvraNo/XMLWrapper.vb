Imports System.Xml.Serialization
Imports [Shared]
Imports Resources

Namespace EvraNo
''' <summary>
''' Serializable record for one individual sample in the project XML. The XmlType attribute marks
''' the type anonymous, so it maps to an inline element type in the given namespace rather than to a
''' named schema type. DebuggerStepThrough makes the debugger step over its members. Apart from the
''' two collection methods at the end, every member is a field-backed property, so the serializer
''' reads and writes state directly with no validation or conversion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectIndividualSample
    
    ''' <summary>
    ''' Two sampler trios follow: name, company and certificates for the first sampler, then the
    ''' same three for the second. All are free text, and a field left Nothing is omitted when the
    ''' sample is written.
    ''' </summary>
    Private Sampletaker1Field As String
    
    Private CompanySampletaker1Field As String
    
    Private CertificatesSampletaker1Field As String
    
    Private Sampletaker2Field As String
    
    Private CompanySampletaker2Field As String
    
    Private CertificatesSampletaker2Field As String
    
    Private SampleNameField As String
    
    Private MatrixField As String
    
    Private DescriptionField As String
    
    ''' <summary>
    ''' GPS calibration block: a calibration point reference, validation start and end times, and
    ''' the measured latitude and longitude at start and end. All are held as strings, so no numeric
    ''' format or range is enforced here.
    ''' </summary>
    Private GPSCalibrationPointIDField As String
    
    Private GPSValidationMeasuringStartTimeField As String
    
    Private GPSValidationMeasuringEndTimeField As String
    
    Private GPSCalibrationPointStartMeasuredLattitudeField As String
    
    Private GPSCalibrationPointStartMeasuredLongitudeField As String
    
    Private GPSCalibrationPointEndMeasuredLattitudeField As String
    
    Private GPSCalibrationPointEndMeasuredLongitudeField As String
    
    Private GPSMeasuringTimeField As String
    
    ''' <summary>
    ''' Position is kept twice: as Lattitude, Longitude and Altitude, and as Grid with Norhting and
    ''' Easting. The class keeps no link between the two sets, so changing one leaves the other
    ''' untouched.
    ''' </summary>
    Private LattitudeField As String
    
    Private LongitudeField As String
    
    Private AltitudeField As String
    
    Private GridField As String
    
    Private NorhtingField As String
    
    Private EastingField As String
    
    ''' <summary>
    ''' The field observations from here through Clarity are strings as well. Values such as pH or
    ''' Temperature are stored exactly as entered, and any parsing or unit handling, for example
    ''' with ECUnit, happens outside this class.
    ''' </summary>
    Private DebietVolumeField As String
    
    Private DepthReferenceField As String
    
    Private DepthField As String
    
    Private WindDirectionField As String
    
    Private WindForceField As String
    
    Private VisibilityField As String
    
    Private AsbestosSuspectedField As String
    
    Private pHField As String
    
    Private ECField As String
    
    Private ECUnitField As String
    
    Private TemperatureField As String
    
    Private O2Field As String
    
    Private RedoxField As String
    
    Private SightDepthField As String
    
    Private ClarityField As String
    
    Private RemarkField As String
    
    ''' <summary>
    ''' Child barcode subsamples. Nothing, not an empty array, stands for no subsamples, and
    ''' AddBarcodeSample and DeleteBarcodeSample both keep that rule.
    ''' </summary>
    Private BarcodeSamplesField() As B2B6DataProjectIndividualSampleBarcodeSample
    
    ''' <summary>
    ''' Numeric identifier written as an XML attribute. An instance created in code stays at 0 until
    ''' a caller assigns a value, because nothing here allocates IDs.
    ''' </summary>
    Private IDField As Integer
    
    ''' <summary>
    ''' Creation stamp kept as text. Unlike the level-list readings and the inspection spaces, no
    ''' method of this class fills it.
    ''' </summary>
    Private IdCreationDateField As String
    
    ''' <summary>
    ''' Edit-lock marker written as an attribute; this class only stores it and never reads it.
    ''' </summary>
    Private HandheldEditLockField As String
    
    ''' <summary>
    ''' Every property in this class gets and sets its backing field with no checks, so Nothing or
    ''' any text is accepted and read back unchanged.
    ''' </summary>
    Public Property Sampletaker1() As String
        Get
            Return Me.Sampletaker1Field
        End Get
        Set
            Me.Sampletaker1Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker1() As String
        Get
            Return Me.CompanySampletaker1Field
        End Get
        Set
            Me.CompanySampletaker1Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker1() As String
        Get
            Return Me.CertificatesSampletaker1Field
        End Get
        Set
            Me.CertificatesSampletaker1Field = value
        End Set
    End Property
    
    Public Property Sampletaker2() As String
        Get
            Return Me.Sampletaker2Field
        End Get
        Set
            Me.Sampletaker2Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker2() As String
        Get
            Return Me.CompanySampletaker2Field
        End Get
        Set
            Me.CompanySampletaker2Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker2() As String
        Get
            Return Me.CertificatesSampletaker2Field
        End Get
        Set
            Me.CertificatesSampletaker2Field = value
        End Set
    End Property
    
    Public Property SampleName() As String
        Get
            Return Me.SampleNameField
        End Get
        Set
            Me.SampleNameField = value
        End Set
    End Property
    
    Public Property Matrix() As String
        Get
            Return Me.MatrixField
        End Get
        Set
            Me.MatrixField = value
        End Set
    End Property
    
    Public Property Description() As String
        Get
            Return Me.DescriptionField
        End Get
        Set
            Me.DescriptionField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The calibration point is referenced by ID text only; no lookup or check against a known
    ''' point list happens here.
    ''' </summary>
    Public Property GPSCalibrationPointID() As String
        Get
            Return Me.GPSCalibrationPointIDField
        End Get
        Set
            Me.GPSCalibrationPointIDField = value
        End Set
    End Property
    
    Public Property GPSValidationMeasuringStartTime() As String
        Get
            Return Me.GPSValidationMeasuringStartTimeField
        End Get
        Set
            Me.GPSValidationMeasuringStartTimeField = value
        End Set
    End Property
    
    Public Property GPSValidationMeasuringEndTime() As String
        Get
            Return Me.GPSValidationMeasuringEndTimeField
        End Get
        Set
            Me.GPSValidationMeasuringEndTimeField = value
        End Set
    End Property
    
    Public Property GPSCalibrationPointStartMeasuredLattitude() As String
        Get
            Return Me.GPSCalibrationPointStartMeasuredLattitudeField
        End Get
        Set
            Me.GPSCalibrationPointStartMeasuredLattitudeField = value
        End Set
    End Property
    
    Public Property GPSCalibrationPointStartMeasuredLongitude() As String
        Get
            Return Me.GPSCalibrationPointStartMeasuredLongitudeField
        End Get
        Set
            Me.GPSCalibrationPointStartMeasuredLongitudeField = value
        End Set
    End Property
    
    Public Property GPSCalibrationPointEndMeasuredLattitude() As String
        Get
            Return Me.GPSCalibrationPointEndMeasuredLattitudeField
        End Get
        Set
            Me.GPSCalibrationPointEndMeasuredLattitudeField = value
        End Set
    End Property
    
    Public Property GPSCalibrationPointEndMeasuredLongitude() As String
        Get
            Return Me.GPSCalibrationPointEndMeasuredLongitudeField
        End Get
        Set
            Me.GPSCalibrationPointEndMeasuredLongitudeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Measuring time is free text, separate from the validation start and end times above, and
    ''' none of the three is compared with the others.
    ''' </summary>
    Public Property GPSMeasuringTime() As String
        Get
            Return Me.GPSMeasuringTimeField
        End Get
        Set
            Me.GPSMeasuringTimeField = value
        End Set
    End Property
    
    Public Property Lattitude() As String
        Get
            Return Me.LattitudeField
        End Get
        Set
            Me.LattitudeField = value
        End Set
    End Property
    
    Public Property Longitude() As String
        Get
            Return Me.LongitudeField
        End Get
        Set
            Me.LongitudeField = value
        End Set
    End Property
    
    Public Property Altitude() As String
        Get
            Return Me.AltitudeField
        End Get
        Set
            Me.AltitudeField = value
        End Set
    End Property
    
    Public Property Grid() As String
        Get
            Return Me.GridField
        End Get
        Set
            Me.GridField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Grid coordinates are taken as typed. Nothing checks that Norhting and Easting belong to the
    ''' system named in Grid.
    ''' </summary>
    Public Property Norhting() As String
        Get
            Return Me.NorhtingField
        End Get
        Set
            Me.NorhtingField = value
        End Set
    End Property
    
    Public Property Easting() As String
        Get
            Return Me.EastingField
        End Get
        Set
            Me.EastingField = value
        End Set
    End Property
    
    Public Property DebietVolume() As String
        Get
            Return Me.DebietVolumeField
        End Get
        Set
            Me.DebietVolumeField = value
        End Set
    End Property
    
    Public Property DepthReference() As String
        Get
            Return Me.DepthReferenceField
        End Get
        Set
            Me.DepthReferenceField = value
        End Set
    End Property
    
    Public Property Depth() As String
        Get
            Return Me.DepthField
        End Get
        Set
            Me.DepthField = value
        End Set
    End Property
    
    Public Property WindDirection() As String
        Get
            Return Me.WindDirectionField
        End Get
        Set
            Me.WindDirectionField = value
        End Set
    End Property
    
    Public Property WindForce() As String
        Get
            Return Me.WindForceField
        End Get
        Set
            Me.WindForceField = value
        End Set
    End Property
    
    Public Property Visibility() As String
        Get
            Return Me.VisibilityField
        End Get
        Set
            Me.VisibilityField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Kept as text, so any flag value the caller chooses is stored; no asbestos inspection is
    ''' created or linked from here.
    ''' </summary>
    Public Property AsbestosSuspected() As String
        Get
            Return Me.AsbestosSuspectedField
        End Get
        Set
            Me.AsbestosSuspectedField = value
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
            Return Me.ECField
        End Get
        Set
            Me.ECField = value
        End Set
    End Property
    
    Public Property ECUnit() As String
        Get
            Return Me.ECUnitField
        End Get
        Set
            Me.ECUnitField = value
        End Set
    End Property
    
    Public Property Temperature() As String
        Get
            Return Me.TemperatureField
        End Get
        Set
            Me.TemperatureField = value
        End Set
    End Property
    
    Public Property O2() As String
        Get
            Return Me.O2Field
        End Get
        Set
            Me.O2Field = value
        End Set
    End Property
    
    Public Property Redox() As String
        Get
            Return Me.RedoxField
        End Get
        Set
            Me.RedoxField = value
        End Set
    End Property
    
    Public Property SightDepth() As String
        Get
            Return Me.SightDepthField
        End Get
        Set
            Me.SightDepthField = value
        End Set
    End Property
    
    Public Property Clarity() As String
        Get
            Return Me.ClarityField
        End Get
        Set
            Me.ClarityField = value
        End Set
    End Property
    
    Public Property Remark() As String
        Get
            Return Me.RemarkField
        End Get
        Set
            Me.RemarkField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlArrayItem makes each entry serialize as a BarcodeSample element inside a BarcodeSamples
    ''' wrapper. IsNullable False means a Nothing entry is left out rather than written as nil. The
    ''' getter hands back the live array, so changing its elements changes this sample directly.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("BarcodeSample", IsNullable:=false)>  _
    Public Property BarcodeSamples() As B2B6DataProjectIndividualSampleBarcodeSample()
        Get
            Return Me.BarcodeSamplesField
        End Get
        Set
            Me.BarcodeSamplesField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Serialized as an attribute on the sample's start tag, not as a child element.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            Return Me.IDField
        End Get
        Set
            Me.IDField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Attribute text, with no format enforced by this class.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IdCreationDate() As String
        Get
            Return Me.IdCreationDateField
        End Get
        Set
            Me.IdCreationDateField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Attribute text that the collection methods below neither read nor change.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property HandheldEditLock() As String
        Get
            Return Me.HandheldEditLockField
        End Get
        Set
            Me.HandheldEditLockField = value
        End Set
    End Property
    
    ''Collection
    Public Sub AddBarcodeSample(ByVal BarcodeSample As B2B6DataProjectIndividualSampleBarcodeSample, ByVal blnDataChange As Boolean)
        ' Appends by growing the array one slot per call. With Nothing, ReDim (0) makes a
        ' one-element array. With three entries UBound is 2, so ReDim Preserve to 3 gives four
        ' slots and the new item lands at index 3. The same reference can be added twice, and no
        ' creation stamp or sampler default is applied here.
        If Me.BarcodeSamples Is Nothing Then
            ReDim Me.BarcodeSamples(0)
        Else
            ReDim Preserve Me.BarcodeSamples(UBound(Me.BarcodeSamples) + 1)
        End If
        ' UBound is read again after the resize, so it points at the newly created last slot.
        Me.BarcodeSamples(UBound(Me.BarcodeSamples)) = BarcodeSample
        ' The shared changed flag is set only when it is still False and the caller passed True.
        ' Passing False appends without flagging unsaved work. Once the flag is set, further adds
        ' do not call MarkDataChanged again.
        If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub
    
    ''' <summary>
    ''' Removes by reference, not by value: a separate object with identical fields stays, while
    ''' every slot holding this exact object is dropped. A Nothing argument returns at once, without
    ''' touching the flag.
    ''' </summary>
    Public Sub DeleteBarcodeSample(ByVal BarcodeSample As B2B6DataProjectIndividualSampleBarcodeSample, ByVal blnDataChange As Boolean)

        If BarcodeSample Is Nothing OrElse Me.BarcodeSamples Is Nothing Then
            Exit Sub
        End If

        ' The query builds a new array, so a caller holding the old array still sees the removed
        ' item. Example: [A, B, C] minus B gives [A, C]. A subsample that is not in the list
        ' leaves the contents equal but still replaces the array.
        Me.BarcodeSamples = (From list In Me.BarcodeSamples Where list IsNot BarcodeSample).ToArray
        ' An emptied list goes back to Nothing, so the empty state matches what AddBarcodeSample
        ' expects and what deserialization gives when no BarcodeSamples element is present.
        If Me.BarcodeSamples.Length = 0 Then
            Me.BarcodeSamples = Nothing
        End If
        ' Unsaved changes are marked even when nothing was removed, as long as blnDataChange is
        ' True and the flag is not yet set.
        If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
            DrillingHelpers.MarkDataChanged()
        End If

    End Sub

End Class

''' <summary>
''' Serializable barcoded subsample held in an individual sample's BarcodeSamples array. It repeats
''' both sampler trios at its own level, so a subsample can name samplers different from its parent.
''' AddBarcodeSample does not copy them across.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectIndividualSampleBarcodeSample
    
    ''' <summary>
    ''' Date and time kept as text in whatever format the caller writes; nothing here parses or
    ''' stamps it.
    ''' </summary>
    Private DateTimeField As String
    
    Private MatrixField As String
    
    Private BarcodeField As String
    
    Private Sampletaker1Field As String
    
    Private CompanySampletaker1Field As String
    
    Private CertificatesSampletaker1Field As String
    
    Private Sampletaker2Field As String
    
    Private CompanySampletaker2Field As String
    
    Private CertificatesSampletaker2Field As String
    
    ''' <summary>
    ''' Lab transport state is plain text; no fixed set of values is enforced.
    ''' </summary>
    Private TransportedToLabField As String
    
    ''' <summary>
    ''' The only attribute on this type. There is no IdCreationDate here, which is why
    ''' AddBarcodeSample sets no creation stamp.
    ''' </summary>
    Private IDField As Integer
    
    ''' <summary>
    ''' DateTime is bracketed because it is also a type name in Visual Basic. The brackets let the
    ''' property, and so the XML element, keep that name.
    ''' </summary>
    Public Property [DateTime]() As String
        Get
            Return Me.DateTimeField
        End Get
        Set
            Me.DateTimeField = value
        End Set
    End Property
    
    Public Property Matrix() As String
        Get
            Return Me.MatrixField
        End Get
        Set
            Me.MatrixField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The barcode is stored as given. Uniqueness across subsamples is not checked here or in
    ''' AddBarcodeSample.
    ''' </summary>
    Public Property Barcode() As String
        Get
            Return Me.BarcodeField
        End Get
        Set
            Me.BarcodeField = value
        End Set
    End Property
    
    Public Property Sampletaker1() As String
        Get
            Return Me.Sampletaker1Field
        End Get
        Set
            Me.Sampletaker1Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker1() As String
        Get
            Return Me.CompanySampletaker1Field
        End Get
        Set
            Me.CompanySampletaker1Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker1() As String
        Get
            Return Me.CertificatesSampletaker1Field
        End Get
        Set
            Me.CertificatesSampletaker1Field = value
        End Set
    End Property
    
    Public Property Sampletaker2() As String
        Get
            Return Me.Sampletaker2Field
        End Get
        Set
            Me.Sampletaker2Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker2() As String
        Get
            Return Me.CompanySampletaker2Field
        End Get
        Set
            Me.CompanySampletaker2Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker2() As String
        Get
            Return Me.CertificatesSampletaker2Field
        End Get
        Set
            Me.CertificatesSampletaker2Field = value
        End Set
    End Property
    
    Public Property TransportedToLab() As String
        Get
            Return Me.TransportedToLabField
        End Get
        Set
            Me.TransportedToLabField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            Return Me.IDField
        End Get
        Set
            Me.IDField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Serializable levelling list. It holds a header with sampler trios, a list name, a height
''' reference point and an angle unit, plus an array of single readings managed by
''' AddIndividualMeasuring and DeleteIndividualMeasurement.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectLevelList
    
    Private Sampletaker1Field As String
    
    Private CompanySampletaker1Field As String
    
    Private CertificatesSampletaker1Field As String
    
    Private Sampletaker2Field As String
    
    Private CompanySampletaker2Field As String
    
    Private CertificatesSampletaker2Field As String
    
    Private LevelListNameField As String
    
    ''' <summary>
    ''' The reference point is kept as text, and this class computes no heights from it.
    ''' </summary>
    Private HeightReferencePointIDField As String
    
    ''' <summary>
    ''' Unit label for the angle readings stored on each measuring; the class does no conversion.
    ''' </summary>
    Private AngleUnitField As String
    
    ''' <summary>
    ''' Readings array. Nothing means none, the same empty convention the other child arrays use.
    ''' </summary>
    Private IndividualMeasuringsField() As B2B6DataProjectLevelListIndividualMeasuring
    
    Private IDField As Integer
    
    Private IdCreationDateField As String
    
    Private HandheldEditLockField As String
    
    Public Property Sampletaker1() As String
        Get
            Return Me.Sampletaker1Field
        End Get
        Set
            Me.Sampletaker1Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker1() As String
        Get
            Return Me.CompanySampletaker1Field
        End Get
        Set
            Me.CompanySampletaker1Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker1() As String
        Get
            Return Me.CertificatesSampletaker1Field
        End Get
        Set
            Me.CertificatesSampletaker1Field = value
        End Set
    End Property
    
    Public Property Sampletaker2() As String
        Get
            Return Me.Sampletaker2Field
        End Get
        Set
            Me.Sampletaker2Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker2() As String
        Get
            Return Me.CompanySampletaker2Field
        End Get
        Set
            Me.CompanySampletaker2Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker2() As String
        Get
            Return Me.CertificatesSampletaker2Field
        End Get
        Set
            Me.CertificatesSampletaker2Field = value
        End Set
    End Property
    
    Public Property LevelListName() As String
        Get
            Return Me.LevelListNameField
        End Get
        Set
            Me.LevelListNameField = value
        End Set
    End Property
    
    Public Property HeightReferencePointID() As String
        Get
            Return Me.HeightReferencePointIDField
        End Get
        Set
            Me.HeightReferencePointIDField = value
        End Set
    End Property
    
    Public Property AngleUnit() As String
        Get
            Return Me.AngleUnitField
        End Get
        Set
            Me.AngleUnitField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each reading serializes as an IndividualMeasuring element inside an IndividualMeasurings
    ''' wrapper. Nothing entries are skipped on write because IsNullable is False.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("IndividualMeasuring", IsNullable:=false)>  _
    Public Property IndividualMeasurings() As B2B6DataProjectLevelListIndividualMeasuring()
        Get
            Return Me.IndividualMeasuringsField
        End Get
        Set
            Me.IndividualMeasuringsField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            Return Me.IDField
        End Get
        Set
            Me.IDField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IdCreationDate() As String
        Get
            Return Me.IdCreationDateField
        End Get
        Set
            Me.IdCreationDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property HandheldEditLock() As String
        Get
            Return Me.HandheldEditLockField
        End Get
        Set
            Me.HandheldEditLockField = value
        End Set
    End Property

    ''' <summary>
    ''' Prepares a reading before appending it: it stamps the creation time, fills sampler defaults
    ''' from the shared sampler table, then grows the array by one slot the same way
    ''' AddBarcodeSample does. The stamp and defaults are written onto the passed object itself, so
    ''' the caller's reference sees them after the call.
    ''' </summary>
    Public Sub AddIndividualMeasuring(ByVal IndMeas As B2B6DataProjectLevelListIndividualMeasuring, ByVal blnDataChange As Boolean)

        If IndMeas IsNot Nothing Then
            ' Every added reading gets the current local time in the DrillingHelpers seconds format,
            ' overwriting any IdCreationDate the caller set.
            IndMeas.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
            ' If the first sampler still equals the value StringDecoder3 returns for this key, the
            ' whole first trio is replaced from row 1 of SharedState.strMonsternemersArray.
            ' Columns 1, 2 and 3 feed the name, company and certificates.
            If IndMeas.Sampletaker1 = [Shared].StringDecoder3.DecodeString(490695052) Then
                IndMeas.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                IndMeas.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                IndMeas.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' The second trio is filled from row 2 only when both tests hold: Sampletaker2 equals
            ' the CharTable value, and the entry at row 11, column 1 equals the StringDecoder
            ' value. If either test fails, the reading keeps its own second sampler. And evaluates
            ' both sides, so row 11 is read even when the first test fails.
            If IndMeas.Sampletaker2 = CharTable.Decrypt(1261222980) And SharedState.strMonsternemersArray(11, 1) = [Shared].StringDecoder.Decode(490695049) Then
                IndMeas.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                IndMeas.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                IndMeas.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If
        ' Same append pattern as the other Add methods: Nothing becomes a one-slot array;
        ' otherwise ReDim Preserve adds one slot and the reading goes into the last index.
        If Me.IndividualMeasurings Is Nothing Then
            ReDim Me.IndividualMeasurings(0)
        Else
            ReDim Preserve Me.IndividualMeasurings(UBound(Me.IndividualMeasurings) + 1)
        End If
        Me.IndividualMeasurings(UBound(Me.IndividualMeasurings)) = IndMeas
        ' The flag is marked only once and only when the caller asks, matching the other
        ' collection methods.
        If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Removes every slot holding this exact object, compared by reference. It returns early only
    ''' when there is no list at all. The argument is not tested for Nothing, so passing Nothing
    ''' removes only Nothing entries, if any, and can still mark data changed.
    ''' </summary>
    Public Sub DeleteIndividualMeasurement(ByVal IndMeas As B2B6DataProjectLevelListIndividualMeasuring, ByVal blnDataChange As Boolean)

        If Me.IndividualMeasurings Is Nothing Then
            Exit Sub
        End If

        ' A new array replaces the field, so an earlier copy of the array keeps the removed
        ' reading. Example: four readings with the target at index 2 become a three-element array
        ' in the original order.
        Me.IndividualMeasurings = (From list In Me.IndividualMeasurings Where list IsNot IndMeas).ToArray
        ' An emptied list goes back to Nothing, keeping the empty convention
        ' AddIndividualMeasuring relies on.
        If Me.IndividualMeasurings.Length = 0 Then
            Me.IndividualMeasurings = Nothing
        End If
        If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
            DrillingHelpers.MarkDataChanged()
        End If

    End Sub

End Class

''' <summary>
''' Serializable single levelling reading. Besides its own sampler trio, it holds ID text linking it
''' to an individual sample, an SIKB2000 drilling or gauge tube, or a water-bottom traverse profile
''' and bank. The staff, direction, angle and thread readings are stored as strings.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectLevelListIndividualMeasuring
    
    Private Sampletaker1Field As String
    
    Private CompanySampletaker1Field As String
    
    Private CertificatesSampletaker1Field As String
    
    Private Sampletaker2Field As String
    
    Private CompanySampletaker2Field As String
    
    Private CertificatesSampletaker2Field As String
    
    ''' <summary>
    ''' The first two trios are overwritten by AddIndividualMeasuring when they still hold its
    ''' default marker values, so set them before adding the reading if they must be kept.
    ''' </summary>
    Private PositionNameField As String
    
    ''' <summary>
    ''' These link fields hold IDs as text. Nothing in this class checks that the referenced sample,
    ''' drilling or profile exists or that only one link is filled.
    ''' </summary>
    Private IndividualSampleIDField As String
    
    Private SIKB2000DrillingIDField As String
    
    Private SIKB2000DrillingGaugeTubeIDField As String
    
    Private WaterBottomTraverseProfileIDField As String
    
    Private WaterBottomTraverseProfileBankField As String
    
    ''' <summary>
    ''' Staff through UpperThread are raw reading values as typed; no arithmetic between the thread
    ''' readings is done here.
    ''' </summary>
    Private StaffField As String
    
    Private NorthDirectionField As String
    
    Private AngleField As String
    
    Private LowerThreadField As String
    
    Private UpperThreadField As String
    
    Private IDField As Integer
    
    Private IdCreationDateField As String
    
    Public Property Sampletaker1() As String
        Get
            Return Me.Sampletaker1Field
        End Get
        Set
            Me.Sampletaker1Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker1() As String
        Get
            Return Me.CompanySampletaker1Field
        End Get
        Set
            Me.CompanySampletaker1Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker1() As String
        Get
            Return Me.CertificatesSampletaker1Field
        End Get
        Set
            Me.CertificatesSampletaker1Field = value
        End Set
    End Property
    
    Public Property Sampletaker2() As String
        Get
            Return Me.Sampletaker2Field
        End Get
        Set
            Me.Sampletaker2Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker2() As String
        Get
            Return Me.CompanySampletaker2Field
        End Get
        Set
            Me.CompanySampletaker2Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker2() As String
        Get
            Return Me.CertificatesSampletaker2Field
        End Get
        Set
            Me.CertificatesSampletaker2Field = value
        End Set
    End Property
    
    Public Property PositionName() As String
        Get
            Return Me.PositionNameField
        End Get
        Set
            Me.PositionNameField = value
        End Set
    End Property
    
    Public Property IndividualSampleID() As String
        Get
            Return Me.IndividualSampleIDField
        End Get
        Set
            Me.IndividualSampleIDField = value
        End Set
    End Property
    
    Public Property SIKB2000DrillingID() As String
        Get
            Return Me.SIKB2000DrillingIDField
        End Get
        Set
            Me.SIKB2000DrillingIDField = value
        End Set
    End Property
    
    Public Property SIKB2000DrillingGaugeTubeID() As String
        Get
            Return Me.SIKB2000DrillingGaugeTubeIDField
        End Get
        Set
            Me.SIKB2000DrillingGaugeTubeIDField = value
        End Set
    End Property
    
    Public Property WaterBottomTraverseProfileID() As String
        Get
            Return Me.WaterBottomTraverseProfileIDField
        End Get
        Set
            Me.WaterBottomTraverseProfileIDField = value
        End Set
    End Property
    
    Public Property WaterBottomTraverseProfileBank() As String
        Get
            Return Me.WaterBottomTraverseProfileBankField
        End Get
        Set
            Me.WaterBottomTraverseProfileBankField = value
        End Set
    End Property
    
    Public Property Staff() As String
        Get
            Return Me.StaffField
        End Get
        Set
            Me.StaffField = value
        End Set
    End Property
    
    Public Property NorthDirection() As String
        Get
            Return Me.NorthDirectionField
        End Get
        Set
            Me.NorthDirectionField = value
        End Set
    End Property
    
    Public Property Angle() As String
        Get
            Return Me.AngleField
        End Get
        Set
            Me.AngleField = value
        End Set
    End Property
    
    Public Property LowerThread() As String
        Get
            Return Me.LowerThreadField
        End Get
        Set
            Me.LowerThreadField = value
        End Set
    End Property
    
    Public Property UpperThread() As String
        Get
            Return Me.UpperThreadField
        End Get
        Set
            Me.UpperThreadField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Attribute identifier; the readings are not renumbered when one is deleted.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            Return Me.IDField
        End Get
        Set
            Me.IDField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Set by AddIndividualMeasuring to the time the reading joined its list. Readings carry no
    ''' HandheldEditLock; only the list does.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IdCreationDate() As String
        Get
            Return Me.IdCreationDateField
        End Get
        Set
            Me.IdCreationDateField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Serializable asbestos inspection holding sampler trios, building details and an array of spaces
''' maintained by AddSpace and DeleteSpace. The space type must expose a writable IdCreationDate,
''' because AddSpace assigns it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSC540AsbestosInspection
    
    Private Sampletaker1Field As String
    
    Private CompanySampletaker1Field As String
    
    Private CertificatesSampletaker1Field As String
    
    Private Sampletaker2Field As String
    
    Private CompanySampletaker2Field As String
    
    Private CertificatesSampletaker2Field As String
    
    Private InspectionNameField As String
    
    ''' <summary>
    ''' The start time is stored as given text and is not set by AddSpace.
    ''' </summary>
    Private StartTimeField As String
    
    Private BuildingFunctionField As String
    
    Private InUseField As String
    
    ''' <summary>
    ''' Years and counts are strings, so a non-numeric entry is stored as is.
    ''' </summary>
    Private ConstructionYearField As String
    
    Private RenovationYearField As String
    
    Private NumberOfStoriesField As String
    
    ''' <summary>
    ''' NumberOfSpaces is separate text that AddSpace and DeleteSpace never update, so it can differ
    ''' from the length of Spaces.
    ''' </summary>
    Private NumberOfSpacesField As String
    
    ''' <summary>
    ''' Spaces array. Nothing means no spaces, matching the other child arrays.
    ''' </summary>
    Private SpacesField() As B2B6DataProjectSC540AsbestosInspectionSpace
    
    Private IDField As Integer
    
    Private IdCreationDateField As String
    
    Private HandheldEditLockField As String
    
    Public Property Sampletaker1() As String
        Get
            Return Me.Sampletaker1Field
        End Get
        Set
            Me.Sampletaker1Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker1() As String
        Get
            Return Me.CompanySampletaker1Field
        End Get
        Set
            Me.CompanySampletaker1Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker1() As String
        Get
            Return Me.CertificatesSampletaker1Field
        End Get
        Set
            Me.CertificatesSampletaker1Field = value
        End Set
    End Property
    
    Public Property Sampletaker2() As String
        Get
            Return Me.Sampletaker2Field
        End Get
        Set
            Me.Sampletaker2Field = value
        End Set
    End Property
    
    Public Property CompanySampletaker2() As String
        Get
            Return Me.CompanySampletaker2Field
        End Get
        Set
            Me.CompanySampletaker2Field = value
        End Set
    End Property
    
    Public Property CertificatesSampletaker2() As String
        Get
            Return Me.CertificatesSampletaker2Field
        End Get
        Set
            Me.CertificatesSampletaker2Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Display name for the inspection, stored as given.
    ''' </summary>
    Public Property InspectionName() As String
        Get
            Return Me.InspectionNameField
        End Get
        Set
            Me.InspectionNameField = value
        End Set
    End Property
    
    Public Property StartTime() As String
        Get
            Return Me.StartTimeField
        End Get
        Set
            Me.StartTimeField = value
        End Set
    End Property
    
    Public Property BuildingFunction() As String
        Get
            Return Me.BuildingFunctionField
        End Get
        Set
            Me.BuildingFunctionField = value
        End Set
    End Property
    
    Public Property InUse() As String
        Get
            Return Me.InUseField
        End Get
        Set
            Me.InUseField = value
        End Set
    End Property
    
    Public Property ConstructionYear() As String
        Get
            Return Me.ConstructionYearField
        End Get
        Set
            Me.ConstructionYearField = value
        End Set
    End Property
    
    Public Property RenovationYear() As String
        Get
            Return Me.RenovationYearField
        End Get
        Set
            Me.RenovationYearField = value
        End Set
    End Property
    
    Public Property NumberOfStories() As String
        Get
            Return Me.NumberOfStoriesField
        End Get
        Set
            Me.NumberOfStoriesField = value
        End Set
    End Property
    
    Public Property NumberOfSpaces() As String
        Get
            Return Me.NumberOfSpacesField
        End Get
        Set
            Me.NumberOfSpacesField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each space serializes as a Space element inside a Spaces wrapper, and Nothing entries are
    ''' skipped on write.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Space", IsNullable:=false)>  _
    Public Property Spaces() As B2B6DataProjectSC540AsbestosInspectionSpace()
        Get
            Return Me.SpacesField
        End Get
        Set
            Me.SpacesField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            Return Me.IDField
        End Get
        Set
            Me.IDField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IdCreationDate() As String
        Get
            Return Me.IdCreationDateField
        End Get
        Set
            Me.IdCreationDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property HandheldEditLock() As String
        Get
            Return Me.HandheldEditLockField
        End Get
        Set
            Me.HandheldEditLockField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Stamps the space with the current time, then appends it with the same one-slot growth as the
    ''' other Add methods. No sampler defaults are applied to spaces, and the stamp overwrites any
    ''' earlier value, so re-adding a space gives it a new creation time.
    ''' </summary>
    Public Sub AddSpace(ByVal space As B2B6DataProjectSC540AsbestosInspectionSpace, ByVal blnDataChange As Boolean)

        space.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)

        If Me.Spaces Is Nothing Then
            ReDim Me.Spaces(0)
        Else
            ReDim Preserve Me.Spaces(UBound(Me.Spaces) + 1)
        End If

        ' UBound after the resize is the last index, where the new space goes.
        Me.Spaces(UBound(Me.Spaces)) = space
        ' The flag is marked only when it is not yet set and the caller passed True.
        If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
            DrillingHelpers.MarkDataChanged()
        End If

    End Sub

    ''' <summary>
    ''' Removes by reference like the other Delete methods, but builds the new array in a loop
    ''' instead of a query. Remaining spaces keep their order, and a Nothing argument returns before
    ''' anything changes.
    ''' </summary>
    Public Sub DeleteSpace(ByVal space As B2B6DataProjectSC540AsbestosInspectionSpace, ByVal blnDataChange As Boolean)

        If space Is Nothing OrElse Me.Spaces Is Nothing Then
            Exit Sub
        End If

        ' This local shadows the Spaces property inside the method, so Me.Spaces is needed to
        ' reach the stored array.
        Dim Spaces() As B2B6DataProjectSC540AsbestosInspectionSpace = Nothing
        For Each objSpace As B2B6DataProjectSC540AsbestosInspectionSpace In Me.Spaces
            If objSpace IsNot space Then
                ' Example: removing S2 from [S1, S2, S3]. S1 creates a one-slot array, S2 is
                ' skipped, and S3 grows it to two slots, giving [S1, S3]. If every entry matches,
                ' the local stays Nothing.
                If Spaces Is Nothing Then
                    ReDim Spaces(0)
                    Spaces(0) = objSpace
                Else
                    ReDim Preserve Spaces(UBound(Spaces) + 1)
                    Spaces(UBound(Spaces)) = objSpace
                End If
            End If
        Next
        ' Assigning the local back also covers the case where every space was removed, because the
        ' local is then Nothing rather than an empty array.
        Me.Spaces = Spaces
        If Me.Spaces IsNot Nothing Then
            If Me.Spaces.Length = 0 Then
                Me.Spaces = Nothing
            End If
        End If
        ' Marks unsaved changes whenever blnDataChange is True and the flag is not yet set, even
        ' if the space was not in the list.
        If SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
            DrillingHelpers.MarkDataChanged()
        End If

    End Sub

End Class

End Namespace

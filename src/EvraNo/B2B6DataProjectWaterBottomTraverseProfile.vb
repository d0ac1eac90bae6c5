' Holds one water-bottom traverse profile in the shape XmlSerializer reads and writes. It stores
' two sample takers, the profile name and width, a GPS calibration and position block for each
' bank, and arrays of soundings and construction settings. The profile owns both arrays, and the
' two element classes below are plain holders of text values, plus an ID for construction
' settings. Every scalar here is a string, so no parsing, unit handling or range checking happens
' on the way in or out. AddSounding and DeleteSounding are the only members with logic: they
' resize the Soundings array and, when the caller asks, notify the shared data-changed tracking.
Imports System.Xml.Serialization


Namespace EvraNo
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectWaterBottomTraverseProfile
    
    ''' <summary>
    ''' The two sample-taker sets (1 and 2) each hold a name, a company and a certificates text, and
    ''' nothing links one set to the other. Any of these strings may stay Nothing, and XmlSerializer
    ''' then leaves that element out.
    ''' </summary>
    Private Sampletaker1Field As String
    
    Private CompanySampletaker1Field As String
    
    Private CertificatesSampletaker1Field As String
    
    Private Sampletaker2Field As String
    
    Private CompanySampletaker2Field As String
    
    Private CertificatesSampletaker2Field As String
    
    Private ProfileNameField As String
    
    ''' <summary>
    ''' Kept as text, not a number, so any conversion or unit interpretation is left to the code
    ''' that reads it.
    ''' </summary>
    Private WaterCourseWidthField As String
    
    ''' <summary>
    ''' The Bank1 block is repeated field for field as Bank2 below. It holds the calibration point,
    ''' the validation start and end times, the measured start and end coordinates, the measuring
    ''' time, the position and the grid coordinates. Without XmlElement attributes, XmlSerializer
    ''' takes element names from the property names, so the two blocks serialize under parallel
    ''' names.
    ''' </summary>
    Private Bank1GPSCalibrationPointIDField As String
    
    Private Bank1GPSValidationMeasuringStartTimeField As String
    
    Private Bank1GPSValidationMeasuringEndTimeField As String
    
    ''' <summary>
    ''' The Lattitude spelling is part of the property name and therefore of the XML element name.
    ''' Correcting it would stop existing documents from binding to this value.
    ''' </summary>
    Private Bank1GPSCalibrationPointStartMeasuredLattitudeField As String
    
    Private Bank1GPSCalibrationPointStartMeasuredLongitudeField As String
    
    Private Bank1GPSCalibrationPointEndMeasuredLattitudeField As String
    
    Private Bank1GPSCalibrationPointEndMeasuredLongitudeField As String
    
    Private Bank1GPSMeasuringTimeField As String
    
    Private Bank1LattitudeField As String
    
    Private Bank1LongitudeField As String
    
    Private Bank1AltitudeField As String
    
    Private Bank1GridField As String
    
    ''' <summary>
    ''' Norhting is misspelt in the same way as Lattitude and is bound by the same name-to-element
    ''' rule, so a rename changes the XML format.
    ''' </summary>
    Private Bank1NorhtingField As String
    
    Private Bank1EastingField As String
    
    Private Bank2GPSCalibrationPointIDField As String
    
    Private Bank2GPSValidationMeasuringStartTimeField As String
    
    Private Bank2GPSValidationMeasuringEndTimeField As String
    
    Private Bank2GPSCalibrationPointStartMeasuredLattitudeField As String
    
    Private Bank2GPSCalibrationPointStartMeasuredLongitudeField As String
    
    Private Bank2GPSCalibrationPointEndMeasuredLattitudeField As String
    
    Private Bank2GPSCalibrationPointEndMeasuredLongitudeField As String
    
    Private Bank2GPSMeasuringTimeField As String
    
    Private Bank2LattitudeField As String
    
    Private Bank2LongitudeField As String
    
    Private Bank2AltitudeField As String
    
    Private Bank2GridField As String
    
    Private Bank2NorhtingField As String
    
    Private Bank2EastingField As String
    
    ''' <summary>
    ''' Both arrays start as Nothing. AddSounding and DeleteSounding treat Nothing, not a
    ''' zero-length array, as the empty state.
    ''' </summary>
    Private SoundingsField() As B2B6DataProjectWaterBottomTraverseProfileSounding
    
    Private ConstructionSettingsField() As B2B6DataProjectWaterBottomTraverseProfileConstructionSetting
    
    ''' <summary>
    ''' ID is an Integer, so it starts at 0 and is always written as an attribute. The string
    ''' attributes beside it are left out while they are Nothing.
    ''' </summary>
    Private IDField As Integer
    
    ''' <summary>
    ''' Stored as plain text, so the date format is whatever the writer supplied; nothing here
    ''' parses it.
    ''' </summary>
    Private IdCreationDateField As String
    
    Private HandheldEditLockField As String
    
    '''<remarks/>
    Public Property Sampletaker1() As String
        Get
            Return Me.Sampletaker1Field
        End Get
        Set
            Me.Sampletaker1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CompanySampletaker1() As String
        Get
            Return Me.CompanySampletaker1Field
        End Get
        Set
            Me.CompanySampletaker1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CertificatesSampletaker1() As String
        Get
            Return Me.CertificatesSampletaker1Field
        End Get
        Set
            Me.CertificatesSampletaker1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Sampletaker2() As String
        Get
            Return Me.Sampletaker2Field
        End Get
        Set
            Me.Sampletaker2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CompanySampletaker2() As String
        Get
            Return Me.CompanySampletaker2Field
        End Get
        Set
            Me.CompanySampletaker2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CertificatesSampletaker2() As String
        Get
            Return Me.CertificatesSampletaker2Field
        End Get
        Set
            Me.CertificatesSampletaker2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ProfileName() As String
        Get
            Return Me.ProfileNameField
        End Get
        Set
            Me.ProfileNameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property WaterCourseWidth() As String
        Get
            Return Me.WaterCourseWidthField
        End Get
        Set
            Me.WaterCourseWidthField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1GPSCalibrationPointID() As String
        Get
            Return Me.Bank1GPSCalibrationPointIDField
        End Get
        Set
            Me.Bank1GPSCalibrationPointIDField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1GPSValidationMeasuringStartTime() As String
        Get
            Return Me.Bank1GPSValidationMeasuringStartTimeField
        End Get
        Set
            Me.Bank1GPSValidationMeasuringStartTimeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1GPSValidationMeasuringEndTime() As String
        Get
            Return Me.Bank1GPSValidationMeasuringEndTimeField
        End Get
        Set
            Me.Bank1GPSValidationMeasuringEndTimeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1GPSCalibrationPointStartMeasuredLattitude() As String
        Get
            Return Me.Bank1GPSCalibrationPointStartMeasuredLattitudeField
        End Get
        Set
            Me.Bank1GPSCalibrationPointStartMeasuredLattitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1GPSCalibrationPointStartMeasuredLongitude() As String
        Get
            Return Me.Bank1GPSCalibrationPointStartMeasuredLongitudeField
        End Get
        Set
            Me.Bank1GPSCalibrationPointStartMeasuredLongitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1GPSCalibrationPointEndMeasuredLattitude() As String
        Get
            Return Me.Bank1GPSCalibrationPointEndMeasuredLattitudeField
        End Get
        Set
            Me.Bank1GPSCalibrationPointEndMeasuredLattitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1GPSCalibrationPointEndMeasuredLongitude() As String
        Get
            Return Me.Bank1GPSCalibrationPointEndMeasuredLongitudeField
        End Get
        Set
            Me.Bank1GPSCalibrationPointEndMeasuredLongitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1GPSMeasuringTime() As String
        Get
            Return Me.Bank1GPSMeasuringTimeField
        End Get
        Set
            Me.Bank1GPSMeasuringTimeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1Lattitude() As String
        Get
            ' Returns the stored text unchanged; no coordinate format or range is enforced by this
            ' class.
            Return Me.Bank1LattitudeField
        End Get
        Set
            Me.Bank1LattitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1Longitude() As String
        Get
            Return Me.Bank1LongitudeField
        End Get
        Set
            Me.Bank1LongitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1Altitude() As String
        Get
            Return Me.Bank1AltitudeField
        End Get
        Set
            Me.Bank1AltitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1Grid() As String
        Get
            Return Me.Bank1GridField
        End Get
        Set
            Me.Bank1GridField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1Norhting() As String
        Get
            ' The getter and setter use the misspelt name, so callers must use it as well.
            Return Me.Bank1NorhtingField
        End Get
        Set
            Me.Bank1NorhtingField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank1Easting() As String
        Get
            Return Me.Bank1EastingField
        End Get
        Set
            Me.Bank1EastingField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2GPSCalibrationPointID() As String
        Get
            Return Me.Bank2GPSCalibrationPointIDField
        End Get
        Set
            Me.Bank2GPSCalibrationPointIDField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2GPSValidationMeasuringStartTime() As String
        Get
            Return Me.Bank2GPSValidationMeasuringStartTimeField
        End Get
        Set
            Me.Bank2GPSValidationMeasuringStartTimeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2GPSValidationMeasuringEndTime() As String
        Get
            Return Me.Bank2GPSValidationMeasuringEndTimeField
        End Get
        Set
            Me.Bank2GPSValidationMeasuringEndTimeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2GPSCalibrationPointStartMeasuredLattitude() As String
        Get
            Return Me.Bank2GPSCalibrationPointStartMeasuredLattitudeField
        End Get
        Set
            Me.Bank2GPSCalibrationPointStartMeasuredLattitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2GPSCalibrationPointStartMeasuredLongitude() As String
        Get
            Return Me.Bank2GPSCalibrationPointStartMeasuredLongitudeField
        End Get
        Set
            Me.Bank2GPSCalibrationPointStartMeasuredLongitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2GPSCalibrationPointEndMeasuredLattitude() As String
        Get
            Return Me.Bank2GPSCalibrationPointEndMeasuredLattitudeField
        End Get
        Set
            Me.Bank2GPSCalibrationPointEndMeasuredLattitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2GPSCalibrationPointEndMeasuredLongitude() As String
        Get
            Return Me.Bank2GPSCalibrationPointEndMeasuredLongitudeField
        End Get
        Set
            Me.Bank2GPSCalibrationPointEndMeasuredLongitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2GPSMeasuringTime() As String
        Get
            Return Me.Bank2GPSMeasuringTimeField
        End Get
        Set
            Me.Bank2GPSMeasuringTimeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2Lattitude() As String
        Get
            Return Me.Bank2LattitudeField
        End Get
        Set
            Me.Bank2LattitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2Longitude() As String
        Get
            Return Me.Bank2LongitudeField
        End Get
        Set
            Me.Bank2LongitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2Altitude() As String
        Get
            Return Me.Bank2AltitudeField
        End Get
        Set
            Me.Bank2AltitudeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2Grid() As String
        Get
            Return Me.Bank2GridField
        End Get
        Set
            Me.Bank2GridField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2Norhting() As String
        Get
            Return Me.Bank2NorhtingField
        End Get
        Set
            Me.Bank2NorhtingField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Bank2Easting() As String
        Get
            Return Me.Bank2EastingField
        End Get
        Set
            Me.Bank2EastingField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Sounding", IsNullable:=false)>  _
    Public Property Soundings() As B2B6DataProjectWaterBottomTraverseProfileSounding()
        Get
            ' Returns the live array, not a copy. Editing an element through it changes this
            ' profile directly, but the array length changes only through the setter or
            ' AddSounding and DeleteSounding.
            Return Me.SoundingsField
        End Get
        Set
            ' Assigning Nothing here gives the same empty state that AddSounding starts from and
            ' DeleteSounding returns to.
            Me.SoundingsField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("ConstructionSetting", IsNullable:=false)>  _
    Public Property ConstructionSettings() As B2B6DataProjectWaterBottomTraverseProfileConstructionSetting()
        Get
            ' Neither AddSounding nor DeleteSounding touches this array, so callers manage
            ' construction settings by replacing the whole array through this property.
            Return Me.ConstructionSettingsField
        End Get
        Set
            Me.ConstructionSettingsField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ID() As Integer
        Get
            ' There is no uniqueness or range check; any Integer, including 0, is accepted and
            ' serialized.
            Return Me.IDField
        End Get
        Set
            Me.IDField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IdCreationDate() As String
        Get
            Return Me.IdCreationDateField
        End Get
        Set
            Me.IdCreationDateField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property HandheldEditLock() As String
        Get
            ' Stored and serialized as text only; this class attaches no behaviour to its value.
            Return Me.HandheldEditLockField
        End Get
        Set
            Me.HandheldEditLockField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Appends one sounding to the end of Soundings. blnDataChange tells it whether the addition
    ''' counts as a user change that should reach the shared change tracking.
    ''' </summary>
    Public Sub AddSounding(ByVal peiling As B2B6DataProjectWaterBottomTraverseProfileSounding, ByVal blnDataChange As Boolean)

        ' VB names are case-insensitive, so soundings is the Soundings property, read through its
        ' getter.
        If soundings Is Nothing Then
            ' The first sounding creates a one-element array with upper bound 0.
            ReDim Me.Soundings(0)
        Else
            ' Grows the array by one and keeps the existing items. For example, with 3 soundings
            ' UBound is 2, so the array is resized to upper bound 3 (4 slots), leaving the last
            ' slot empty for the new item.
            ReDim Preserve Me.Soundings(UBound(soundings) + 1)
        End If

        ' UBound is read after the resize, so in both branches it points at the new last slot.
        ' Adding the same instance twice stores it twice, and DeleteSounding then removes both
        ' copies.
        Me.Soundings(UBound(Soundings)) = peiling

        ' MarkDataChanged runs only when the caller passes True and the shared flag is still
        ' False, so later additions after the first recorded change do not call it again.
        If (Not [Shared].SharedState.blnCurrentDataChanged) And blnDataChange Then [Shared].DrillingHelpers.MarkDataChanged()

    End Sub

    ''' <summary>
    ''' Removes a sounding by object reference and may mark the data as changed. When Soundings is
    ''' Nothing the call does nothing at all, including no change marking.
    ''' </summary>
    Public Sub DeleteSounding(ByVal peiling As B2B6DataProjectWaterBottomTraverseProfileSounding, ByVal blnDataChange As Boolean)

        If Not soundings Is Nothing Then
            ' IsNot compares references, so every slot holding this exact instance is removed and
            ' order is kept. For example, removing a from [a, b, a] leaves [b]; a different object
            ' with the same Distance and Depth stays.
            Me.soundings = (From n In soundings Where n IsNot peiling).ToArray()
            ' An emptied array is turned back into Nothing, which keeps the single empty state
            ' that AddSounding checks for.
            If soundings.Length = 0 Then soundings = Nothing
            ' This runs even if peiling was not in the array, so asking to delete a sounding that
            ' is absent can still mark the data as changed.
            If ((Not [Shared].SharedState.blnCurrentDataChanged) And blnDataChange) Then [Shared].DrillingHelpers.MarkDataChanged()
        End If

    End Sub


End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectWaterBottomTraverseProfileConstructionSetting
    
    ''' <summary>
    ''' Pairs a distance with a depth, both as text, with ID written as an attribute. Nothing checks
    ''' that IDs are unique within the profile's array.
    ''' </summary>
    Private DistanceField As String
    
    Private DepthField As String
    
    ''' <summary>
    ''' Defaults to 0 and is always written, because the Integer has no Nothing state.
    ''' </summary>
    Private IDField As Integer
    
    '''<remarks/>
    Public Property Distance() As String
        Get
            Return Me.DistanceField
        End Get
        Set
            Me.DistanceField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Depth() As String
        Get
            Return Me.DepthField
        End Get
        Set
            Me.DepthField = value
        End Set
    End Property
    
    '''<remarks/>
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

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectWaterBottomTraverseProfileSounding

    ''' <summary>
    ''' A Sounding has the same Distance and Depth texts as a construction setting plus FixedBottom,
    ''' but no ID. DeleteSounding can therefore find one only by object reference.
    ''' </summary>
    Private DistanceField As String

    Private DepthField As String

    ''' <summary>
    ''' Kept as text rather than a Boolean, so whatever value was read from XML is written back
    ''' unchanged.
    ''' </summary>
    Private FixedBottomField As String

    '''<remarks/>
    Public Property Distance() As String
        Get
            Return Me.DistanceField
        End Get
        Set
            Me.DistanceField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Depth() As String
        Get
            Return Me.DepthField
        End Get
        Set
            Me.DepthField = value
        End Set
    End Property

    '''<remarks/>
    Public Property FixedBottom() As String
        Get
            Return Me.FixedBottomField
        End Get
        Set
            Me.FixedBottomField = value
        End Set
    End Property
End Class
End Namespace

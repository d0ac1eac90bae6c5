Option Explicit On
Option Strict On

Imports System
Imports System.Xml.Serialization

Namespace EvraNo
    
    ''' <summary>
    ''' Three plain record classes that XmlSerializer reads from and writes to XML: one for GPS
    ''' calibration points, one for height reference points and one for version metadata. Each
    ''' public read/write property maps to a child element with the property's own name, except
    ''' properties marked XmlAttribute, which become attributes on the record's element. The classes
    ''' keep no logic or shared state: every getter returns its backing field and every setter
    ''' overwrites it. Because of AnonymousType:=true, each type is only the unnamed content of its
    ''' enclosing element, and all of them share one XML namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
    Public Class B2B6DataGPSCalibrationPoint
        
        ''' <summary>
        ''' The first and second sample takers each have three fields (name, company, certificates),
        ''' stored as free text with no link between them; the serializer writes any field left
        ''' Nothing as no element at all.
        ''' </summary>
        Private sampletaker1Field As String
        
        Private companySampletaker1Field As String
        
        Private certificatesSampletaker1Field As String
        
        Private sampletaker2Field As String
        
        Private companySampletaker2Field As String
        
        Private certificatesSampletaker2Field As String
        
        Private calibrationPointNameField As String
        
        ''' <summary>
        ''' Coordinates are kept as strings, so the XML text round-trips exactly without number
        ''' parsing or culture-dependent decimal separators; callers must convert and validate them
        ''' themselves.
        ''' </summary>
        Private realLattitudeField As String
        
        Private realLongitudeField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' The ID is the only non-string field: an Integer that stays 0 when the XML has no ID
        ''' attribute, and non-numeric attribute text makes deserialization throw.
        ''' </summary>
        Private calibrationPointIdField As Integer
        
        Private idCreationDateField As String
        
        Private handheldEditLockField As String
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The element name comes from the property name, so renaming any property here changes the
        ''' XML format and stops existing files from loading into it.
        ''' </summary>
        Public Property Sampletaker1() As String
            Get
                Return sampletaker1Field
            End Get
            Set
                sampletaker1Field = value
            End Set
        End Property
        
        Public Property CompanySampletaker1() As String
            Get
                Return companySampletaker1Field
            End Get
            Set
                companySampletaker1Field = value
            End Set
        End Property
        
        Public Property CertificatesSampletaker1() As String
            Get
                Return certificatesSampletaker1Field
            End Get
            Set
                certificatesSampletaker1Field = value
            End Set
        End Property
        
        Public Property Sampletaker2() As String
            Get
                Return sampletaker2Field
            End Get
            Set
                sampletaker2Field = value
            End Set
        End Property
        
        Public Property CompanySampletaker2() As String
            Get
                Return companySampletaker2Field
            End Get
            Set
                companySampletaker2Field = value
            End Set
        End Property
        
        Public Property CertificatesSampletaker2() As String
            Get
                Return certificatesSampletaker2Field
            End Get
            Set
                certificatesSampletaker2Field = value
            End Set
        End Property
        
        Public Property CalibrationPointName() As String
            Get
                Return calibrationPointNameField
            End Get
            Set
                calibrationPointNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The misspelled name is the element name used in the XML, so correcting the spelling
        ''' would make existing files lose this value.
        ''' </summary>
        Public Property RealLattitude() As String
            Get
                Return realLattitudeField
            End Get
            Set
                realLattitudeField = value
            End Set
        End Property
        
        Public Property RealLongitude() As String
            Get
                Return realLongitudeField
            End Get
            Set
                realLongitudeField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return descriptionField
            End Get
            Set
                descriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The XmlAttribute argument sets the serialized attribute name to ID, so the property can
        ''' be renamed freely but the string cannot change. Example: CalibrationPointId = 7 is
        ''' written as ID="7" on the record's element.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("ID")>  _
        Public Property CalibrationPointId() As Integer
            Get
                Return calibrationPointIdField
            End Get
            Set
                calibrationPointIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Held as an unparsed string, so any date format in the file round-trips unchanged and no
        ''' DateTime conversion can fail here.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property IdCreationDate() As String
            Get
                Return idCreationDateField
            End Get
            Set
                idCreationDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as an attribute with the property's own name; the class itself never reads or
        ''' enforces this value.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property HandheldEditLock() As String
            Get
                Return handheldEditLockField
            End Get
            Set
                handheldEditLockField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same layout as the calibration point record, with the same sample-taker fields, description
    ''' and three attributes, but it carries a reference surface and fixed-point height in place of
    ''' coordinates.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
    Public Class B2B6DataHeightReferencePoint
        
        Private sampletaker1Field As String
        
        Private companySampletaker1Field As String
        
        Private certificatesSampletaker1Field As String
        
        Private sampletaker2Field As String
        
        Private companySampletaker2Field As String
        
        Private certificatesSampletaker2Field As String
        
        ''' <summary>
        ''' Name, surface and height are free text; nothing here checks them or ties the height to
        ''' the surface.
        ''' </summary>
        Private referencePointNameField As String
        
        Private referenceSurfaceField As String
        
        ''' <summary>
        ''' The height stays a string, so its units and decimal format are whatever the XML
        ''' contains.
        ''' </summary>
        Private fixedPointHeightField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Defaults to 0 when the XML omits the ID attribute, so 0 is indistinguishable from a
        ''' missing ID after loading.
        ''' </summary>
        Private referencePointIdField As Integer
        
        Private idCreationDateField As String
        
        Private handheldEditLockField As String
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property Sampletaker1() As String
            Get
                Return sampletaker1Field
            End Get
            Set
                sampletaker1Field = value
            End Set
        End Property
        
        Public Property CompanySampletaker1() As String
            Get
                Return companySampletaker1Field
            End Get
            Set
                companySampletaker1Field = value
            End Set
        End Property
        
        Public Property CertificatesSampletaker1() As String
            Get
                Return certificatesSampletaker1Field
            End Get
            Set
                certificatesSampletaker1Field = value
            End Set
        End Property
        
        Public Property Sampletaker2() As String
            Get
                Return sampletaker2Field
            End Get
            Set
                sampletaker2Field = value
            End Set
        End Property
        
        Public Property CompanySampletaker2() As String
            Get
                Return companySampletaker2Field
            End Get
            Set
                companySampletaker2Field = value
            End Set
        End Property
        
        Public Property CertificatesSampletaker2() As String
            Get
                Return certificatesSampletaker2Field
            End Get
            Set
                certificatesSampletaker2Field = value
            End Set
        End Property
        
        Public Property ReferencePointName() As String
            Get
                Return referencePointNameField
            End Get
            Set
                referencePointNameField = value
            End Set
        End Property
        
        Public Property ReferenceSurface() As String
            Get
                Return referenceSurfaceField
            End Get
            Set
                referenceSurfaceField = value
            End Set
        End Property
        
        Public Property FixedPointHeight() As String
            Get
                Return fixedPointHeightField
            End Get
            Set
                fixedPointHeightField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return descriptionField
            End Get
            Set
                descriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same attribute name ID as the calibration point record, so the element that
        ''' holds the record, not the attribute, tells the two kinds of IDs apart.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("ID")>  _
        Public Property ReferencePointId() As Integer
            Get
                Return referencePointIdField
            End Get
            Set
                referencePointIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as text with the same attribute name as in the calibration point record; no
        ''' parsing happens on load or save.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property IdCreationDate() As String
            Get
                Return idCreationDateField
            End Get
            Set
                idCreationDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as an attribute named HandheldEditLock; the value is stored and returned
        ''' unchanged, with no lock logic in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property HandheldEditLock() As String
            Get
                Return handheldEditLockField
            End Get
            Set
                handheldEditLockField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Version record with six string elements and no attributes; each version is plain text, so
    ''' comparing versions is up to the code that reads them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
    Public Class B2B6DataMetainformation
        
        ''' <summary>
        ''' Application versions for the field and office programs; both are Nothing until set or
        ''' loaded, and a Nothing value is omitted from the XML.
        ''' </summary>
        Private versionEvraNoApplicationField As String
        
        Private versionB2B6SmartOfficeApplicationField As String
        
        ''' <summary>
        ''' Versions of the individual XML files (lab data model, user settings, the file itself and
        ''' the versions file), each kept separately so they can differ from the application
        ''' versions.
        ''' </summary>
        Private versionB2B6SmartXMLLabDataModelField As String
        
        Private versionB2B6SmartXMLUserSettingsField As String
        
        Private versionB2B6SmartXMLFileField As String
        
        Private versionB2B6SmartXMLVersionsField As String
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The element name equals the property name, so renaming changes the XML element and
        ''' breaks reading of existing version data.
        ''' </summary>
        Public Property VersionEvraNoApplication() As String
            Get
                Return versionEvraNoApplicationField
            End Get
            Set
                versionEvraNoApplicationField = value
            End Set
        End Property
        
        Public Property VersionB2B6SmartOfficeApplication() As String
            Get
                Return versionB2B6SmartOfficeApplicationField
            End Get
            Set
                versionB2B6SmartOfficeApplicationField = value
            End Set
        End Property
        
        Public Property VersionB2B6SmartXMLLabDataModel() As String
            Get
                Return versionB2B6SmartXMLLabDataModelField
            End Get
            Set
                versionB2B6SmartXMLLabDataModelField = value
            End Set
        End Property
        
        Public Property VersionB2B6SmartXMLUserSettings() As String
            Get
                Return versionB2B6SmartXMLUserSettingsField
            End Get
            Set
                versionB2B6SmartXMLUserSettingsField = value
            End Set
        End Property
        
        Public Property VersionB2B6SmartXMLFile() As String
            Get
                Return versionB2B6SmartXMLFileField
            End Get
            Set
                versionB2B6SmartXMLFileField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last property of the record; like the others it only stores the text it is given, with
        ''' no format check.
        ''' </summary>
        Public Property VersionB2B6SmartXMLVersions() As String
            Get
                Return versionB2B6SmartXMLVersionsField
            End Get
            Set
                versionB2B6SmartXMLVersionsField = value
            End Set
        End Property
    End Class
End Namespace

Imports Resources
Imports [Shared]

Namespace EvraNo
''' <summary>
''' Space record that XmlSerializer reads and writes as an anonymous type in the B2B schema
''' namespace. Property names become element names, and ID and IdCreationDate become attributes, so
''' renaming a member changes the XML it reads and writes. Because of DebuggerStepThrough, stepping
''' into AddMaterial and DeleteMaterial steps over them.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.solviro.nl/2009/05/B2B")> _
Public Class B2B6DataProjectSC540AsbestosInspectionSpace

    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor to create instances while reading
    ''' XML.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    Public Property Type() As String
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As String)
            Me.typeField = value
        End Set
    End Property

    Private typeField As String

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

    Private nameField As String

    Public Property Story() As String
        Get
            Return Me.storyField
        End Get
        Set(ByVal value As String)
            Me.storyField = value
        End Set
    End Property

    Private storyField As String

    ''' <summary>
    ''' Written as a Materials wrapper element with one Material child per entry. Add and delete
    ''' keep an empty list as Nothing rather than as a zero-length array.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Material", IsNullable:=False)> _
    Public Property Materials() As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial()
        Get
            Return Me.materialField
        End Get
        Set(ByVal value As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial())
            Me.materialField = value
        End Set
    End Property

    Private materialField() As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial

    ''' <summary>
    ''' An Integer attribute, so a space that never had ID set is written with 0.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set(ByVal value As Integer)
            Me.idField = value
        End Set
    End Property

    Private idField As Integer

    ''' <summary>
    ''' Kept as preformatted text, not a DateTime, so the stored value is written back exactly as
    ''' read.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property IdCreationDate() As String
        Get
            Return Me.idCreationDateField
        End Get
        Set(ByVal value As String)
            Me.idCreationDateField = value
        End Set
    End Property

    Private idCreationDateField As String
    ''' <summary>
    ''' Appends mat to Materials and stamps mat's IdCreationDate with the current time, overwriting
    ''' any date it already had. The list grows by exactly one per call: with two materials, UBound
    ''' is 1, ReDim Preserve grows it to UBound 2 (length 3), and mat lands at index 2.
    ''' </summary>
    Public Sub AddMaterial(ByVal mat As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial, ByVal blnDataChange As Boolean)
        mat.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)
        If Me.Materials Is Nothing Then
            ' ReDim on the property allocates a one-slot array through the setter; the slot stays
            ' Nothing until the assignment below fills it.
            ReDim Me.Materials(0)
        Else
            ' ReDim Preserve allocates a new, larger array and copies the old entries into it.
            ' Assigning it back replaces the array that Materials refers to, so any array a caller
            ' fetched earlier no longer reflects the list.
            Dim arrMat = Me.Materials
            ReDim Preserve arrMat(UBound(Me.Materials) + 1)

            Me.Materials = arrMat

        End If

        ' In both branches the last slot is the new, still empty one, so UBound points at where
        ' mat belongs.
        Me.Materials(UBound(Me.Materials)) = mat
        ' The change is marked only when it has not been flagged yet, so MarkDataChanged runs at
        ' most once until the flag is cleared. Passing False for blnDataChange appends without
        ' touching the changed state.
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub
    ''' <summary>
    ''' Removes mat by rebuilding Materials from every entry that is not the same object reference,
    ''' keeping the original order. For example, with [A, B, C] and mat = B, the copy becomes [A]
    ''' and then [A, C]. Passing Nothing does nothing and leaves the changed flag alone. A mat not
    ''' in the list still produces a rebuilt copy with the same entries and still marks the data
    ''' changed. This loop expects Materials to hold an array whenever mat is not Nothing.
    ''' </summary>
    Public Sub DeleteMaterial(ByVal mat As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial, ByVal blnDataChange As Boolean)
        If Not mat Is Nothing Then
            'first make copy
            Dim docopy As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial() = Nothing

            For Each Material In Me.Materials
                'and add all other materials to the new copy
                If Material Is mat = False Then
                    ' The copy is created lazily on the first kept entry, so it stays Nothing when
                    ' nothing survives.
                    If docopy Is Nothing Then
                        ReDim docopy(0)
                        docopy(0) = Material
                    Else
                        ReDim Preserve docopy(UBound(docopy) + 1)
                        docopy(UBound(docopy)) = Material
                    End If
                End If
            Next

            'Put the copy back into the original array
            Me.Materials = docopy

            ' The copy never ends up zero-length, so this test leaves an emptied list as Nothing.
            ' That is the same empty state AddMaterial tests for.
            If Me.Materials Is Nothing OrElse Me.Materials.Length = 0 Then
                Me.Materials = Nothing

            End If
            ' Same once-only marking as in AddMaterial, reached only when a non-Nothing mat was
            ' passed.
            If Not SharedState.blnCurrentDataChanged And blnDataChange Then
                DrillingHelpers.MarkDataChanged()
            End If
        End If

    End Sub
End Class

''' <summary>
''' Material record inside a space, with descriptive text fields and its own barcode-sample list.
''' AddBarcodeSample and DeleteBarcodeSample follow the same grow-by-one and rebuild-on-delete rules
''' as the space's material methods. Quantity is plain text, so no numeric check happens here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.solviro.nl/2009/05/B2B"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class B2B6DataProjectSC540AsbestosInspectionSpaceMaterial

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    Private materialNameField As String

    Public Property MaterialName() As String
        Get
            Return Me.materialNameField
        End Get
        Set(ByVal value As String)
            Me.materialNameField = value
        End Set
    End Property

    Private spaceDetailField As String

    Public Property SpaceDetail() As String
        Get
            Return Me.spaceDetailField
        End Get
        Set(ByVal value As String)
            Me.spaceDetailField = value
        End Set
    End Property

    Private materialField As String

    Public Property Material() As String
        Get
            Return Me.materialField
        End Get
        Set(ByVal value As String)
            Me.materialField = value
        End Set
    End Property

    Private bindingField As String

    Public Property Binding() As String
        Get
            Return Me.bindingField
        End Get
        Set(ByVal value As String)
            Me.bindingField = value
        End Set
    End Property

    Private attachedField As String

    Public Property Attached() As String
        Get
            Return Me.attachedField
        End Get
        Set(ByVal value As String)
            Me.attachedField = value
        End Set
    End Property

    Private conditionField As String

    Public Property Condition() As String
        Get
            Return Me.conditionField
        End Get
        Set(ByVal value As String)
            Me.conditionField = value
        End Set
    End Property

    Private quantityField As String

    Public Property Quantity() As String
        Get
            Return Me.quantityField
        End Get
        Set(ByVal value As String)
            Me.quantityField = value
        End Set
    End Property

    ''' <summary>
    ''' The property name is also the XML element name, so it must keep this exact spelling to match
    ''' existing data.
    ''' </summary>
    Private quanityUnitField As String

    Public Property QuanityUnit() As String
        Get
            Return Me.quanityUnitField
        End Get
        Set(ByVal value As String)
            Me.quanityUnitField = value
        End Set
    End Property

    Private measurementMethodField As String

    Public Property MeasurementMethod() As String
        Get
            Return Me.measurementMethodField
        End Get
        Set(ByVal value As String)
            Me.measurementMethodField = value
        End Set
    End Property

    Private remarkField As String

    Public Property Remark() As String
        Get
            Return Me.remarkField
        End Get
        Set(ByVal value As String)
            Me.remarkField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as a BarcodeSamples wrapper with one BarcodeSample child per entry. As with
    ''' Materials, an empty list is kept as Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("BarcodeSample", IsNullable:=False)> _
    Public Property BarcodeSamples() As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample()
        Get
            Return Me.barcodeSampleField
        End Get
        Set(ByVal value As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample())
            Me.barcodeSampleField = value
        End Set
    End Property

    Private barcodeSampleField() As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set(ByVal value As Integer)
            Me.idField = value
        End Set
    End Property

    Private idField As Integer

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property IdCreationDate() As String
        Get
            Return Me.idCreationDateField
        End Get
        Set(ByVal value As String)
            Me.idCreationDateField = value
        End Set
    End Property

    Private idCreationDateField As String
    ''' <summary>
    ''' Appends BCsmpl and stamps its DateTime with the current time. It can also fill in default
    ''' sample-taker details from SharedState.strMonsternemersArray: columns 1, 2 and 3 of a row go
    ''' to the name, company and certificates fields. Row 1 feeds sample taker 1 and row 2 feeds
    ''' sample taker 2. That array must allow row 11 and column 3 for these lookups.
    ''' </summary>
    Public Sub AddBarcodeSample(ByVal BCsmpl As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample, ByVal blnDataChange As Boolean)
        If Not BCsmpl Is Nothing Then
            ' The stamp always overwrites any DateTime the sample already carried.
            BCsmpl.DateTime = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)

            ' Sample taker 1 details are replaced only when the current name equals this decoded
            ' value. Any other name, including one the user typed, is left as is.
            If BCsmpl.Sampletaker1 = [Shared].StringDecoder3.DecodeString(490695052) Then
                BCsmpl.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                BCsmpl.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                BCsmpl.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' Both conditions must hold: the name matches the decoded value and row 11, column 1
            ' of the array matches another decoded value. Because this uses And rather than
            ' AndAlso, the row 11 lookup runs even when the first test fails.
            If BCsmpl.Sampletaker2 = CharTable.Decrypt(1261222980) And SharedState.strMonsternemersArray(11, 1) = [Shared].StringDecoder.Decode(490695049) Then
                BCsmpl.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                BCsmpl.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                BCsmpl.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If

        End If
        ' Same growth as AddMaterial. The else branch writes barcodeSampleField directly, which
        ' has the same effect because the setter only stores the field.
        If Me.BarcodeSamples Is Nothing Then
            ReDim Me.BarcodeSamples(0)
        Else
            Dim arrmat = Me.BarcodeSamples
            ReDim Preserve arrmat(UBound(Me.BarcodeSamples) + 1)
            Me.barcodeSampleField = arrmat
        End If
        ' UBound is read through the getter after the resize, so it indexes the new last slot.
        Me.barcodeSampleField(UBound(Me.BarcodeSamples)) = BCsmpl
        ' Marks the data changed once, and only when the caller asked for it.
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then
            DrillingHelpers.MarkDataChanged()
        End If
    End Sub
    ''' <summary>
    ''' Removes every entry that is the same reference as BCsample, keeping the order of the rest.
    ''' For example, [S1, S2] minus S1 leaves [S2], and minus both leaves Nothing. Passing Nothing
    ''' is a no-op, and so is a call while BarcodeSamples is Nothing.
    ''' </summary>
    Public Sub DeleteBarcodeSample( _
        ByVal BCsample As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample, _
        ByVal blnDataChange As Boolean)
        If Not BCsample Is Nothing AndAlso Not Me.BarcodeSamples Is Nothing Then
            'first make copy
            Dim docopy As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample() = Nothing

            For Each Sample In Me.BarcodeSamples
                'and add all other samples to the new copy
                If Sample Is BCsample = False Then
                    If docopy Is Nothing Then
                        ReDim docopy(0)
                        docopy(0) = Sample
                    Else
                        ReDim Preserve docopy(UBound(docopy) + 1)
                        docopy(UBound(docopy)) = Sample
                    End If
                End If
            Next

            'Put the copy back into the original array
            Me.barcodeSampleField = docopy

            ' The rebuilt copy is either Nothing or holds at least one entry, so an emptied list
            ' stays Nothing.
            If Me.BarcodeSamples Is Nothing OrElse Me.BarcodeSamples.Length = 0 Then
                Me.BarcodeSamples = Nothing

            End If
            If Not SharedState.blnCurrentDataChanged And blnDataChange Then
                DrillingHelpers.MarkDataChanged()
            End If
        End If

    End Sub
End Class

''' <summary>
''' Single barcode sample with its matrix, barcode, two sample takers and transport details, all
''' stored as strings. AddBarcodeSample on the owning material sets DateTime and may default the
''' sample-taker fields. Only ID is an XML attribute; the rest are child elements.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.solviro.nl/2009/05/B2B")> _
Public Class B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Holds preformatted text, set by AddBarcodeSample each time a sample is added.
    ''' </summary>
    Private dateTimeField As String

    ''' <summary>
    ''' Inside this class the name DateTime refers to this property, so code added here that needs
    ''' the system type must write System.DateTime.
    ''' </summary>
    Public Property DateTime() As String
        Get
            Return Me.dateTimeField
        End Get
        Set(ByVal value As String)
            Me.dateTimeField = value
        End Set
    End Property

    Private matrixField As String

    Public Property Matrix() As String
        Get
            Return Me.matrixField
        End Get
        Set(ByVal value As String)
            Me.matrixField = value
        End Set
    End Property

    Private barcodeField As String

    Public Property Barcode() As String
        Get
            Return Me.barcodeField
        End Get
        Set(ByVal value As String)
            Me.barcodeField = value
        End Set
    End Property

    Private sampletaker1Field As String

    Public Property Sampletaker1() As String
        Get
            Return Me.sampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.sampletaker1Field = value
        End Set
    End Property

    Private companySampletaker1Field As String

    Public Property CompanySampletaker1() As String
        Get
            Return Me.companySampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.companySampletaker1Field = value
        End Set
    End Property

    Private certificatesSampletaker1Field As String

    Public Property CertificatesSampletaker1() As String
        Get
            Return Me.certificatesSampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.certificatesSampletaker1Field = value
        End Set
    End Property

    Private sampletaker2Field As String

    Public Property Sampletaker2() As String
        Get
            Return Me.sampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.sampletaker2Field = value
        End Set
    End Property

    Private companySampletaker2Field As String

    Public Property CompanySampletaker2() As String
        Get
            Return Me.companySampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.companySampletaker2Field = value
        End Set
    End Property

    Private certificatesSampletaker2Field As String

    Public Property CertificatesSampletaker2() As String
        Get
            Return Me.certificatesSampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.certificatesSampletaker2Field = value
        End Set
    End Property

    Private transportedToLabField As String

    Public Property TransportedToLab() As String
        Get
            Return Me.transportedToLabField
        End Get
        Set(ByVal value As String)
            Me.transportedToLabField = value
        End Set
    End Property

    ''' <summary>
    ''' An Integer attribute that defaults to 0. Nothing here assigns it or checks it for
    ''' uniqueness.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set(ByVal value As Integer)
            Me.idField = value
        End Set
    End Property

    Private idField As Integer

End Class

''' <summary>
''' Soil sample batch record, serialized like the asbestos types. It has two sample takers with
''' company and certificates, a name, a nested Plan and Form, and ID, IdCreationDate and
''' HandheldEditLock attributes. Unlike the space and material classes it has no add or delete
''' methods, so nothing here stamps dates, defaults sample takers or marks data changed.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.solviro.nl/2009/05/B2B")> _
Public Class B2B6DataProjectSIKB1000Batch

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    Private sampletaker1Field As String

    Public Property Sampletaker1() As String
        Get
            Return Me.sampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.sampletaker1Field = value
        End Set
    End Property

    Private companySampletaker1Field As String

    Public Property CompanySampletaker1() As String
        Get
            Return Me.companySampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.companySampletaker1Field = value
        End Set
    End Property

    Private certificatesSampletaker1Field As String

    Public Property CertificatesSampletaker1() As String
        Get
            Return Me.certificatesSampletaker1Field
        End Get
        Set(ByVal value As String)
            Me.certificatesSampletaker1Field = value
        End Set
    End Property

    Private sampletaker2Field As String

    Public Property Sampletaker2() As String
        Get
            Return Me.sampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.sampletaker2Field = value
        End Set
    End Property

    Private companySampletaker2Field As String

    Public Property CompanySampletaker2() As String
        Get
            Return Me.companySampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.companySampletaker2Field = value
        End Set
    End Property

    Private certificatesSampletaker2Field As String

    Public Property CertificatesSampletaker2() As String
        Get
            Return Me.certificatesSampletaker2Field
        End Get
        Set(ByVal value As String)
            Me.certificatesSampletaker2Field = value
        End Set
    End Property

    Private batchNameField As String

    Public Property BatchName() As String
        Get
            Return Me.batchNameField
        End Get
        Set(ByVal value As String)
            Me.batchNameField = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized as a nested Plan element of the plan type; this class only stores the reference.
    ''' </summary>
    Private planField As B2B6DataProjectSIKB1000BatchPlan

    Public Property Plan() As B2B6DataProjectSIKB1000BatchPlan
        Get
            Return Me.planField
        End Get
        Set(ByVal value As B2B6DataProjectSIKB1000BatchPlan)
            Me.planField = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized as a nested Form element; this class only stores the reference.
    ''' </summary>
    Private formField As B2B6DataProjectSIKB1000BatchForm

    Public Property Form() As B2B6DataProjectSIKB1000BatchForm
        Get
            Return Me.formField
        End Get
        Set(ByVal value As B2B6DataProjectSIKB1000BatchForm)
            Me.formField = value
        End Set
    End Property

    ''' <summary>
    ''' An Integer attribute, written as 0 when never set.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set(ByVal value As Integer)
            Me.idField = value
        End Set
    End Property

    Private idField As Integer

    ''' <summary>
    ''' Kept as text. Unlike on materials, nothing here fills it in.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property IdCreationDate() As String
        Get
            Return Me.idCreationDateField
        End Get
        Set(ByVal value As String)
            Me.idCreationDateField = value
        End Set
    End Property

    Private idCreationDateField As String

    ''' <summary>
    ''' Stored as a string attribute rather than a Boolean, so whatever text it holds is written
    ''' back unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property HandheldEditLock() As String
        Get
            Return Me.handheldEditLockField
        End Get
        Set(ByVal value As String)
            Me.handheldEditLockField = value
        End Set
    End Property

    Private handheldEditLockField As String
End Class
End Namespace

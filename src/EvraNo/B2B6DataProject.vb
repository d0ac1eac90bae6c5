Imports [Shared]

Namespace EvraNo
''' <summary>
''' Holds one survey project as an XML-serializable object: project, location and sponsor details as
''' string properties, three values written as XML attributes, and ten child collections kept as
''' plain arrays. Each Add method stamps the new item with the current time and copies default
''' sampler details from the shared SharedState.strMonsternemersArray table when the item's sampler
''' field matches a value returned by a string-decoder call. It then grows the matching array by one
''' slot, appends the item, and can raise the project-wide changed flag through
''' DrillingHelpers.MarkDataChanged. Each Delete method rebuilds its array without the given
''' instance and turns an emptied array back into Nothing, so callers see no collection rather than
''' a zero-length one. The arrays are replaced as whole objects rather than edited in place, so any
''' reference a caller took earlier still points at the old array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.solviro.nl/2009/05/B2B")> _
Public Class B2B6DataProject

    ''' <summary>
    ''' Backing fields for the string properties below; each property only reads or writes its
    ''' field, so Nothing means the value was never set or was absent from the loaded XML.
    ''' </summary>
    Private projectNumberField As String
    Private researchTypeField As String
    Private phaseField As String
    Private fieldWorkOfficeField As String
    Private locationNameField As String
    Private locationAddress1Field As String
    Private locationAddress1NrField As String
    Private locationAddress1HouseLetterField As String
    Private locationAddress1LetterAdditionField As String
    Private locationAddress2Field As String
    Private locationZipCodeField As String
    Private locationCityField As String
    Private locationCountryField As String
    Private locationGemCodeField As String
    Private sponsorCompanyField As String
    Private sponsorProjectNumberField As String
    Private sponsorAddress1Field As String
    Private sponsorAddress1NrField As String
    ''' <summary>
    ''' The name is spelled HousLetter here and in its property, and the property name is what the
    ''' serializer uses as the element name, so renaming either would change the XML that is read
    ''' and written.
    ''' </summary>
    Private sponsorAddress1HousLetterField As String
    Private sponsorAddress1LetterAdditionField As String
    Private sponsorAddress2Field As String
    Private sponsorAddress1ZipCodeField As String
    Private sponsorAddress1CityField As String
    Private sponsorAddress1CountryField As String
    Private sponsorContactPersonField As String
    Private sponsorContactPersonMobileNumberField As String
    Private projectLeaderField As String
    Private projectLeaderMobileNumberField As String
    Private locationContactPersonField As String
    Private locationContactPersonMobileNumberField As String
    Private securityLevelField As String
    Private projectRemarkField As String
    Private projectConclusionField As String
    Private dubiField As String
    Private segmentField As String
    Private nextActionWBBField As String
    Private areaAdministratorWBBField As String
    ''' <summary>
    ''' Child collections as arrays rather than lists; Nothing stands for "no items", and the
    ''' Add/Delete methods below keep that rule by never leaving a zero-length array behind in the
    ''' collections they rebuild.
    ''' </summary>
    Private sIKB1000BatchesField() As B2B6DataProjectSIKB1000Batch
    Private sIKB2000DrillingsField() As B2B6DataProjectSIKB2000Drilling
    Private individualSamplesField() As B2B6DataProjectIndividualSample
    Private waterBottomTraverseProfilesField() As B2B6DataProjectWaterBottomTraverseProfile
    Private groundworkVolumeMeasurementsField() As B2B6DataProjectGroundworkVolumeMeasurement
    Private levelListsField() As B2B6DataProjectLevelList
    Private gPSSeriesMeasurementsField() As B2B6DataProjectGPSSeriesMeasurement
    Private sC540AsbestosInspectionsField() As B2B6DataProjectSC540AsbestosInspection
    Private generatedPreparedSIKBLabOrdersField() As B2B6DataProjectGeneratedPreparedSIKBLabOrder
    Private sIKBLabresultatenField() As B2B6DataProjectSIKBLabresultaat
    ''' <summary>
    ''' Serialized as an attribute; when the attribute is missing from the XML the Integer keeps its
    ''' default of 0.
    ''' </summary>
    Private idField As Integer
    Private idCreationDateField As String
    Private handheldEditLockField As String

    ''' <summary>
    ''' Properties with no serialization attribute, like this one, are written by XmlSerializer as
    ''' child elements named after the property, and a Nothing string is left out of the output
    ''' instead of being written as an empty element.
    ''' </summary>
    Public Property ProjectNumber() As String
        Get
            Return Me.projectNumberField
        End Get
        Set(ByVal value As String)
            Me.projectNumberField = value
        End Set
    End Property

    Public Property ResearchType() As String
        Get
            Return Me.researchTypeField
        End Get
        Set(ByVal value As String)
            Me.researchTypeField = value
        End Set
    End Property

    Public Property Phase() As String
        Get
            Return Me.phaseField
        End Get
        Set(ByVal value As String)
            Me.phaseField = value
        End Set
    End Property

    Public Property FieldWorkOffice() As String
        Get
            Return Me.fieldWorkOfficeField
        End Get
        Set(ByVal value As String)
            Me.fieldWorkOfficeField = value
        End Set
    End Property

    Public Property LocationName() As String
        Get
            Return Me.locationNameField
        End Get
        Set(ByVal value As String)
            Me.locationNameField = value
        End Set
    End Property

    Public Property LocationAddress1() As String
        Get
            Return Me.locationAddress1Field
        End Get
        Set(ByVal value As String)
            Me.locationAddress1Field = value
        End Set
    End Property

    Public Property LocationAddress1Nr() As String
        Get
            Return Me.locationAddress1NrField
        End Get
        Set(ByVal value As String)
            Me.locationAddress1NrField = value
        End Set
    End Property

    Public Property LocationAddress1HouseLetter() As String
        Get
            Return Me.locationAddress1HouseLetterField
        End Get
        Set(ByVal value As String)
            Me.locationAddress1HouseLetterField = value
        End Set
    End Property

    Public Property LocationAddress1LetterAddition() As String
        Get
            Return Me.locationAddress1LetterAdditionField
        End Get
        Set(ByVal value As String)
            Me.locationAddress1LetterAdditionField = value
        End Set
    End Property

    Public Property LocationAddress2() As String
        Get
            Return Me.locationAddress2Field
        End Get
        Set(ByVal value As String)
            Me.locationAddress2Field = value
        End Set
    End Property

    Public Property LocationZipCode() As String
        Get
            Return Me.locationZipCodeField
        End Get
        Set(ByVal value As String)
            Me.locationZipCodeField = value
        End Set
    End Property

    Public Property LocationCity() As String
        Get
            Return Me.locationCityField
        End Get
        Set(ByVal value As String)
            Me.locationCityField = value
        End Set
    End Property

    Public Property LocationCountry() As String
        Get
            Return Me.locationCountryField
        End Get
        Set(ByVal value As String)
            Me.locationCountryField = value
        End Set
    End Property

    Public Property LocationGemCode() As String
        Get
            Return Me.locationGemCodeField
        End Get
        Set(ByVal value As String)
            Me.locationGemCodeField = value
        End Set
    End Property

    Public Property SponsorCompany() As String
        Get
            Return Me.sponsorCompanyField
        End Get
        Set(ByVal value As String)
            Me.sponsorCompanyField = value
        End Set
    End Property

    Public Property SponsorProjectNumber() As String
        Get
            Return Me.sponsorProjectNumberField
        End Get
        Set(ByVal value As String)
            Me.sponsorProjectNumberField = value
        End Set
    End Property

    Public Property SponsorAddress1() As String
        Get
            Return Me.sponsorAddress1Field
        End Get
        Set(ByVal value As String)
            Me.sponsorAddress1Field = value
        End Set
    End Property

    Public Property SponsorAddress1Nr() As String
        Get
            Return Me.sponsorAddress1NrField
        End Get
        Set(ByVal value As String)
            Me.sponsorAddress1NrField = value
        End Set
    End Property

    Public Property SponsorAddress1HousLetter() As String
        Get
            Return Me.sponsorAddress1HousLetterField
        End Get
        Set(ByVal value As String)
            Me.sponsorAddress1HousLetterField = value
        End Set
    End Property

    Public Property SponsorAddress1LetterAddition() As String
        Get
            Return Me.sponsorAddress1LetterAdditionField
        End Get
        Set(ByVal value As String)
            Me.sponsorAddress1LetterAdditionField = value
        End Set
    End Property

    Public Property SponsorAddress2() As String
        Get
            Return Me.sponsorAddress2Field
        End Get
        Set(ByVal value As String)
            Me.sponsorAddress2Field = value
        End Set
    End Property

    Public Property SponsorAddress1ZipCode() As String
        Get
            Return Me.sponsorAddress1ZipCodeField
        End Get
        Set(ByVal value As String)
            Me.sponsorAddress1ZipCodeField = value
        End Set
    End Property

    Public Property SponsorAddress1City() As String
        Get
            Return Me.sponsorAddress1CityField
        End Get
        Set(ByVal value As String)
            Me.sponsorAddress1CityField = value
        End Set
    End Property

    Public Property SponsorAddress1Country() As String
        Get
            Return Me.sponsorAddress1CountryField
        End Get
        Set(ByVal value As String)
            Me.sponsorAddress1CountryField = value
        End Set
    End Property

    Public Property SponsorContactPerson() As String
        Get
            Return Me.sponsorContactPersonField
        End Get
        Set(ByVal value As String)
            Me.sponsorContactPersonField = value
        End Set
    End Property

    Public Property SponsorContactPersonMobileNumber() As String
        Get
            Return Me.sponsorContactPersonMobileNumberField
        End Get
        Set(ByVal value As String)
            Me.sponsorContactPersonMobileNumberField = value
        End Set
    End Property

    Public Property ProjectLeader() As String
        Get
            Return Me.projectLeaderField
        End Get
        Set(ByVal value As String)
            Me.projectLeaderField = value
        End Set
    End Property

    Public Property ProjectLeaderMobileNumber() As String
        Get
            Return Me.projectLeaderMobileNumberField
        End Get
        Set(ByVal value As String)
            Me.projectLeaderMobileNumberField = value
        End Set
    End Property

    Public Property LocationContactPerson() As String
        Get
            Return Me.locationContactPersonField
        End Get
        Set(ByVal value As String)
            Me.locationContactPersonField = value
        End Set
    End Property

    Public Property LocationContactPersonMobileNumber() As String
        Get
            Return Me.locationContactPersonMobileNumberField
        End Get
        Set(ByVal value As String)
            Me.locationContactPersonMobileNumberField = value
        End Set
    End Property

    Public Property SecurityLevel() As String
        Get
            Return Me.securityLevelField
        End Get
        Set(ByVal value As String)
            Me.securityLevelField = value
        End Set
    End Property

    Public Property ProjectRemark() As String
        Get
            Return Me.projectRemarkField
        End Get
        Set(ByVal value As String)
            Me.projectRemarkField = value
        End Set
    End Property

    Public Property ProjectConclusion() As String
        Get
            Return Me.projectConclusionField
        End Get
        Set(ByVal value As String)
            Me.projectConclusionField = value
        End Set
    End Property

    Public Property Dubi() As String
        Get
            Return Me.dubiField
        End Get
        Set(ByVal value As String)
            Me.dubiField = value
        End Set
    End Property

    Public Property Segment() As String
        Get
            Return Me.segmentField
        End Get
        Set(ByVal value As String)
            Me.segmentField = value
        End Set
    End Property

    Public Property NextActionWBB() As String
        Get
            Return Me.nextActionWBBField
        End Get
        Set(ByVal value As String)
            Me.nextActionWBBField = value
        End Set
    End Property

    Public Property AreaAdministratorWBB() As String
        Get
            Return Me.areaAdministratorWBBField
        End Get
        Set(ByVal value As String)
            Me.areaAdministratorWBBField = value
        End Set
    End Property

    ''' <summary>
    ''' Writes a wrapper element named SIKB1000Batches holding one SIKB1000Batch element per array
    ''' entry; a Nothing array writes no wrapper at all.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("SIKB1000Batch", IsNullable:=False)> _
    Public Property SIKB1000Batches() As B2B6DataProjectSIKB1000Batch()
        Get
            Return Me.sIKB1000BatchesField
        End Get
        Set(ByVal value As B2B6DataProjectSIKB1000Batch())
            Me.sIKB1000BatchesField = value
        End Set
    End Property

    ''' <summary>
    ''' Each drilling is written as a SIKB2000Drilling element inside the SIKB2000Drillings wrapper;
    ''' AddSIKB2000Drilling and DeleteSIKB2000Drilling replace the whole array through this
    ''' property.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("SIKB2000Drilling", IsNullable:=False)> _
    Public Property SIKB2000Drillings() As B2B6DataProjectSIKB2000Drilling()
        Get
            Return Me.sIKB2000DrillingsField
        End Get
        Set(ByVal value As B2B6DataProjectSIKB2000Drilling())
            Me.sIKB2000DrillingsField = value
        End Set
    End Property

    ''' <summary>
    ''' AddIndividualSample resizes this property directly with ReDim, so both the getter and the
    ''' setter run on every add.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("IndividualSample", IsNullable:=False)> _
    Public Property IndividualSamples() As B2B6DataProjectIndividualSample()
        Get
            Return Me.individualSamplesField
        End Get
        Set(ByVal value As B2B6DataProjectIndividualSample())
            Me.individualSamplesField = value
        End Set
    End Property

    ''' <summary>
    ''' Backs AddDwarsProfiel and DeleteDwarsProfiel, which replace the whole array through this
    ''' setter.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("WaterBottomTraverseProfile", IsNullable:=False)> _
    Public Property WaterBottomTraverseProfiles() As B2B6DataProjectWaterBottomTraverseProfile()
        Get
            Return Me.waterBottomTraverseProfilesField
        End Get
        Set(ByVal value As B2B6DataProjectWaterBottomTraverseProfile())
            Me.waterBottomTraverseProfilesField = value
        End Set
    End Property

    ''' <summary>
    ''' Backs AddGroundworkVolumeMeasurement and DeleteGroundworkVolumeMeasurement; items are
    ''' written as GroundworkVolumeMeasurement elements.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("GroundworkVolumeMeasurement", IsNullable:=False)> _
    Public Property GroundworkVolumeMeasurements() As B2B6DataProjectGroundworkVolumeMeasurement()
        Get
            Return Me.groundworkVolumeMeasurementsField
        End Get
        Set(ByVal value As B2B6DataProjectGroundworkVolumeMeasurement())
            Me.groundworkVolumeMeasurementsField = value
        End Set
    End Property

    ''' <summary>
    ''' Backs AddLevelList and DeleteLevelList; the array keeps items in the order they were added.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("LevelList", IsNullable:=False)> _
    Public Property LevelLists() As B2B6DataProjectLevelList()
        Get
            Return Me.levelListsField
        End Get
        Set(ByVal value As B2B6DataProjectLevelList())
            Me.levelListsField = value
        End Set
    End Property

    ''' <summary>
    ''' Backs AddGpsSeriesMeasurement and DeleteGpsSeriesMeasurement; the delete rebuilds the array
    ''' one slot at a time.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("GPSSeriesMeasurement", IsNullable:=False)> _
    Public Property GPSSeriesMeasurements() As B2B6DataProjectGPSSeriesMeasurement()
        Get
            Return Me.gPSSeriesMeasurementsField
        End Get
        Set(ByVal value As B2B6DataProjectGPSSeriesMeasurement())
            Me.gPSSeriesMeasurementsField = value
        End Set
    End Property

    ''' <summary>
    ''' Backs AddSC540AsbestInspection and DeleteSC540AsbestInspection; items are written as
    ''' SC540AsbestosInspection elements.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("SC540AsbestosInspection", IsNullable:=False)> _
    Public Property SC540AsbestosInspections() As B2B6DataProjectSC540AsbestosInspection()
        Get
            Return Me.sC540AsbestosInspectionsField
        End Get
        Set(ByVal value As B2B6DataProjectSC540AsbestosInspection())
            Me.sC540AsbestosInspectionsField = value
        End Set
    End Property

    ''' <summary>
    ''' No Add or Delete method here touches this array; it is filled only through its setter or by
    ''' deserialization.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("GeneratedPreparedSIKBLabOrder", IsNullable:=False)> _
    Public Property GeneratedPreparedSIKBLabOrders() As B2B6DataProjectGeneratedPreparedSIKBLabOrder()
        Get
            Return Me.generatedPreparedSIKBLabOrdersField
        End Get
        Set(ByVal value As B2B6DataProjectGeneratedPreparedSIKBLabOrder())
            Me.generatedPreparedSIKBLabOrdersField = value
        End Set
    End Property

    ''' <summary>
    ''' Like the lab orders above, this array is changed only through its setter or when the XML is
    ''' read.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("SIKBLabresultaat", IsNullable:=False)> _
    Public Property SIKBLabresultaten() As B2B6DataProjectSIKBLabresultaat()
        Get
            Return Me.sIKBLabresultatenField
        End Get
        Set(ByVal value As B2B6DataProjectSIKBLabresultaat())
            Me.sIKBLabresultatenField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as an attribute on the project element, not as a child element.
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

    ''' <summary>
    ''' Kept as a string; the Add methods in this class fill the same-named property on child items
    ''' with DrillingHelpers.FormatDateTimeWithSeconds output, but this project-level value is set
    ''' only from outside.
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

    ''' <summary>
    ''' Also an attribute; nothing in this class reads or sets it apart from the property itself.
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

    ''' <summary>
    ''' Appends one individual sample to IndividualSamples; blnDataChange decides whether the
    ''' project is flagged as changed.
    ''' </summary>
    Public Sub AddIndividualSample(ByVal IndividualSample As B2B6DataProjectIndividualSample, ByVal blnDataChange As Boolean)
        ' The empty Then branch means the sampler defaults are applied only when the sample is not
        ' Nothing.
        If IndividualSample Is Nothing Then
        Else
            ' The creation stamp is taken at the moment of adding, with seconds, before any sampler
            ' defaults are applied, so every added sample carries the time it joined the project.
            IndividualSample.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
            ' When the first sampler field equals the decoded value, row 1 of the shared sampler
            ' table supplies name, company and certificates from columns 1, 2 and 3.
            If IndividualSample.Sampletaker1 = [Shared].StringDecoder2.DecodeString(490695055) Then
                IndividualSample.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                IndividualSample.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                IndividualSample.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' Sampler 2 is filled from row 2 only when both tests hold; VB's And evaluates both
            ' sides, so row 11 of the shared table is read even when the first test fails and must
            ' exist.
            If IndividualSample.Sampletaker2 = [Shared].StringDecoder3.DecodeString(490695052) And _
                SharedState.strMonsternemersArray(11, 1) = [Shared].StringDecryptor.DecodeString(1261222982) Then
                IndividualSample.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                IndividualSample.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                IndividualSample.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If

        'Hier maken we de list al aan indien er nog geen individuel monster was opgeslagen... 
        If IndividualSamples Is Nothing Then
            ' With no stored samples a one-slot array is created; otherwise ReDim Preserve copies
            ' the old entries into an array one longer, and the result is assigned back through
            ' the property setter.
            ReDim IndividualSamples(0)
        Else
            ReDim Preserve IndividualSamples(UBound(IndividualSamples) + 1)
        End If
        ' UBound now points at the new last slot; for example, with three samples the old upper
        ' bound is 2, the array grows to four slots, and the new sample lands at index 3.
        IndividualSamples(UBound(IndividualSamples)) = IndividualSample
        ' MarkDataChanged runs only when the project is not already marked and the caller asked
        ' for it; passing False adds the item without touching the flag.
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
    End Sub

    ''' <summary>
    ''' Removes the given sample instance from IndividualSamples; a Nothing argument leaves the
    ''' collection and the changed flag untouched.
    ''' </summary>
    Public Sub DeleteIndividualSample(ByVal IndividualSample As B2B6DataProjectIndividualSample, ByVal blnDataChange As Boolean)
        ' The local copy is captured by the lambda below, which compares each element with it by
        ' reference.
        Dim oIndSamp = IndividualSample
        If Not oIndSamp Is Nothing Then
            ' IsNot is a reference test, so only that exact object is removed, along with any
            ' further slots holding the same instance; a different object with equal contents
            ' stays. Order of the rest is kept: removing B from [A, B, C] gives [A, C].
            IndividualSamples = IndividualSamples.Where(Function(item) item IsNot oIndSamp).ToArray
            ' An emptied array is turned back into Nothing so the collection follows the same "no
            ' items" rule as a project that never had samples.
            If IndividualSamples.Length = 0 Then
                IndividualSamples = Nothing
            End If
            ' Same flag rule as in AddIndividualSample: only when not yet marked and blnDataChange
            ' is True.
            If Not SharedState.blnCurrentDataChanged And blnDataChange _
                Then DrillingHelpers.MarkDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Appends a drilling in the same steps as AddIndividualSample: timestamp, sampler defaults,
    ''' grow by one, optional changed flag.
    ''' </summary>
    Public Sub AddSIKB2000Drilling(ByVal SIKB2000Drilling As B2B6DataProjectSIKB2000Drilling, ByVal blnDataChange As Boolean)
        If SIKB2000Drilling Is Nothing Then
        Else
            SIKB2000Drilling.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
            ' Row 1 of the shared sampler table gives the defaults for the first sampler's name,
            ' company and certificates.
            If SIKB2000Drilling.Sampletaker1 = Resources.StringDecoder3.GetString(1261222982) Then
                SIKB2000Drilling.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                SIKB2000Drilling.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                SIKB2000Drilling.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' Sampler 2 defaults need both the field match and the row 11 check on the shared
            ' table; both sides are always evaluated.
            If SIKB2000Drilling.Sampletaker2 = [Shared].StringDecoder2.DecodeString(490695055) And _
                SharedState.strMonsternemersArray(11, 1) = Resources.StringDecoder.GetString(1261222979) Then
                SIKB2000Drilling.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                SIKB2000Drilling.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                SIKB2000Drilling.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If
        If SIKB2000Drillings Is Nothing Then
            ReDim SIKB2000Drillings(0)
        Else
            ' The array is copied into a local, grown with ReDim Preserve, and written back
            ' through the property in one assignment.
            Dim strTempArray() As B2B6DataProjectSIKB2000Drilling
            strTempArray = SIKB2000Drillings
            ReDim Preserve strTempArray(UBound(SIKB2000Drillings) + 1)
            SIKB2000Drillings = strTempArray
        End If
        ' The new drilling becomes the last element; a list of five gets it at index 5.
        SIKB2000Drillings(UBound(SIKB2000Drillings)) = SIKB2000Drilling
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
    End Sub

    ''' <summary>
    ''' Removes a drilling instance by reference and clears the array to Nothing when none remain.
    ''' </summary>
    Public Sub DeleteSIKB2000Drilling(ByVal SIKB2000Drilling As B2B6DataProjectSIKB2000Drilling, ByVal blnDataChange As Boolean)
        Dim oSIKB2000 = SIKB2000Drilling
        If Not oSIKB2000 Is Nothing Then
            ' Keeps every element that is not the same object as the argument, in their original
            ' order.
            SIKB2000Drillings = SIKB2000Drillings.Where(Function(item) item IsNot oSIKB2000).ToArray
            If SIKB2000Drillings.Length = 0 Then
                SIKB2000Drillings = Nothing
            End If
            ' The changed flag is raised only when a removal was requested with blnDataChange True
            ' and the project was not already marked.
            If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Appends a water-bottom cross profile with timestamp, sampler defaults and optional changed
    ''' flag, following the same sequence as the other Add methods.
    ''' </summary>
    Public Sub AddDwarsProfiel(ByVal WaterBottomTraverseProfile As B2B6DataProjectWaterBottomTraverseProfile, ByVal blnDataChange As Boolean)
        If WaterBottomTraverseProfile Is Nothing Then
        Else
            WaterBottomTraverseProfile.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
            ' First sampler defaults come from row 1, columns 1 to 3, of the shared sampler table.
            If WaterBottomTraverseProfile.Sampletaker1 = Resources.CharTable.Decrypt(1261222980) Then
                WaterBottomTraverseProfile.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                WaterBottomTraverseProfile.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                WaterBottomTraverseProfile.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' Second sampler defaults come from row 2, but only when the row 11 test on the shared
            ' table also succeeds.
            If WaterBottomTraverseProfile.Sampletaker2 = Resources.StringDecoder3.GetString(1261222982) And _
                SharedState.strMonsternemersArray(11, 1) = Resources.StringDecoder2.Decode(1261222982) Then
                WaterBottomTraverseProfile.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                WaterBottomTraverseProfile.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                WaterBottomTraverseProfile.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If
        If WaterBottomTraverseProfiles Is Nothing Then
            ReDim WaterBottomTraverseProfiles(0)
        Else
            ' Growing a local copy and assigning it back replaces WaterBottomTraverseProfiles with
            ' a new, longer array.
            Dim strTempArray() As B2B6DataProjectWaterBottomTraverseProfile
            strTempArray = WaterBottomTraverseProfiles
            ReDim Preserve strTempArray(UBound(WaterBottomTraverseProfiles) + 1)
            WaterBottomTraverseProfiles = strTempArray
        End If
        ' The profile is placed at the highest index, so profiles stay in the order they were
        ' added.
        WaterBottomTraverseProfiles(UBound(WaterBottomTraverseProfiles)) = WaterBottomTraverseProfile
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
    End Sub

    ''' <summary>
    ''' Removes one cross profile instance and resets the array to Nothing once it is empty.
    ''' </summary>
    Public Sub DeleteDwarsProfiel(ByVal WaterBottomTraverseProfile As B2B6DataProjectWaterBottomTraverseProfile, ByVal blnDataChange As Boolean)
        Dim oDwarsProf = WaterBottomTraverseProfile
        If Not oDwarsProf Is Nothing Then
            ' Reference comparison: only that profile object is dropped, and the others keep their
            ' order.
            WaterBottomTraverseProfiles = WaterBottomTraverseProfiles.Where(Function(item) item IsNot oDwarsProf).ToArray
            If WaterBottomTraverseProfiles.Length = 0 Then
                WaterBottomTraverseProfiles = Nothing
            End If
            ' The flag is raised only when the profile argument was not Nothing.
            If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Appends a groundwork volume measurement in the same order of steps as the other Add methods.
    ''' </summary>
    Public Sub AddGroundworkVolumeMeasurement(ByVal VolMeas As B2B6DataProjectGroundworkVolumeMeasurement, ByVal blnDataChange As Boolean)
        If VolMeas Is Nothing Then
        Else
            VolMeas.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
            ' Matching first-sampler values are replaced by name, company and certificates from
            ' row 1 of the shared table.
            If VolMeas.Sampletaker1 = [Shared].StringDecoder3.DecodeString(490695052) Then
                VolMeas.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                VolMeas.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                VolMeas.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' The second sampler is filled from row 2 only when row 11, column 1 of the shared
            ' table also matches.
            If VolMeas.Sampletaker2 = Resources.CharTable.Decrypt(1261222980) And _
                SharedState.strMonsternemersArray(11, 1) = [Shared].StringDecoder.Decode(490695049) Then
                VolMeas.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                VolMeas.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                VolMeas.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If
        If GroundworkVolumeMeasurements Is Nothing Then
            ReDim GroundworkVolumeMeasurements(0)
        Else
            ' The array is lengthened by one through a local copy and then stored back.
            Dim strTempArray() As B2B6DataProjectGroundworkVolumeMeasurement
            strTempArray = GroundworkVolumeMeasurements
            ReDim Preserve strTempArray(UBound(GroundworkVolumeMeasurements) + 1)
            GroundworkVolumeMeasurements = strTempArray
        End If
        ' The new measurement becomes the last element of the grown array.
        GroundworkVolumeMeasurements(UBound(GroundworkVolumeMeasurements)) = VolMeas
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
    End Sub

    ''' <summary>
    ''' Unlike the other Delete methods, this one checks for a missing collection rather than a
    ''' Nothing argument.
    ''' </summary>
    Public Sub DeleteGroundworkVolumeMeasurement(ByVal VolMeas As B2B6DataProjectGroundworkVolumeMeasurement, ByVal blnDataChange As Boolean)
        Dim oVolMeas = VolMeas
        If GroundworkVolumeMeasurements Is Nothing Then
        Else
            ' Filters out the given instance by reference; passing Nothing removes any Nothing
            ' slots and keeps the rest.
            GroundworkVolumeMeasurements = GroundworkVolumeMeasurements.Where(Function(item) item IsNot oVolMeas).ToArray
            ' An empty result becomes Nothing, as in the other Delete methods.
            If GroundworkVolumeMeasurements.Length = 0 Then
                GroundworkVolumeMeasurements = Nothing
            End If
        End If
        ' This step is outside the collection check, so with blnDataChange True the project is
        ' marked changed even when there was no collection to remove from.
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
    End Sub

    ''' <summary>
    ''' Appends a levelling list with a creation timestamp, sampler defaults and an optional changed
    ''' flag.
    ''' </summary>
    Public Sub AddLevelList(ByVal lvllst As B2B6DataProjectLevelList, ByVal blnDataChange As Boolean)
        If lvllst Is Nothing Then
        Else
            lvllst.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
            ' Row 1 of the shared sampler table supplies the first sampler's name, company and
            ' certificates when the field matches.
            If lvllst.Sampletaker1 = [Shared].StringDecoder2.DecodeString(490695055) Then
                lvllst.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                lvllst.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                lvllst.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' The second sampler is defaulted from row 2 only when the row 11 check holds as well.
            If lvllst.Sampletaker2 = [Shared].StringDecoder3.DecodeString(490695052) And _
                SharedState.strMonsternemersArray(11, 1) = [Shared].StringDecryptor.DecodeString(1261222982) Then
                lvllst.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                lvllst.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                lvllst.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If
        If LevelLists Is Nothing Then
            ReDim LevelLists(0)
        Else
            ' The local array is grown by one and assigned back so LevelLists refers to the longer
            ' copy.
            Dim strTempArray() As B2B6DataProjectLevelList
            strTempArray = LevelLists
            ReDim Preserve strTempArray(UBound(LevelLists) + 1)
            LevelLists = strTempArray
        End If
        ' The list is stored in the last slot, after all earlier levelling lists.
        LevelLists(UBound(LevelLists)) = lvllst
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
    End Sub

    ''' <summary>
    ''' Removes a levelling list instance by reference and collapses an empty result to Nothing.
    ''' </summary>
    Public Sub DeleteLevelList(ByVal lvlLst As B2B6DataProjectLevelList, ByVal blnDataChange As Boolean)
        Dim olvlLst = lvlLst
        If Not olvlLst Is Nothing Then
            ' Every slot holding that same object is dropped; the others keep their order.
            LevelLists = LevelLists.Where(Function(item) item IsNot olvlLst).ToArray
            If LevelLists.Length = 0 Then
                LevelLists = Nothing
            End If
            ' The changed flag follows the usual rule: not already marked and blnDataChange True.
            If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Appends a SIKB 1000 batch with a timestamp, sampler defaults and an optional changed flag.
    ''' </summary>
    Public Sub AddSIKB1000Batch(ByVal batch As B2B6DataProjectSIKB1000Batch, ByVal blnDataChange As Boolean)
        If batch Is Nothing Then
        Else
            batch.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
            ' The first sampler defaults to row 1 of the shared sampler table when its value
            ' matches.
            If batch.Sampletaker1 = Resources.StringDecoder3.GetString(1261222982) Then
                batch.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                batch.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                batch.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' Second-sampler defaults need both the field match and the row 11 condition.
            If batch.Sampletaker2 = [Shared].StringDecoder2.DecodeString(490695055) And _
                SharedState.strMonsternemersArray(11, 1) = Resources.StringDecoder.GetString(1261222979) Then
                batch.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                batch.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                batch.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If

        If SIKB1000Batches Is Nothing Then
            ReDim SIKB1000Batches(0)
        Else
            ' Grows the batch array by one through a local copy, then stores it back through the
            ' property.
            Dim strTempArray() As B2B6DataProjectSIKB1000Batch
            strTempArray = SIKB1000Batches
            ReDim Preserve strTempArray(UBound(SIKB1000Batches) + 1)
            SIKB1000Batches = strTempArray
        End If
        ' The batch takes the last slot; with no earlier batches that is index 0 of the new
        ' one-slot array.
        SIKB1000Batches(UBound(SIKB1000Batches)) = batch
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
    End Sub

    ''' <summary>
    ''' Removes a batch instance by reference using a hand-built copy instead of a LINQ filter.
    ''' </summary>
    Public Sub DeleteSIKB1000Batch(ByVal batch As B2B6DataProjectSIKB1000Batch, ByVal blnDataChange As Boolean)
        If batch Is Nothing Then
        Else
            ' Copy to the new collection here
            Dim strCollection() As B2B6DataProjectSIKB1000Batch = Nothing
            ' Walks the current batches in order and copies every one that is not the same object
            ' as batch.
            For Each Item In SIKB1000Batches
                ' below we check if item is different from batch. batch is the item we want to remove.
                If Item Is batch Then
                Else
                    ' The first kept item creates a one-slot array; each later kept item grows it
                    ' by one. Example: from [A, B, C] removing B copies A to index 0, skips B,
                    ' then grows to two slots and puts C at index 1.
                    If strCollection Is Nothing Then
                        ReDim strCollection(0)
                        strCollection(0) = Item
                    Else
                        ReDim Preserve strCollection(UBound(strCollection) + 1)
                        strCollection(UBound(strCollection)) = Item
                    End If
                End If
            Next
            ' When every element matched, or the array had no elements, strCollection is still
            ' Nothing and the collection becomes Nothing.
            SIKB1000Batches = strCollection
            If SIKB1000Batches Is Nothing Then
            ElseIf SIKB1000Batches.Length = 0 Then
                SIKB1000Batches = Nothing
            End If
            ' The flag is raised only when removal was requested with blnDataChange True and
            ' nothing was marked before.
            If Not SharedState.blnCurrentDataChanged And blnDataChange Then
                DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends a GPS series measurement with a timestamp, sampler defaults and an optional changed
    ''' flag.
    ''' </summary>
    Public Sub AddGpsSeriesMeasurement(ByVal gpsSM As B2B6DataProjectGPSSeriesMeasurement, ByVal blnDataChange As Boolean)
        If gpsSM Is Nothing Then
        Else
            gpsSM.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
            ' The first sampler takes name, company and certificates from row 1 of the shared
            ' table when its value matches.
            If gpsSM.Sampletaker1 = Resources.CharTable.Decrypt(1261222980) Then
                gpsSM.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                gpsSM.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                gpsSM.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' The second sampler takes row 2 values only if the row 11 test on the shared table
            ' also passes.
            If gpsSM.Sampletaker2 = Resources.StringDecoder3.GetString(1261222982) And _
                SharedState.strMonsternemersArray(11, 1) = Resources.StringDecoder2.Decode(1261222982) Then
                gpsSM.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                gpsSM.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                gpsSM.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If
        If GPSSeriesMeasurements Is Nothing Then
            ReDim GPSSeriesMeasurements(0)
        Else
            ' The measurement array is enlarged by one slot through a local copy and reassigned.
            Dim strTempArray() As B2B6DataProjectGPSSeriesMeasurement
            strTempArray = GPSSeriesMeasurements
            ReDim Preserve strTempArray(UBound(GPSSeriesMeasurements) + 1)
            GPSSeriesMeasurements = strTempArray
        End If
        ' The new series measurement is stored at the highest index.
        GPSSeriesMeasurements(UBound(GPSSeriesMeasurements)) = gpsSM
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
    End Sub

    ''' <summary>
    ''' Removes a GPS series measurement instance by reference, building the remaining array one
    ''' element at a time.
    ''' </summary>
    Public Sub DeleteGpsSeriesMeasurement(ByVal gpsSM As B2B6DataProjectGPSSeriesMeasurement, ByVal blnDataChange As Boolean)
        If gpsSM Is Nothing Then
        Else
            ' Copy to the new collection here
            Dim strCollection() As B2B6DataProjectGPSSeriesMeasurement = Nothing
            ' Items other than gpsSM are copied in their original order; matching references are
            ' skipped.
            For Each Item In GPSSeriesMeasurements
                If Item Is gpsSM Then
                Else
                    ' The first kept item starts a one-slot array; each later kept item grows it
                    ' by one.
                    If strCollection Is Nothing Then
                        ReDim strCollection(0)
                        strCollection(0) = Item
                    Else
                        ReDim Preserve strCollection(UBound(strCollection) + 1)
                        strCollection(UBound(strCollection)) = Item
                    End If
                End If
            Next
            ' If nothing was kept, strCollection is still Nothing and so is the collection after
            ' this assignment.
            GPSSeriesMeasurements = strCollection
            If GPSSeriesMeasurements Is Nothing Then
            ElseIf GPSSeriesMeasurements.Length = 0 Then
                GPSSeriesMeasurements = Nothing
            End If
            ' Changed only when the project was not already marked and the caller passed True.
            If Not SharedState.blnCurrentDataChanged And blnDataChange Then
                DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends an SC540 asbestos inspection with a timestamp, sampler defaults and an optional
    ''' changed flag.
    ''' </summary>
    Public Sub AddSC540AsbestInspection(ByVal AsbestInspectie As B2B6DataProjectSC540AsbestosInspection, ByVal blnDataChange As Boolean)
        If AsbestInspectie Is Nothing Then
        Else
            AsbestInspectie.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
            ' A matching first-sampler value is replaced by the row 1 entries of the shared
            ' sampler table.
            If AsbestInspectie.Sampletaker1 = [Shared].StringDecoder3.DecodeString(490695052) Then
                AsbestInspectie.Sampletaker1 = SharedState.strMonsternemersArray(1, 1)
                AsbestInspectie.CompanySampletaker1 = SharedState.strMonsternemersArray(1, 2)
                AsbestInspectie.CertificatesSampletaker1 = SharedState.strMonsternemersArray(1, 3)
            End If
            ' Second-sampler defaults from row 2 apply only when the row 11 condition also holds.
            If AsbestInspectie.Sampletaker2 = Resources.CharTable.Decrypt(1261222980) And _
                SharedState.strMonsternemersArray(11, 1) = [Shared].StringDecoder.Decode(490695049) Then
                AsbestInspectie.Sampletaker2 = SharedState.strMonsternemersArray(2, 1)
                AsbestInspectie.CompanySampletaker2 = SharedState.strMonsternemersArray(2, 2)
                AsbestInspectie.CertificatesSampletaker2 = SharedState.strMonsternemersArray(2, 3)
            End If
        End If
        If SC540AsbestosInspections Is Nothing Then
            ReDim SC540AsbestosInspections(0)
        Else
            ' The inspection array is copied, lengthened by one, and stored back through the
            ' property.
            Dim strTempArray() As B2B6DataProjectSC540AsbestosInspection
            strTempArray = SC540AsbestosInspections
            ReDim Preserve strTempArray(UBound(SC540AsbestosInspections) + 1)
            SC540AsbestosInspections = strTempArray
        End If
        ' The inspection goes into the new last slot, after all earlier inspections.
        SC540AsbestosInspections(UBound(SC540AsbestosInspections)) = AsbestInspectie
        If Not SharedState.blnCurrentDataChanged And blnDataChange Then DrillingHelpers.MarkDataChanged()
    End Sub

    ''' <summary>
    ''' Removes an asbestos inspection instance by reference, using the same copy loop as the batch
    ''' and GPS removals.
    ''' </summary>
    Public Sub DeleteSC540AsbestInspection(ByVal asbInsp As B2B6DataProjectSC540AsbestosInspection, ByVal blnDataChange As Boolean)
        If asbInsp Is Nothing Then
        Else
            ' Copy to the new collection here
            Dim strCollection() As B2B6DataProjectSC540AsbestosInspection = Nothing
            ' Each inspection that is not the same object as asbInsp is copied across in order.
            For Each Item In SC540AsbestosInspections
                If Item Is asbInsp Then
                Else
                    ' The first kept inspection creates a one-slot array; each later one grows it
                    ' by one.
                    If strCollection Is Nothing Then
                        ReDim strCollection(0)
                        strCollection(0) = Item
                    Else
                        ReDim Preserve strCollection(UBound(strCollection) + 1)
                        strCollection(UBound(strCollection)) = Item
                    End If
                End If
            Next
            ' When no inspection was kept, strCollection stays Nothing and the collection is
            ' cleared.
            SC540AsbestosInspections = strCollection
            If SC540AsbestosInspections Is Nothing Then
            ElseIf SC540AsbestosInspections.Length = 0 Then
                SC540AsbestosInspections = Nothing
            End If
            ' The changed flag is raised under the same conditions as in the other Delete methods.
            If Not SharedState.blnCurrentDataChanged And blnDataChange Then
                DrillingHelpers.MarkDataChanged()
            End If
        End If
    End Sub

End Class
End Namespace

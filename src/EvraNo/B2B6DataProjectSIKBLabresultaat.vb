Namespace EvraNo

''' <summary>
''' Typed object tree that System.Xml.Serialization.XmlSerializer fills from the lab-result XML. A
''' Projectgegevens object holds an analysemonsters array. Each Analysemonster carries arrays of
''' Deelmonster, Analyseresultaat, Asbestresultaat, Aanvraaganalysepakket and Toetsinggegeven plus
''' one Bovenkant and one Onderkant, with Toetsresultaat, Gecorrigeerde_normen, Gecorrigeerde_norm
''' and Asbestsoort nested further down. Every property reads or writes its own backing field
''' directly, with no validation, no shared state and no required call order. XML names come from
''' property names or attribute arguments, so renaming either changes what the classes accept.
''' Arrays stay Nothing unless the XML sets them, and missing value-typed nodes keep their defaults.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevens
    
    ''' <summary>
    ''' idopdracht is a Long, so its element is parsed as xs:long. A fraction or a value beyond the
    ''' 64-bit range makes the whole Deserialize call throw, not just leave this field empty.
    ''' </summary>
    Private idopdrachtField As Long
    
    ''' <summary>
    ''' The String members of this class stay Nothing when their element is absent. An element that
    ''' is present but empty gives an empty string instead, so importing code has to handle both
    ''' cases.
    ''' </summary>
    Private projectcodeField As String
    
    Private projectnaamField As String
    
    Private ordernummerField As String
    
    Private projectleiderField As String
    
    Private opmerkingField As String
    
    ''' <summary>
    ''' status is a Short with no companion Specified flag. A file without the element leaves 0
    ''' here, which cannot be told apart from an explicit 0. Any value outside -32768 to 32767 fails
    ''' the read.
    ''' </summary>
    Private statusField As Short
    
    ''' <summary>
    ''' Date is a value type, so without a datumverwacht element this keeps the default Date value
    ''' rather than Nothing. Code that imports it cannot detect a missing date except by comparing
    ''' with that default.
    ''' </summary>
    Private datumverwachtField As Date
    
    Private certificaatnummerField As String
    
    Private pdflink_analysecertificaatField As String
    
    ''' <summary>
    ''' Holds the analysemonster entries in file order. Nothing in this class ever allocates it, so
    ''' it stays Nothing until the serializer assigns it.
    ''' </summary>
    Private analysemonstersField() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonster
    
    Public Property idopdracht() As Long
        Get
            Return Me.idopdrachtField
        End Get
        Set
            Me.idopdrachtField = value
        End Set
    End Property
    
    Public Property projectcode() As String
        Get
            Return Me.projectcodeField
        End Get
        Set
            Me.projectcodeField = value
        End Set
    End Property
    
    Public Property projectnaam() As String
        Get
            Return Me.projectnaamField
        End Get
        Set
            Me.projectnaamField = value
        End Set
    End Property
    
    Public Property ordernummer() As String
        Get
            Return Me.ordernummerField
        End Get
        Set
            Me.ordernummerField = value
        End Set
    End Property
    
    Public Property projectleider() As String
        Get
            Return Me.projectleiderField
        End Get
        Set
            Me.projectleiderField = value
        End Set
    End Property
    
    Public Property opmerking() As String
        Get
            Return Me.opmerkingField
        End Get
        Set
            Me.opmerkingField = value
        End Set
    End Property
    
    Public Property status() As Short
        Get
            Return Me.statusField
        End Get
        Set
            Me.statusField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType date makes the serializer read and write only the calendar part, in xs:date form.
    ''' Any time of day stored in the property is not written back out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property datumverwacht() As Date
        Get
            Return Me.datumverwachtField
        End Get
        Set
            Me.datumverwachtField = value
        End Set
    End Property
    
    Public Property certificaatnummer() As String
        Get
            Return Me.certificaatnummerField
        End Get
        Set
            Me.certificaatnummerField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Kept as plain text; nothing in this class checks its form before it is stored.
    ''' </summary>
    Public Property pdflink_analysecertificaat() As String
        Get
            Return Me.pdflink_analysecertificaatField
        End Get
        Set
            Me.pdflink_analysecertificaatField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The XML carries a wrapper element named analysemonsters holding repeated analysemonster
    ''' elements. With IsNullable false no xsi:nil entries are expected. An empty wrapper yields a
    ''' zero-length array, while a missing wrapper leaves Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("analysemonster", IsNullable:=false)>  _
    Public Property analysemonsters() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonster()
        Get
            Return Me.analysemonstersField
        End Get
        Set
            Me.analysemonstersField = value
        End Set
    End Property
End Class

''' <summary>
''' Each Analysemonster mixes child elements with XML attributes on its own start tag. The child
''' elements are the names, barcodes, notes, nested arrays and depth objects. The attributes are ID,
''' the codes, datum, tijd, lab, partijid, sikb_id and matrix. Only the XmlAttribute markers below
''' decide which members are attributes; moving one changes the XML shape.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonster
    
    ''' <summary>
    ''' The element name comes from the property BISGIS_id, not from this field. Because XML names
    ''' are case-sensitive, the property's exact spelling is what the file must match.
    ''' </summary>
    Private bISGIS_idField As String
    
    Private naamField As String
    
    ''' <summary>
    ''' barcode1 and barcode2 are separate elements matched by exact name, so swapping them in the
    ''' file swaps the values here.
    ''' </summary>
    Private barcode1Field As String
    
    Private barcode2Field As String
    
    Private opm1Field As String
    
    Private opmerkingField As String
    
    ''' <summary>
    ''' idanlmons and anlmons are kept as text, so leading zeros and letters survive unchanged. No
    ''' numeric conversion happens on read.
    ''' </summary>
    Private idanlmonsField As String
    
    Private anlmonsField As String
    
    Private certificaatField As String
    
    ''' <summary>
    ''' monstersoort, status and the other Short codes are stored as raw numbers. No enumeration
    ''' limits them, so any value in the Short range is accepted.
    ''' </summary>
    Private monstersoortField As Short
    
    Private statusField As Short
    
    Private datumverwachtField As Date
    
    ''' <summary>
    ''' volgorde is an Integer element. A missing element reads as 0, so several samples without it
    ''' would share the same volgorde value.
    ''' </summary>
    Private volgordeField As Integer
    
    ''' <summary>
    ''' Each array field below stays Nothing until the serializer finds its element. A loop over
    ''' deelmonsters, analyseresultaten, asbestresultaten or toetsinggegevens therefore needs a
    ''' Nothing check first.
    ''' </summary>
    Private deelmonstersField() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterDeelmonster
    
    Private analyseresultatenField() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaat
    
    Private asbestresultatenField() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAsbestresultaat
    
    ''' <summary>
    ''' Unlike its neighbours, aanvraaganalysepakket has no wrapper element in the XML. Its items
    ''' sit directly inside the analysemonster element, as the XmlElement marker on its property
    ''' sets.
    ''' </summary>
    Private aanvraaganalysepakketField() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAanvraaganalysepakket
    
    Private toetsinggegevensField() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterToetsinggegeven
    
    ''' <summary>
    ''' onderkant and bovenkant are single objects, not arrays. Without their element they stay
    ''' Nothing, so reading diepte through them needs a Nothing check.
    ''' </summary>
    Private onderkantField As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterOnderkant
    
    Private bovenkantField As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterBovenkant
    
    ''' <summary>
    ''' Backs the ID attribute. There is no IDSpecified flag, so the attribute is always written,
    ''' even when it is 0.
    ''' </summary>
    Private idField As Integer
    
    Private monstercodeField As Short
    
    Private monstertypeField As Short
    
    Private referentievlakField As Short
    
    Private datumField As Date
    
    Private labField As Short
    
    ''' <summary>
    ''' kwalificatie, hoeveelheid and representativiteit_analysemonster are Bytes, read as
    ''' xs:unsignedByte. 255 reads fine, but 256 or -1 in the file makes the whole read fail.
    ''' </summary>
    Private kwalificatieField As Byte
    
    Private hoeveelheidField As Byte
    
    Private representativiteit_analysemonsterField As Byte
    
    Private partijidField As String
    
    ''' <summary>
    ''' Backs an xs:time attribute, so only the time of day held in this Date passes through the
    ''' XML.
    ''' </summary>
    Private tijdField As Date
    
    Private sikb_idField As String
    
    Private matrixField As Short
    
    Public Property BISGIS_id() As String
        Get
            Return Me.bISGIS_idField
        End Get
        Set
            Me.bISGIS_idField = value
        End Set
    End Property
    
    Public Property naam() As String
        Get
            Return Me.naamField
        End Get
        Set
            Me.naamField = value
        End Set
    End Property
    
    Public Property barcode1() As String
        Get
            Return Me.barcode1Field
        End Get
        Set
            Me.barcode1Field = value
        End Set
    End Property
    
    Public Property barcode2() As String
        Get
            Return Me.barcode2Field
        End Get
        Set
            Me.barcode2Field = value
        End Set
    End Property
    
    Public Property opm1() As String
        Get
            Return Me.opm1Field
        End Get
        Set
            Me.opm1Field = value
        End Set
    End Property
    
    Public Property opmerking() As String
        Get
            Return Me.opmerkingField
        End Get
        Set
            Me.opmerkingField = value
        End Set
    End Property
    
    Public Property idanlmons() As String
        Get
            Return Me.idanlmonsField
        End Get
        Set
            Me.idanlmonsField = value
        End Set
    End Property
    
    Public Property anlmons() As String
        Get
            Return Me.anlmonsField
        End Get
        Set
            Me.anlmonsField = value
        End Set
    End Property
    
    Public Property certificaat() As String
        Get
            Return Me.certificaatField
        End Get
        Set
            Me.certificaatField = value
        End Set
    End Property
    
    Public Property monstersoort() As Short
        Get
            Return Me.monstersoortField
        End Get
        Set
            Me.monstersoortField = value
        End Set
    End Property
    
    Public Property status() As Short
        Get
            Return Me.statusField
        End Get
        Set
            Me.statusField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property datumverwacht() As Date
        Get
            Return Me.datumverwachtField
        End Get
        Set
            Me.datumverwachtField = value
        End Set
    End Property
    
    Public Property volgorde() As Integer
        Get
            Return Me.volgordeField
        End Get
        Set
            Me.volgordeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Wrapped array: a deelmonsters element holds one deelmonster element per entry. An empty
    ''' wrapper gives a zero-length array; no wrapper leaves Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("deelmonster", IsNullable:=false)>  _
    Public Property deelmonsters() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterDeelmonster()
        Get
            Return Me.deelmonstersField
        End Get
        Set
            Me.deelmonstersField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("analyseresultaat", IsNullable:=false)>  _
    Public Property analyseresultaten() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaat()
        Get
            Return Me.analyseresultatenField
        End Get
        Set
            Me.analyseresultatenField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("asbestresultaat", IsNullable:=false)>  _
    Public Property asbestresultaten() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAsbestresultaat()
        Get
            Return Me.asbestresultatenField
        End Get
        Set
            Me.asbestresultatenField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Flat array with no wrapper. Every aanvraaganalysepakket element directly under the
    ''' analysemonster becomes one entry, in file order; two such elements give a two-entry array.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("aanvraaganalysepakket")>  _
    Public Property aanvraaganalysepakket() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAanvraaganalysepakket()
        Get
            Return Me.aanvraaganalysepakketField
        End Get
        Set
            Me.aanvraaganalysepakketField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Wrapped array: a toetsinggegevens element holds repeated toetsinggegeven elements, each
    ''' mapped by the Toetsinggegeven class.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("toetsinggegeven", IsNullable:=false)>  _
    Public Property toetsinggegevens() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterToetsinggegeven()
        Get
            Return Me.toetsinggegevensField
        End Get
        Set
            Me.toetsinggegevensField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Mapped to a child element named onderkant, whose contents the Onderkant class reads. It is a
    ''' different type from bovenkant even though both have the same members.
    ''' </summary>
    Public Property onderkant() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterOnderkant
        Get
            Return Me.onderkantField
        End Get
        Set
            Me.onderkantField = value
        End Set
    End Property
    
    Public Property bovenkant() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterBovenkant
        Get
            Return Me.bovenkantField
        End Get
        Set
            Me.bovenkantField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The attribute name is exactly ID. Because XML is case-sensitive, a lowercase id attribute is
    ''' skipped as unknown, leaving 0 here.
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
    Public Property monstercode() As Short
        Get
            Return Me.monstercodeField
        End Get
        Set
            Me.monstercodeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property monstertype() As Short
        Get
            Return Me.monstertypeField
        End Get
        Set
            Me.monstertypeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property referentievlak() As Short
        Get
            Return Me.referentievlakField
        End Get
        Set
            Me.referentievlakField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike datumverwacht, which is a child element, datum travels as an attribute. It is in
    ''' xs:date form, so only the calendar part is written.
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
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property lab() As Short
        Get
            Return Me.labField
        End Get
        Set
            Me.labField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property kwalificatie() As Byte
        Get
            Return Me.kwalificatieField
        End Get
        Set
            Me.kwalificatieField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property hoeveelheid() As Byte
        Get
            Return Me.hoeveelheidField
        End Get
        Set
            Me.hoeveelheidField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property representativiteit_analysemonster() As Byte
        Get
            Return Me.representativiteit_analysemonsterField
        End Get
        Set
            Me.representativiteit_analysemonsterField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property partijid() As String
        Get
            Return Me.partijidField
        End Get
        Set
            Me.partijidField = value
        End Set
    End Property
    
    ''' <summary>
    ''' tijd is read separately from datum into its own Date. Nothing here combines them, so getting
    ''' one moment means taking the date from datum and the time of day from tijd.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="time")>  _
    Public Property tijd() As Date
        Get
            Return Me.tijdField
        End Get
        Set
            Me.tijdField = value
        End Set
    End Property
    
    ''' <summary>
    ''' sikb_id is a String attribute, so a missing attribute leaves Nothing and no format check is
    ''' applied.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property sikb_id() As String
        Get
            Return Me.sikb_idField
        End Get
        Set
            Me.sikb_idField = value
        End Set
    End Property
    
    ''' <summary>
    ''' matrix is a Short code attribute. Like the other codes it is always written, and a missing
    ''' attribute reads as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property matrix() As Short
        Get
            Return Me.matrixField
        End Get
        Set
            Me.matrixField = value
        End Set
    End Property
End Class

''' <summary>
''' Each Aanvraaganalysepakket has id, opmerking and its component list as child elements, and
''' monstertype, lab and sikb_id as attributes. Its id is a String element, unlike the Integer ID
''' attributes on the sample and result classes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAanvraaganalysepakket
    
    Private idField As String
    
    Private opmerkingField As String
    
    ''' <summary>
    ''' Filled from flat component elements inside the pakket; this class never allocates it.
    ''' </summary>
    Private componentField() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAanvraaganalysepakketComponent
    
    Private monstertypeField As Short
    
    Private labField As Short
    
    Private sikb_idField As String
    
    Public Property id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property opmerking() As String
        Get
            Return Me.opmerkingField
        End Get
        Set
            Me.opmerkingField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlElement on an array means no wrapper: each component element directly inside
    ''' aanvraaganalysepakket becomes one entry, in file order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("component")>  _
    Public Property component() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAanvraaganalysepakketComponent()
        Get
            Return Me.componentField
        End Get
        Set
            Me.componentField = value
        End Set
    End Property
    
    ''' <summary>
    ''' monstertype and lab here are separate from the attributes of the same names on
    ''' Analysemonster. Nothing in these classes keeps the two in step.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property monstertype() As Short
        Get
            Return Me.monstertypeField
        End Get
        Set
            Me.monstertypeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property lab() As Short
        Get
            Return Me.labField
        End Get
        Set
            Me.labField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property sikb_id() As String
        Get
            Return Me.sikb_idField
        End Get
        Set
            Me.sikb_idField = value
        End Set
    End Property
End Class

''' <summary>
''' A Component reads only two attributes and no content. An empty component element carrying
''' componentid and sikb_id is all it needs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAanvraaganalysepakketComponent
    
    Private componentidField As Short
    
    Private sikb_idField As String
    
    ''' <summary>
    ''' componentid is a Short, so a value outside -32768 to 32767 fails the whole read instead of
    ''' being clipped.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property componentid() As Short
        Get
            Return Me.componentidField
        End Get
        Set
            Me.componentidField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property sikb_id() As String
        Get
            Return Me.sikb_idField
        End Get
        Set
            Me.sikb_idField = value
        End Set
    End Property
End Class

''' <summary>
''' Each Analyseresultaat holds measured values, limits, notes and dates as child elements, and
''' identification and method codes as attributes. Its toetsresultaten array nests the test outcomes
''' for this one result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaat
    
    ''' <summary>
    ''' Decimals are parsed with invariant formatting on every device culture. So 12.5 reads as
    ''' 12.5, while 12,5 or &lt;0.5 fails the read. Text like that can only be held by the String
    ''' members meetwaarde_oms and bepalingsgrens.
    ''' </summary>
    Private meetwaardeField As Decimal
    
    Private meetwaarde_omsField As String
    
    ''' <summary>
    ''' bepalingsgrens is a String, so it is never parsed here. Comparing it with meetwaarde needs
    ''' an explicit conversion using invariant formatting to match how meetwaarde was read.
    ''' </summary>
    Private bepalingsgrensField As String
    
    Private opm1Field As String
    
    Private opmerkingField As String
    
    Private componentcodeField As String
    
    Private meetwaardeomschrijvingField As String
    
    ''' <summary>
    ''' datummonstervoorbehandeling is a String, unlike the Date members. It is not parsed as a
    ''' date, so any text is kept exactly as it appears in the file.
    ''' </summary>
    Private datummonstervoorbehandelingField As String
    
    Private statusField As Short
    
    ''' <summary>
    ''' An element of xs:date form, read into a Date. A missing element leaves the default Date
    ''' value.
    ''' </summary>
    Private datumverwachtField As Date
    
    Private volgordeField As Integer
    
    Private fractiecodeField As Short
    
    Private waardebewerkingsmethodeField As Short
    
    Private meetonzekerheidField As Decimal
    
    ''' <summary>
    ''' ondergrens, bovengrens and meetonzekerheid default to 0 when their element is missing. A
    ''' missing bound therefore looks the same as a bound of 0.
    ''' </summary>
    Private ondergrensField As Decimal
    
    Private bovengrensField As Decimal
    
    ''' <summary>
    ''' versienummer is a Byte, so only whole numbers from 0 to 255 read; anything else fails the
    ''' read.
    ''' </summary>
    Private versienummerField As Byte
    
    ''' <summary>
    ''' Holds the toetsresultaat entries of this one result and stays Nothing until assigned.
    ''' </summary>
    Private toetsresultatenField() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaatToetsresultaat
    
    Private idField As Integer
    
    Private componentidField As Short
    
    Private eenheidField As Short
    
    Private referentieField As Short
    
    ''' <summary>
    ''' analysenorm here is a Short, whereas Asbestresultaat.analysenorm is a Byte. A code above 255
    ''' fits this class but would fail to read there.
    ''' </summary>
    Private analysenormField As Short
    
    Private analysetechniekField As Short
    
    Private monsternemingField As Short
    
    Private monsterconserveringField As Short
    
    Private monstervoorbehandelingField As Short
    
    Private monsterontsluitingField As Short
    
    Private certificeringField As Short
    
    ''' <summary>
    ''' datum and tijd are separate attributes, in xs:date and xs:time form. Each carries only its
    ''' own part of the moment.
    ''' </summary>
    Private datumField As Date
    
    Private tijdField As Date
    
    Private hoedanigheidField As Short
    
    Private sikb_idField As String
    
    Public Property meetwaarde() As Decimal
        Get
            Return Me.meetwaardeField
        End Get
        Set
            Me.meetwaardeField = value
        End Set
    End Property
    
    Public Property meetwaarde_oms() As String
        Get
            Return Me.meetwaarde_omsField
        End Get
        Set
            Me.meetwaarde_omsField = value
        End Set
    End Property
    
    Public Property bepalingsgrens() As String
        Get
            Return Me.bepalingsgrensField
        End Get
        Set
            Me.bepalingsgrensField = value
        End Set
    End Property
    
    Public Property opm1() As String
        Get
            Return Me.opm1Field
        End Get
        Set
            Me.opm1Field = value
        End Set
    End Property
    
    Public Property opmerking() As String
        Get
            Return Me.opmerkingField
        End Get
        Set
            Me.opmerkingField = value
        End Set
    End Property
    
    Public Property componentcode() As String
        Get
            Return Me.componentcodeField
        End Get
        Set
            Me.componentcodeField = value
        End Set
    End Property
    
    Public Property meetwaardeomschrijving() As String
        Get
            Return Me.meetwaardeomschrijvingField
        End Get
        Set
            Me.meetwaardeomschrijvingField = value
        End Set
    End Property
    
    Public Property datummonstervoorbehandeling() As String
        Get
            Return Me.datummonstervoorbehandelingField
        End Get
        Set
            Me.datummonstervoorbehandelingField = value
        End Set
    End Property
    
    Public Property status() As Short
        Get
            Return Me.statusField
        End Get
        Set
            Me.statusField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property datumverwacht() As Date
        Get
            Return Me.datumverwachtField
        End Get
        Set
            Me.datumverwachtField = value
        End Set
    End Property
    
    Public Property volgorde() As Integer
        Get
            Return Me.volgordeField
        End Get
        Set
            Me.volgordeField = value
        End Set
    End Property
    
    Public Property fractiecode() As Short
        Get
            Return Me.fractiecodeField
        End Get
        Set
            Me.fractiecodeField = value
        End Set
    End Property
    
    Public Property waardebewerkingsmethode() As Short
        Get
            Return Me.waardebewerkingsmethodeField
        End Get
        Set
            Me.waardebewerkingsmethodeField = value
        End Set
    End Property
    
    Public Property meetonzekerheid() As Decimal
        Get
            Return Me.meetonzekerheidField
        End Get
        Set
            Me.meetonzekerheidField = value
        End Set
    End Property
    
    Public Property ondergrens() As Decimal
        Get
            Return Me.ondergrensField
        End Get
        Set
            Me.ondergrensField = value
        End Set
    End Property
    
    Public Property bovengrens() As Decimal
        Get
            Return Me.bovengrensField
        End Get
        Set
            Me.bovengrensField = value
        End Set
    End Property
    
    Public Property versienummer() As Byte
        Get
            Return Me.versienummerField
        End Get
        Set
            Me.versienummerField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Wrapped array: a toetsresultaten element holds toetsresultaat elements. An empty wrapper
    ''' gives a zero-length array and a missing one leaves Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("toetsresultaat", IsNullable:=false)>  _
    Public Property toetsresultaten() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaatToetsresultaat()
        Get
            Return Me.toetsresultatenField
        End Get
        Set
            Me.toetsresultatenField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Exact attribute name ID. It is always written because there is no Specified flag, and it
    ''' reads as 0 when absent.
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
    Public Property componentid() As Short
        Get
            Return Me.componentidField
        End Get
        Set
            Me.componentidField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property eenheid() As Short
        Get
            Return Me.eenheidField
        End Get
        Set
            Me.eenheidField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property referentie() As Short
        Get
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property analysenorm() As Short
        Get
            Return Me.analysenormField
        End Get
        Set
            Me.analysenormField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property analysetechniek() As Short
        Get
            Return Me.analysetechniekField
        End Get
        Set
            Me.analysetechniekField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property monsterneming() As Short
        Get
            Return Me.monsternemingField
        End Get
        Set
            Me.monsternemingField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property monsterconservering() As Short
        Get
            Return Me.monsterconserveringField
        End Get
        Set
            Me.monsterconserveringField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property monstervoorbehandeling() As Short
        Get
            Return Me.monstervoorbehandelingField
        End Get
        Set
            Me.monstervoorbehandelingField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property monsterontsluiting() As Short
        Get
            Return Me.monsterontsluitingField
        End Get
        Set
            Me.monsterontsluitingField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property certificering() As Short
        Get
            Return Me.certificeringField
        End Get
        Set
            Me.certificeringField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Attribute in xs:date form, so any time of day in the property is not written back out.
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
    ''' Attribute in xs:time form, so only the time of day of this Date is exchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="time")>  _
    Public Property tijd() As Date
        Get
            Return Me.tijdField
        End Get
        Set
            Me.tijdField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property hoedanigheid() As Short
        Get
            Return Me.hoedanigheidField
        End Get
        Set
            Me.hoedanigheidField = value
        End Set
    End Property
    
    ''' <summary>
    ''' A String attribute with no format check; a missing attribute leaves Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property sikb_id() As String
        Get
            Return Me.sikb_idField
        End Get
        Set
            Me.sikb_idField = value
        End Set
    End Property
End Class

''' <summary>
''' Each Toetsresultaat holds gecorrigeerde_meetwaarde and a list of gecorrigeerde_normen as child
''' elements, with ID, toetskader, toetsuitslagcode, eenheid and hoedanigheid as attributes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaatToetsresultaat
    
    ''' <summary>
    ''' Stored exactly as read from the file. Nothing here derives it from the parent result's
    ''' meetwaarde or checks it against that value.
    ''' </summary>
    Private gecorrigeerde_meetwaardeField As Decimal
    
    Private gecorrigeerde_normenField() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaatToetsresultaatGecorrigeerde_normen
    
    Private idField As Integer
    
    Private toetskaderField As Short
    
    Private toetsuitslagcodeField As Short
    
    Private eenheidField As Short
    
    Private hoedanigheidField As Short
    
    Public Property gecorrigeerde_meetwaarde() As Decimal
        Get
            Return Me.gecorrigeerde_meetwaardeField
        End Get
        Set
            Me.gecorrigeerde_meetwaardeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' A flat array of repeated sibling gecorrigeerde_normen elements, each wrapping one
    ''' gecorrigeerde_norm. Reaching a norm value means going through
    ''' gecorrigeerde_normen(i).gecorrigeerde_norm.normwaarde. Both the array and the inner property
    ''' can be Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("gecorrigeerde_normen")>  _
    Public Property gecorrigeerde_normen() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaatToetsresultaatGecorrigeerde_normen()
        Get
            Return Me.gecorrigeerde_normenField
        End Get
        Set
            Me.gecorrigeerde_normenField = value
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
    
    ''' <summary>
    ''' toetskader and toetsuitslagcode are raw Short codes. No enumeration limits them here, and a
    ''' missing attribute reads as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property toetskader() As Short
        Get
            Return Me.toetskaderField
        End Get
        Set
            Me.toetskaderField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property toetsuitslagcode() As Short
        Get
            Return Me.toetsuitslagcodeField
        End Get
        Set
            Me.toetsuitslagcodeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property eenheid() As Short
        Get
            Return Me.eenheidField
        End Get
        Set
            Me.eenheidField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property hoedanigheid() As Short
        Get
            Return Me.hoedanigheidField
        End Get
        Set
            Me.hoedanigheidField = value
        End Set
    End Property
End Class

''' <summary>
''' Each gecorrigeerde_normen element carries a single gecorrigeerde_norm. This class adds one level
''' between a toetsresultaat and its norm.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaatToetsresultaatGecorrigeerde_normen
    
    Private gecorrigeerde_normField As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaatToetsresultaatGecorrigeerde_normenGecorrigeerde_norm
    
    ''' <summary>
    ''' A single-valued property, so one gecorrigeerde_normen entry holds at most one norm. It is
    ''' Nothing when the inner element is missing.
    ''' </summary>
    Public Property gecorrigeerde_norm() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaatToetsresultaatGecorrigeerde_normenGecorrigeerde_norm
        Get
            Return Me.gecorrigeerde_normField
        End Get
        Set
            Me.gecorrigeerde_normField = value
        End Set
    End Property
End Class

''' <summary>
''' Each norm holds normwaarde as element content and normcode, hoedanigheid and eenheid as
''' attributes on the gecorrigeerde_norm element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAnalyseresultaatToetsresultaatGecorrigeerde_normenGecorrigeerde_norm
    
    Private normwaardeField As Decimal
    
    Private normcodeField As Short
    
    Private hoedanigheidField As Short
    
    Private eenheidField As Short
    
    ''' <summary>
    ''' normwaarde is a child element parsed as a decimal with invariant formatting, so 0.5 reads
    ''' correctly and 0,5 fails the read.
    ''' </summary>
    Public Property normwaarde() As Decimal
        Get
            Return Me.normwaardeField
        End Get
        Set
            Me.normwaardeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property normcode() As Short
        Get
            Return Me.normcodeField
        End Get
        Set
            Me.normcodeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property hoedanigheid() As Short
        Get
            Return Me.hoedanigheidField
        End Get
        Set
            Me.hoedanigheidField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property eenheid() As Short
        Get
            Return Me.eenheidField
        End Get
        Set
            Me.eenheidField = value
        End Set
    End Property
End Class

''' <summary>
''' Every Asbestresultaat member except ID is a child element, and asbestsoort is one nested object
''' rather than a list.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAsbestresultaat
    
    ''' <summary>
    ''' analysenorm here is a Byte, so a code above 255 fails the read even though the same name is
    ''' a Short on Analyseresultaat.
    ''' </summary>
    Private analysenormField As Byte
    
    Private asbesthoudendmateriaalField As Byte
    
    Private asbestfractieField As Byte
    
    ''' <summary>
    ''' massafractie and massadeeltjes are decimals read with invariant formatting. When their
    ''' elements are missing they read as 0.
    ''' </summary>
    Private massafractieField As Decimal
    
    Private massadeeltjesField As Decimal
    
    Private eenheidcodeField As Byte
    
    ''' <summary>
    ''' aantaldeeltjes is a Byte. A count of 255 reads fine, but 256 makes the whole deserialization
    ''' fail.
    ''' </summary>
    Private aantaldeeltjesField As Byte
    
    Private hechtgebondenField As Byte
    
    ''' <summary>
    ''' afgezochtdeel holds the number and afgezochtdeel_omschrijving holds free text. Only the
    ''' number is parsed, so non-numeric wording can only sit in the text member.
    ''' </summary>
    Private afgezochtdeelField As Decimal
    
    Private afgezochtdeel_omschrijvingField As String
    
    ''' <summary>
    ''' A single asbestsoort child. It stays Nothing when the element is absent, so reading gehalte
    ''' through it needs a check.
    ''' </summary>
    Private asbestsoortField As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAsbestresultaatAsbestsoort
    
    Private idField As Integer
    
    Public Property analysenorm() As Byte
        Get
            Return Me.analysenormField
        End Get
        Set
            Me.analysenormField = value
        End Set
    End Property
    
    Public Property asbesthoudendmateriaal() As Byte
        Get
            Return Me.asbesthoudendmateriaalField
        End Get
        Set
            Me.asbesthoudendmateriaalField = value
        End Set
    End Property
    
    Public Property asbestfractie() As Byte
        Get
            Return Me.asbestfractieField
        End Get
        Set
            Me.asbestfractieField = value
        End Set
    End Property
    
    Public Property massafractie() As Decimal
        Get
            Return Me.massafractieField
        End Get
        Set
            Me.massafractieField = value
        End Set
    End Property
    
    Public Property massadeeltjes() As Decimal
        Get
            Return Me.massadeeltjesField
        End Get
        Set
            Me.massadeeltjesField = value
        End Set
    End Property
    
    Public Property eenheidcode() As Byte
        Get
            Return Me.eenheidcodeField
        End Get
        Set
            Me.eenheidcodeField = value
        End Set
    End Property
    
    Public Property aantaldeeltjes() As Byte
        Get
            Return Me.aantaldeeltjesField
        End Get
        Set
            Me.aantaldeeltjesField = value
        End Set
    End Property
    
    Public Property hechtgebonden() As Byte
        Get
            Return Me.hechtgebondenField
        End Get
        Set
            Me.hechtgebondenField = value
        End Set
    End Property
    
    Public Property afgezochtdeel() As Decimal
        Get
            Return Me.afgezochtdeelField
        End Get
        Set
            Me.afgezochtdeelField = value
        End Set
    End Property
    
    Public Property afgezochtdeel_omschrijving() As String
        Get
            Return Me.afgezochtdeel_omschrijvingField
        End Get
        Set
            Me.afgezochtdeel_omschrijvingField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Mapped to one asbestsoort element. If the file repeats that element, this property still
    ''' holds only one object.
    ''' </summary>
    Public Property asbestsoort() As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAsbestresultaatAsbestsoort
        Get
            Return Me.asbestsoortField
        End Get
        Set
            Me.asbestsoortField = value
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
''' Asbestsoort holds a componentcode, a numeric gehalte with a text gehalte_omschrijving, and lower
''' and upper bounds, all as child elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterAsbestresultaatAsbestsoort
    
    Private componentcodeField As String
    
    ''' <summary>
    ''' gehalte is parsed as a decimal, so text such as &lt;0.1 cannot be stored here and would fail
    ''' the read. Only gehalte_omschrijving can hold it.
    ''' </summary>
    Private gehalteField As Decimal
    
    Private gehalte_omschrijvingField As String
    
    ''' <summary>
    ''' ondergrens and bovengrens read as 0 when missing. Nothing checks that ondergrens is not
    ''' above bovengrens.
    ''' </summary>
    Private ondergrensField As Decimal
    
    Private bovengrensField As Decimal
    
    Public Property componentcode() As String
        Get
            Return Me.componentcodeField
        End Get
        Set
            Me.componentcodeField = value
        End Set
    End Property
    
    Public Property gehalte() As Decimal
        Get
            Return Me.gehalteField
        End Get
        Set
            Me.gehalteField = value
        End Set
    End Property
    
    Public Property gehalte_omschrijving() As String
        Get
            Return Me.gehalte_omschrijvingField
        End Get
        Set
            Me.gehalte_omschrijvingField = value
        End Set
    End Property
    
    Public Property ondergrens() As Decimal
        Get
            Return Me.ondergrensField
        End Get
        Set
            Me.ondergrensField = value
        End Set
    End Property
    
    Public Property bovengrens() As Decimal
        Get
            Return Me.bovengrensField
        End Get
        Set
            Me.bovengrensField = value
        End Set
    End Property
End Class

''' <summary>
''' Bovenkant has an opmerking child element plus diepte and referentievlak attributes. Onderkant
''' has the same shape but is a distinct type, so values must be copied member by member between
''' them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterBovenkant
    
    Private opmerkingField As String
    
    ''' <summary>
    ''' Backs the diepte attribute, which is a decimal read with invariant formatting. So 1.25 reads
    ''' fine and 1,25 fails the read.
    ''' </summary>
    Private dieptefield As Decimal
    
    ''' <summary>
    ''' This referentievlak is separate from the one on Analysemonster. Nothing in these classes
    ''' keeps the two equal.
    ''' </summary>
    Private referentievlakField As Short
    
    Public Property opmerking() As String
        Get
            Return Me.opmerkingField
        End Get
        Set
            Me.opmerkingField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property diepte() As Decimal
        Get
            Return Me.dieptefield
        End Get
        Set
            Me.dieptefield = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property referentievlak() As Short
        Get
            Return Me.referentievlakField
        End Get
        Set
            Me.referentievlakField = value
        End Set
    End Property
End Class

''' <summary>
''' Each Deelmonster holds its barcodes, names, dates, depth range and handling codes as child
''' elements, with ID and sikb_id as attributes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterDeelmonster
    
    Private barcode1Field As String
    
    Private barcode2Field As String
    
    Private idmonsterField As String
    
    ''' <summary>
    ''' barcode, barcode1 and barcode2 are three separate elements. Each is filled only from the
    ''' element with exactly its name.
    ''' </summary>
    Private barcodeField As String
    
    ''' <summary>
    ''' Here datum is a child element, whereas on Analysemonster it is an attribute. Files must
    ''' follow each class's own choice.
    ''' </summary>
    Private datumField As Date
    
    ''' <summary>
    ''' van and tot are independent decimals. Nothing enforces van not above tot, and when both
    ''' elements are missing the range reads as 0 to 0.
    ''' </summary>
    Private vanField As Decimal
    
    Private totField As Decimal
    
    ''' <summary>
    ''' geroerd, gefiltreerd, geconserveerd and the codes after them are Bytes, not Booleans. A file
    ''' value of true fails the read; only whole numbers from 0 to 255 are accepted.
    ''' </summary>
    Private geroerdField As Byte
    
    Private gefiltreerdField As Byte
    
    Private geconserveerdField As Byte
    
    Private conserveringsmiddelField As Byte
    
    ''' <summary>
    ''' debiet is a Byte, so only whole numbers read. A value such as 2.5 or 300 makes the whole
    ''' deserialization fail.
    ''' </summary>
    Private debietField As Byte
    
    Private eenheiddebietField As Byte
    
    Private verpakkingField As String
    
    Private naamField As String
    
    Private boornummerField As String
    
    Private tijdField As Date
    
    Private idField As Integer
    
    Private sikb_idField As String
    
    Public Property barcode1() As String
        Get
            Return Me.barcode1Field
        End Get
        Set
            Me.barcode1Field = value
        End Set
    End Property
    
    Public Property barcode2() As String
        Get
            Return Me.barcode2Field
        End Get
        Set
            Me.barcode2Field = value
        End Set
    End Property
    
    Public Property idmonster() As String
        Get
            Return Me.idmonsterField
        End Get
        Set
            Me.idmonsterField = value
        End Set
    End Property
    
    Public Property barcode() As String
        Get
            Return Me.barcodeField
        End Get
        Set
            Me.barcodeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property datum() As Date
        Get
            Return Me.datumField
        End Get
        Set
            Me.datumField = value
        End Set
    End Property
    
    Public Property van() As Decimal
        Get
            Return Me.vanField
        End Get
        Set
            Me.vanField = value
        End Set
    End Property
    
    Public Property tot() As Decimal
        Get
            Return Me.totField
        End Get
        Set
            Me.totField = value
        End Set
    End Property
    
    Public Property geroerd() As Byte
        Get
            Return Me.geroerdField
        End Get
        Set
            Me.geroerdField = value
        End Set
    End Property
    
    Public Property gefiltreerd() As Byte
        Get
            Return Me.gefiltreerdField
        End Get
        Set
            Me.gefiltreerdField = value
        End Set
    End Property
    
    Public Property geconserveerd() As Byte
        Get
            Return Me.geconserveerdField
        End Get
        Set
            Me.geconserveerdField = value
        End Set
    End Property
    
    Public Property conserveringsmiddel() As Byte
        Get
            Return Me.conserveringsmiddelField
        End Get
        Set
            Me.conserveringsmiddelField = value
        End Set
    End Property
    
    Public Property debiet() As Byte
        Get
            Return Me.debietField
        End Get
        Set
            Me.debietField = value
        End Set
    End Property
    
    Public Property eenheiddebiet() As Byte
        Get
            Return Me.eenheiddebietField
        End Get
        Set
            Me.eenheiddebietField = value
        End Set
    End Property
    
    Public Property verpakking() As String
        Get
            Return Me.verpakkingField
        End Get
        Set
            Me.verpakkingField = value
        End Set
    End Property
    
    Public Property naam() As String
        Get
            Return Me.naamField
        End Get
        Set
            Me.naamField = value
        End Set
    End Property
    
    Public Property boornummer() As String
        Get
            Return Me.boornummerField
        End Get
        Set
            Me.boornummerField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Child element in xs:time form, so only the time of day of this Date is exchanged. The
    ''' calendar part comes from datum.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
    Public Property tijd() As Date
        Get
            Return Me.tijdField
        End Get
        Set
            Me.tijdField = value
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
    
    ''' <summary>
    ''' A String attribute that stays Nothing when absent; its form is not checked.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property sikb_id() As String
        Get
            Return Me.sikb_idField
        End Get
        Set
            Me.sikb_idField = value
        End Set
    End Property
End Class

''' <summary>
''' Same members and XML shape as Bovenkant, with diepte and referentievlak as attributes and
''' opmerking as an element. Because it is a separate type, the two cannot be swapped without
''' copying.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterOnderkant
    
    Private opmerkingField As String
    
    Private dieptefield As Decimal
    
    Private referentievlakField As Short
    
    Public Property opmerking() As String
        Get
            Return Me.opmerkingField
        End Get
        Set
            Me.opmerkingField = value
        End Set
    End Property
    
    ''' <summary>
    ''' diepte is parsed as a decimal with invariant formatting, and it reads as 0 when the
    ''' attribute is missing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property diepte() As Decimal
        Get
            Return Me.dieptefield
        End Get
        Set
            Me.dieptefield = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property referentievlak() As Short
        Get
            Return Me.referentievlakField
        End Get
        Set
            Me.referentievlakField = value
        End Set
    End Property
End Class

''' <summary>
''' Toetsinggegeven holds a tekstwaarde as child element and parametercode, toetskader and sikb_id
''' as attributes on the toetsinggegeven element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
Public Class B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterToetsinggegeven
    
    ''' <summary>
    ''' tekstwaarde is kept as text, so numeric-looking values are not converted and any content
    ''' survives as read.
    ''' </summary>
    Private tekstwaardeField As String
    
    Private parametercodeField As Short
    
    Private toetskaderField As Short
    
    Private sikb_idField As String
    
    Public Property tekstwaarde() As String
        Get
            Return Me.tekstwaardeField
        End Get
        Set
            Me.tekstwaardeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' parametercode is a raw Short code that reads as 0 when missing. A value outside the Short
    ''' range fails the read.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property parametercode() As Short
        Get
            Return Me.parametercodeField
        End Get
        Set
            Me.parametercodeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property toetskader() As Short
        Get
            Return Me.toetskaderField
        End Get
        Set
            Me.toetskaderField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property sikb_id() As String
        Get
            Return Me.sikb_idField
        End Get
        Set
            Me.sikb_idField = value
        End Set
    End Property
End Class

End Namespace
